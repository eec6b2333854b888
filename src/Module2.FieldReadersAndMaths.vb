' Reads a line-based data file one value per line through getstr and its typed wrappers. Most
' wrappers fold each parsed value into the running checksum usCSum through CRC16. The remaining
' helpers wrap angles into one turn, replace NaN and infinite results with 0, and format hex.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Module Module2

#If False Then ' older copy, out of the build (../shared/MERGE-MAP.md)
    Public Const OP3CRIT As Integer = 255

    Public Declare Function SetSystemPowerState Lib "Coredll" (ByVal psState As String, ByVal StateFlags As Integer, ByVal Options As Integer) As Integer
#End If


    ''' <summary>
    ''' Skips empty lines and lines beginning with an apostrophe, and cuts other lines at their
    ''' first apostrophe: "12 ' max" gives "12 ". It returns "" only at end of stream. dwLineNo
    ''' counts skipped lines too, so it follows the physical line position.
    ''' </summary>
    Public Function getstr() As String

        Dim Filestr As String
        Dim Pcomment As Integer

nextline:

        If OurFileStreamRead.Peek() = -1 Then
            getstr = ""
        Else
            Filestr = String.Copy(OurFileStreamRead.ReadLine())
            dwLineNo += 1
            If Filestr = vbNullString Then GoTo nextline
            'strip off any comments
            Pcomment = Filestr.IndexOf("'")
            If Pcomment = 0 Then GoTo nextline

            If Pcomment > 0 Then
                Filestr = Mid(Filestr, 1, Pcomment)
            End If
            getstr = Filestr
        End If

    End Function
    ''' <summary>
    ''' Trims the line and parses it as hexadecimal, so "1A" gives 26. At end of file, Valset keeps
    ''' its old value and the checksum is untouched.
    ''' </summary>
    Public Sub gethex(ByRef Valset As Integer)

        Dim tstr As String
        tstr = getstr()
        If tstr <> "" Then
            Valset = Convert.ToInt32(Trim(tstr), 16)
            CRC16(Valset)
        End If
    End Sub
    Public Sub getint(ByRef Valset As Integer)
        Dim tstr As String
        tstr = getstr()
        If tstr <> "" Then
            Valset = CInt(tstr)
            CRC16(Valset)
        End If

    End Sub
    ''' <summary>
    ''' At end of file this returns 0 without touching the checksum.
    ''' </summary>
    Public Function getint() As Integer

        Dim tstr As String
        Dim val As Integer
        tstr = getstr()
        If tstr <> "" Then
            val = CInt(tstr)
            CRC16(val)
            getint = val
        End If

    End Function

    Public Sub getdbl(ByRef Valset As Double)
        Dim tstr As String
        tstr = getstr()
        If tstr <> "" Then
            Valset = CDbl(tstr)
            CRC16(Valset)
        End If

    End Sub

    Public Function getdbl() As Double
        Dim tstr As String
        Dim val As Double
        tstr = getstr()
        If tstr <> "" Then
            val = CDbl(tstr)
            CRC16(val)
            getdbl = val
        End If

    End Function

    ''' <summary>
    ''' Works like getdbl, but the value is not added to the checksum.
    ''' </summary>
    Public Sub getdbl1(ByRef Valset As Double)
        Dim tstr As String
        tstr = getstr()
        If tstr <> "" Then
            Valset = CDbl(tstr)
        End If

    End Sub

    ''' <summary>
    ''' Assigns only when the line starts with "["; otherwise Stringset is left unchanged.
    ''' </summary>
    Public Sub getsect(ByRef Stringset As String)

        Dim tstr As String
        tstr = getstr()          ' get next line
        If tstr(0) = "[" Then
            Stringset = tstr
        End If
    End Sub

    Public Sub getds(ByRef Valset As String)
        Dim tstr As String
        tstr = RTrim(getstr())
        If tstr <> "" Then
            Valset = tstr
        End If

    End Sub

    ''' <summary>
    ''' Adds or subtracts 360 once and sets Carry when it does so: -30 gives 330 with Carry True.
    ''' Inputs are expected to lie within one turn of 0 to 359.
    ''' </summary>
    Public Function Mod360(ByRef TheVal As Integer) As Integer

        If TheVal < 0 Then
            Mod360 = TheVal + 360
            Carry = True
        ElseIf TheVal >= 360 Then
            Mod360 = TheVal - 360
            Carry = True
        Else
            Mod360 = TheVal
            Carry = False
        End If
    End Function

    Public Function FMod360(ByRef TheVal As Double) As Double

        If TheVal < 0 Then
            FMod360 = TheVal + 360
            Carry = True
        ElseIf TheVal >= 360 Then
            FMod360 = TheVal - 360
            Carry = True
        Else
            FMod360 = TheVal
            Carry = False
        End If
    End Function

    ''' <summary>
    ''' Maps into -180 to 179 the same way: 190 gives -170 with Carry True.
    ''' </summary>
    Public Function Mod180(ByRef TheVal As Integer) As Integer

        If TheVal < -180 Then
            Mod180 = TheVal + 360
            Carry = True
        ElseIf TheVal >= 180 Then
            Mod180 = TheVal - 360
            Carry = True
        Else
            Mod180 = TheVal
            Carry = False
        End If
    End Function

    Public Function FMod180(ByRef TheVal As Double) As Double

        If TheVal < -180 Then
            FMod180 = TheVal + 360
            Carry = True
        ElseIf TheVal >= 180 Then
            FMod180 = TheVal - 360
            Carry = True
        Else
            FMod180 = TheVal
            Carry = False
        End If

    End Function

    Public Sub TrapOflo(ByRef parm As Double)

        If (Double.IsNaN(parm)) Then parm = 0
        If (Double.IsInfinity(parm)) Then parm = 0

    End Sub

    ''' <summary>
    ''' Division by zero returns 0 rather than infinity or NaN, so 1/0 and 0/0 both give 0.
    ''' </summary>
    Public Function Divide(ByVal Num As Double, ByVal Den As Double) As Double
        Dim TheVal As Double

        TheVal = Num / Den
        TrapOflo(TheVal)
        Divide = TheVal

    End Function

    Public Sub SoftReset()
        SetSystemPowerState(vbNullString, &H800000, &H1000)
    End Sub

    ''' <summary>
    ''' Pads to four hex digits and keeps the rightmost four: 255 gives "00FF", and &amp;H12345
    ''' gives "2345".
    ''' </summary>
    Public Function Hex4(ByVal value As Integer) As String
        Dim tstr As String
        tstr = "0000" & Hex(value)
        tstr = Right(tstr, 4)
        Hex4 = tstr
    End Function
    ''' <summary>
    ''' These are scratch fields shared by both CRC16 overloads. Because they live at module level,
    ''' CRC16 is not reentrant.
    ''' </summary>
    Dim u As Integer
    Dim v As Byte
    Dim w As Integer
    ''' <summary>
    ''' Folds three successive 8-bit groups of ival into usCSum, lowest first, so the top byte of
    ''' the Integer never contributes. usCSum is never reset here, so it accumulates every value fed
    ''' in.
    ''' </summary>
    Public Sub CRC16(ByVal ival As Integer)

        For w = 1 To 3

            v = (ival And OP3CRIT)
            usCSum = ((usCSum >> 8) Or (usCSum << 8))
            usCSum = (usCSum Xor v)
            usCSum = (usCSum Xor ((usCSum >> 4) And &HF))
            usCSum = (usCSum Xor (usCSum << 12))
            usCSum = (usCSum Xor ((usCSum And OP3CRIT) << 5))
            ival = (ival >> 8)
        Next
    End Sub
    ''' <summary>
    ''' Scales by 10 and converts to Integer, so 12.34 contributes 123. A value too large for
    ''' Integer is counted as 0.
    ''' </summary>
    Public Sub CRC16(ByVal dval As Double)

        Try
            u = dval * 10
        Catch
            u = 0
        End Try

        CRC16(u)
    End Sub

End Module
