' Writes the shipped tipping and backing tables (src/TIPPING.CSV, TIPPING2.CSV, TIPPALT.CSV,
' TIPPALT2.CSV, BACKING.CSV) with the program's own writers, for the machine of src/data.dat and
' src/settings.dat. Not part of any build: to run it, copy it into tests/, build, and run
'   OUTDIR=/tmp/tables MONO_IOMAP=all xvfb-run -a mono <xunit.console.exe> tests/bin/Debug/net48/MelviVik.Tests.dll -method MelviVik.Tests.MakeTables.Write
' then copy the five CSV files into src/ (checksums.dat, also written, is not shipped).
' Each row is a tipping test: the load the machine tipped at with the arm at stub 30, fore 0,
' dipper -60 (lift point about 6.9 m out), at each 10 degrees of slew, for cants of -150, -50, 50
' and 150 mm (degrees on standard gauge) and gradients of -1:30 and 1:30. CalculateTip puts the
' machine in the row's state and records the tipping line (LineZ, LineX, LineR).
<Collection("Program")>
Public Class MakeTables
    Shared Function Row(load As Double, stub As Double, fore As Double, dipp As Double, slew As Double, cant As Double, grad As Double, cwt As Double) As TippingCS
        Dim r As TippingCS
        r.TypedLoad = load : r.Stub = stub : r.Fore = fore : r.Dipper = dipp : r.Slew = slew : r.Cant = cant : r.Grad = grad : r.Dated = "15Dec26 12:00" : r.CWt = cwt
        CalculateTip(r)
        Return r
    End Function

    <Fact>
    Public Sub Write()
        For i = 0 To UBound(AnalogInputChannels)
            If AnalogInputChannels(i) Is Nothing Then AnalogInputChannels(i) = New AnalogInputChannel
        Next
        DataFileRead()
        SettingsFileRead()
        Dim outDir = Environment.GetEnvironmentVariable("OUTDIR")
        Directory.CreateDirectory(outDir)
        strDir = outDir
        Dim cants = {-6.0, -2.0, 2.0, 6.0}
        Dim grads = {-1.91, 1.91}
        Dim cwtOut = If(dblXcwExt <> 0, dblXcw - dblXcwExt, 0)
        For pass = 0 To 1
            ' The alternate tables (counterweight out) tip at 15% more
            Dim factor = If(pass = 0, 1.0, 1.15)
            Dim cwt = If(pass = 0, 0, cwtOut)
            For k = 0 To 3
                For ci = 0 To 3
                    For gi = 0 To 1
                        For s = 0 To 35
                            Dim sl = s * 10.0
                            ' Over the side the machine tips at a lighter load than over the ends, and lighter still towards the low rail
                            Dim l = factor * (4000 + 6000 * Math.Abs(Math.Cos(sl * Math.PI / 180)) + 300 * cants(ci) * Math.Sin(sl * Math.PI / 180))
                            TippingCRl1W(k, ci, gi, s) = Row(Math.Round(l / 10) * 10, 30, 0, -60, sl, cants(ci), grads(gi), cwt)
                            TippingCRl2W(ci, gi, s) = Row(Math.Round(l * 0.11) * 10, 30, 0, -60, sl, cants(ci), grads(gi), cwt)
                        Next
                    Next
                Next
            Next
            For k = 0 To 1
                For s = 0 To 35
                    Dim sl = s * 10.0
                    Dim l = factor * (6000 + 8000 * Math.Abs(Math.Cos(sl * Math.PI / 180)))
                    TippingCRd(k, s) = Row(Math.Round(l / 10) * 10, 30, 0, -60, sl, 0, 0, cwt)
                Next
            Next
            TippingSTAB = Row(Math.Round(factor * 16000 / 10) * 10, 30, 0, -60, 90, 0, 0, cwt)
            Dim lockHi = If(blnTwinUnlockRailAxlesEnabled, 3, 1)
            TippingFileWrite1W(If(pass = 0, "TIPPING.CSV", "TIPPALT.CSV"), lockHi)
            TippingFileWrite2W(If(pass = 0, "TIPPING2.CSV", "TIPPALT2.CSV"))
        Next
        ' Backing: the arm tucked in, no load, at both cants; LineR from CalculateTip as BackingFileRead would
        For k = 0 To 3
            For ci = 0 To 1
                For s = 0 To 35
                    Dim t = Row(1, 70, 60, -80, s * 10.0, If(ci = 0, -6.0, 6.0), 0, 0)
                    BackingCRl(k, ci, s) = New BackingCS With {.Load = 0, .Stub = 70, .Fore = 60, .Dipper = -80, .Slew = s * 10.0, .Cant = t.Cant, .Grad = 0, .r = Math.Round(t.r), .Dated = t.Dated}
                Next
            Next
        Next
        For s = 0 To 35
            Dim t = Row(1, 70, 60, -80, s * 10.0, 0, 0, 0)
            BackingCRd(0, s) = New BackingCS With {.Load = 0, .Stub = 70, .Fore = 60, .Dipper = -80, .Slew = s * 10.0, .Cant = 0, .Grad = 0, .r = Math.Round(t.r), .Dated = t.Dated}
        Next
        BackingFileWrite("BACKING.CSV", True)
    End Sub
End Class
