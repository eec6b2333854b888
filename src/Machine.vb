''' <summary>
''' Draws a side view of the machine's arm in its lowest-capacity position and reports the height
''' and radius of the selected lift point. On load, calc reads the boom angles from Form1's
''' lowest-capacity result and the arm dimensions from Module2. It scales them to pixels and chains
''' them into screen coordinates held in public fields. pictureBox1_Paint draws from those fields,
''' and calcradandheight turns them back into metres for the labels. Both only read what calc
''' stored, so calc must run first. Form1's dipper, jib and lift-point selections decide what is
''' drawn and reported.
''' </summary>
Public Class Machine
    ' Start Variables
    Public Const multi As Decimal = 50.0
    ''' <summary>
    ''' Screen y of the ground line. Screen y grows downward, so a point above ground has y below
    ''' 700, and every height is measured from here.
    ''' </summary>
    Public Const groundlevel As Integer = 700
    Public Const StubStartPosition As Integer = 0
    Public stubheight As Double
    Public stub As Double
    Public stubcog As Double
    Public fore As Double
    Public foretail As Double
    Public dipper As Double
    Public dippertail As Double
    Public dipperhead As Double
    Public dippercog As Double
    Public jib As Double
    Public jibtail As Double
    Public quickhitch As Double
    Public chassisstart As Integer
    Public cabheight As Integer
    Public frontrdwheel As Integer
    Public rdwheeltop As Integer
    Public frontrlwheel As Integer
    Public rlwheeltop As Integer
    ''' <summary>
    ''' Angles are stored as text holding negated radians and are parsed back with CDbl on every
    ''' use.
    ''' </summary>
    Public StubAngle As String
    Public ForeAngle As String
    Public DipperAngle As String
    Public JibAngle As String
    Public qhang As String
    Public CogAngleStub As String
    Public CogAngleDipper As String
    ''' <summary>
    ''' Lengths are stored as text in pixels, at 50 pixels per 1000 input units, so a length of 4000
    ''' becomes 200 pixels; calcradandheight divides by the same 50 to report metres.
    ''' </summary>
    Public StubLength As String
    Public ForeLength As String
    Public DipperLength As String
    Public JibLength As String
    Public stubpinx As String
    Public stubpiny As String
    Public bendx As String
    Public bendy As String
    ''' <summary>
    ''' Screen points of the bent-stub outline, used when there is no fore boom.
    ''' </summary>
    Public bendx1 As Integer
    Public bendx2 As Integer
    Public bendy1 As Integer
    Public bendy2 As Integer
    ''' <summary>
    ''' Screen points: 1 is the ground origin, 2 the stub pin, 3 the stub end, 4 the fore end, 5 the
    ''' dipper end and 17 the jib end. Points 14, 15, 16 and 18 are tail and head offsets, and 10 to
    ''' 13 outline the chassis. Points 6 to 9 and 19 are pins shifted by 5 pixels to place 10-pixel
    ''' circles.
    ''' </summary>
    Public X1 As Integer
    Public X2 As Integer
    Public X3 As Integer
    Public X4 As Integer
    Public X5 As Integer
    Public X6 As Integer
    Public X7 As Integer
    Public X8 As Integer
    Public X9 As Integer
    Public X10 As Integer
    Public X11 As Integer
    Public X12 As Integer
    Public X13 As Integer
    Public X14 As Integer
    Public X15 As Integer
    Public X16 As Integer
    Public X17 As Integer
    Public X18 As Integer
    Public X19 As Integer
    Public Y1 As Integer
    Public Y2 As Integer
    Public Y3 As Integer
    Public Y4 As Integer
    Public Y5 As Integer
    Public Y6 As Integer
    Public Y7 As Integer
    Public Y8 As Integer
    Public Y9 As Integer
    Public Y10 As Integer
    Public Y11 As Integer
    Public Y12 As Integer
    Public Y13 As Integer
    Public Y14 As Integer
    Public Y15 As Integer
    Public Y16 As Integer
    Public Y17 As Integer
    Public Y18 As Integer
    Public Y19 As Integer
    Public BPrad As Decimal
    Public BPhgt As Decimal
    Public Jibrad As Decimal
    Public Jibhgt As Decimal
    Public ALP1rad As Decimal
    Public ALP1hgt As Decimal
    Public ALP2rad As Decimal
    Public ALP2hgt As Decimal
    Public QHrad As Decimal
    Public QHhgt As Decimal
    ''' <summary>
    ''' Lift-point distances in metres, rounded to two places; heights are negative below ground.
    ''' </summary>
    Public BPrsum As Decimal
    Public Jibrsum As Decimal
    Public ALP1rsum As Decimal
    Public ALP2rsum As Decimal
    Public QHrsum As Decimal
    Public BPhsum As Decimal
    Public Jibhsum As Decimal
    Public ALP1hsum As Decimal
    Public ALP2hsum As Decimal
    Public QHhsum As Decimal
    ''' <summary>
    ''' Auxiliary lift-point offsets in pixels: x runs along the dipper from point 4, and y runs
    ''' square to it.
    ''' </summary>
    Public alp1x As Integer
    Public alp1y As Integer
    Public alp2x As Integer
    Public alp2y As Integer
    Public qhx As Integer
    Public qhy As Integer
    Public alp1x1 As Integer
    Public alp1x2 As Integer
    Public alp1y1 As Integer
    Public alp1y2 As Integer
    Public alp2x1 As Integer
    Public alp2x2 As Integer
    Public alp2y1 As Integer
    Public alp2y2 As Integer
    ''' <summary>
    ''' Drawing surface created in code and docked to fill Panel1 on load.
    ''' </summary>
    Dim pictureBox1 As New PictureBox()
    ' End Variables

    Private Sub Machine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Start procedures to be carried out when the machine position window is called.
        If planning.windowmax = 0 Then
            Me.MaximizeBox = False
        Else
            Me.WindowState = FormWindowState.Maximized
            Me.MaximizeBox = False
        End If

        CenterToScreen()
        ' Coordinates must exist before the box is added and can paint, and before
        ' calcradandheight reads them.
        calc()
        pictureBox1.Dock = DockStyle.Fill
        pictureBox1.BackColor = Color.Transparent
        ' Paint only redraws the coordinates stored by calc; it does not recompute them.
        AddHandler pictureBox1.Paint, AddressOf Me.pictureBox1_Paint
        Panel1.Controls.Add(pictureBox1)
        calcradandheight()
        ' End procedures to be carried out when the machine position window is called.
    End Sub

    ''' <summary>
    ''' Each length is divided by 1000 and multiplied by 50. Each segment starts where the previous
    ''' one ended, so changing one length moves every point beyond it.
    ''' </summary>
    Public Sub calc()
        ' Reset so that outside jib mode the jib has zero length and point 17 lands on point 5.
        JibLength = CStr(0)
        jibtail = 0
        ' Angles are rounded to whole degrees through the "0" format before use.
        stub = CDbl(Format(Form1.dataFoundAtLowestCapacity.stub, "0"))
        fore = CDbl(Format(Form1.dataFoundAtLowestCapacity.fore, "0"))
        dipper = CDbl(Format(Form1.dataFoundAtLowestCapacity.dipp, "0"))
        jib = CDbl(Format(Form1.dataFoundAtLowestCapacity.jib, "0"))
        ' Adding 90 degrees gives directions square to the stub and the dipper, used for the bend,
        ' head and lift-point offsets.
        stubcog = stub + 90
        dippercog = dipper + 90
        StubLength = CStr(Module2.dblSb / 1000 * 50)
        ForeLength = CStr(Module2.dblFb / 1000 * 50)
        foretail = Module2.dblFbr / 1000 * 50
        If Form1.radStandardDipper.Checked Then
            ' If neither retracted nor extended is checked, DipperLength keeps whatever value it
            ' held before; JibLength behaves the same way in jib mode.
            If Form1.chkRet.Checked Then
                DipperLength = CStr(Module2.dblDb / 1000 * 50)
            ElseIf Form1.chkExt.Checked Then
                ' Extended adds the first analog channel's maximum length to the dipper before
                ' scaling.
                DipperLength = CStr((Module2.dblDb + Module2.AnalogInputChannels(1).MaxPressureOrLength) / 1000 * 50)
            End If
            dippertail = Module2.dblDbr / 1000 * 50
            alp1x = CInt(Module2.dblAlpX / 1000 * 50)
            alp1y = CInt(Module2.dblAlpY / 1000 * 50)
            alp2x = CInt(Module2.dblAlp2X / 1000 * 50)
            alp2y = CInt(Module2.dblAlp2Y / 1000 * 50)
        ElseIf Form1.radAltDip.Checked Then
            DipperLength = CStr(Module2.dblAltDb / 1000 * 50)
            dippertail = Module2.dblAltDbr / 1000 * 50
            alp1x = CInt(Module2.dblAltDippAlpX / 1000 * 50)
            alp1y = CInt(Module2.dblAltDippAlpY / 1000 * 50)
            alp2x = CInt(Module2.dblAltDippAlp2X / 1000 * 50)
            alp2y = CInt(Module2.dblAltDippAlp2Y / 1000 * 50)
        ElseIf Form1.radJib.Checked Then
            DipperLength = CStr(Module2.dblDb / 1000 * 50)
            dippertail = Module2.dblDbr / 1000 * 50
            If Form1.chkRet.Checked Then
                JibLength = CStr(Module2.dblAltDb / 1000 * 50)
            ElseIf Form1.chkExt.Checked Then
                JibLength = CStr((Module2.dblAltDb + Module2.AnalogInputChannels(1).MaxPressureOrLength) / 1000 * 50)
            End If
            jibtail = Module2.dblAltDbr / 1000 * 50
        End If
        ' The quick hitch extends horizontally from the bucket pin, because qhang is zero below.
        quickhitch = Module2.dblQhDb / 1000 * 50
        bendx = CStr(Module2.dblXBend / 1000 * 50)
        bendy = CStr(Module2.dblYBend / 1000 * 50)
        ' With no arm head length on an alternative dipper, a fixed 38 pixels (0.76 m at this
        ' scale) is used.
        If Module2.dblArmHead = 0 AndAlso Form1.radAltDip.Checked Then
            dipperhead = 38
        Else
            Try
                dipperhead = Module2.dblArmHead / 1000 * 50
            Catch ex As Exception
            End Try
        End If
        stubpinx = CStr(0 + Module2.dblXs / 1000 * 50)
        frontrdwheel = 55
        ' Rail mode moves the wheels and chassis line and uses the rail stub height. Road mode
        ' lowers the cab by the difference between the rail and road stub heights.
        If Form1.btnRailUse.Checked Then
            rlwheeltop = 667
            frontrlwheel = 105
            rdwheeltop = 623
            stubheight = Module2.dblYsRl
            cabheight = CInt(Module2.dblCabHeight)
            chassisstart = 648
        Else
            rlwheeltop = 635
            frontrlwheel = 115
            rdwheeltop = 635
            stubheight = Module2.dblYs
            cabheight = CInt(Module2.dblCabHeight - (Module2.dblYsRl - Module2.dblYs))
            chassisstart = 660
        End If
        ' Converts height above ground to screen y: a stub height of 2000 gives y = 700 - 100 =
        ' 600.
        stubpiny = CStr(700 - stubheight / 1000 * 50)
        ' Degrees become radians, negated because screen y grows downward, so an angle between 0
        ' and 90 points up and to the right.
        StubAngle = CStr(stub / 180 * 3.14159625 * -1)
        ForeAngle = CStr(fore / 180 * 3.14159625 * -1)
        DipperAngle = CStr(dipper / 180 * 3.14159625 * -1)
        JibAngle = CStr(jib / 180 * 3.14159625 * -1)
        qhang = CStr(0)
        CogAngleStub = CStr(stubcog / 180 * 3.14159625 * -1)
        CogAngleDipper = CStr(dippercog / 180 * 3.14159625 * -1)
        X1 = 0
        Y1 = groundlevel
        X2 = CInt(stubpinx)
        Y2 = CInt(stubpiny)
        ' Each end point is the previous point plus length times the cos and sin of its angle. For
        ' a 200-pixel stub at 30 degrees, X3 = X2 + 173 and Y3 = Y2 - 100.
        X3 = CInt(X2 + Math.Cos(CDbl(StubAngle)) * CDbl(StubLength))
        Y3 = CInt(Y2 + Math.Sin(CDbl(StubAngle)) * CDbl(StubLength))
        X4 = CInt(X3 + Math.Cos(CDbl(ForeAngle)) * CDbl(ForeLength))
        Y4 = CInt(Y3 + Math.Sin(CDbl(ForeAngle)) * CDbl(ForeLength))
        X5 = CInt(X4 + Math.Cos(CDbl(DipperAngle)) * CDbl(DipperLength))
        Y5 = CInt(Y4 + Math.Sin(CDbl(DipperAngle)) * CDbl(DipperLength))
        X17 = CInt(X5 + Math.Cos(CDbl(JibAngle)) * CDbl(JibLength))
        Y17 = CInt(Y5 + Math.Sin(CDbl(JibAngle)) * CDbl(JibLength))
        ' Negated lengths step backwards from the joint along the same boom, which gives the fore
        ' and dipper tails.
        X14 = CInt(X3 + Math.Cos(CDbl(ForeAngle)) * (foretail * -1))
        Y14 = CInt(Y3 + Math.Sin(CDbl(ForeAngle)) * (foretail * -1))
        X15 = CInt(X4 + Math.Cos(CDbl(DipperAngle)) * (dippertail * -1))
        Y15 = CInt(Y4 + Math.Sin(CDbl(DipperAngle)) * (dippertail * -1))
        ' The dipper head points square to the dipper from the bucket pin.
        X16 = CInt(X5 + Math.Cos(CDbl(CogAngleDipper)) * dipperhead)
        Y16 = CInt(Y5 + Math.Sin(CDbl(CogAngleDipper)) * dipperhead)
        X18 = CInt(X5 + Math.Cos(CDbl(JibAngle)) * (jibtail * -1))
        Y18 = CInt(Y5 + Math.Sin(CDbl(JibAngle)) * (jibtail * -1))
        qhx = CInt(X5 + Math.Cos(CDbl(qhang)) * quickhitch)
        qhy = CInt(Y5 + Math.Sin(CDbl(qhang)) * quickhitch)
        ' The bend point goes bendx along the stub, then bendy square to it.
        bendx1 = CInt(X2 + Math.Cos(CDbl(StubAngle)) * CDbl(bendx))
        bendy1 = CInt(Y2 + Math.Sin(CDbl(StubAngle)) * CDbl(bendx))
        bendx2 = CInt(bendx1 + Math.Cos(CDbl(CogAngleStub)) * CDbl(bendy))
        bendy2 = CInt(bendy1 + Math.Sin(CDbl(CogAngleStub)) * CDbl(bendy))
        ' Subtracting 5 turns each pin centre into the top-left corner of its 10-by-10 circle.
        X6 = X2 - 5
        Y6 = Y2 - 5
        X7 = X3 - 5
        Y7 = Y3 - 5
        X8 = X4 - 5
        Y8 = Y4 - 5
        X9 = X5 - 5
        Y9 = Y5 - 5
        X19 = X17 - 5
        Y19 = Y17 - 5
        ' X10 is the chassis front and Y10 the cab top. Y11, Y12 and Y13 sit 450 below, 600 below
        ' and 500 above the stub height, in input units.
        X10 = CInt(0 + Module2.dblHeadx / 1000 * 50)
        Y10 = CInt(700 - cabheight / 1000 * 50)
        X11 = CInt(0 + Module2.dblTailMax * -1 / 1000 * 50)
        Y11 = CInt(700 - (stubheight - 450) / 1000 * 50)
        X12 = CInt(0 + (Module2.dblTailMax - 300) * -1 / 1000 * 50)
        Y12 = CInt(700 - (stubheight - 600) / 1000 * 50)
        Y13 = CInt(700 - (stubheight + 500) / 1000 * 50)
        ' Each auxiliary point goes alp x along the dipper from point 4, then alp y square to it,
        ' in the same direction as the dipper head.
        alp1x1 = CInt(X4 + Math.Cos(CDbl(DipperAngle)) * alp1x)
        alp1y1 = CInt(Y4 + Math.Sin(CDbl(DipperAngle)) * alp1x)
        alp1x2 = CInt(alp1x1 + Math.Cos(CDbl(CogAngleDipper)) * alp1y)
        alp1y2 = CInt(alp1y1 + Math.Sin(CDbl(CogAngleDipper)) * alp1y)
        alp2x1 = CInt(X4 + Math.Cos(CDbl(DipperAngle)) * alp2x)
        alp2y1 = CInt(Y4 + Math.Sin(CDbl(DipperAngle)) * alp2x)
        alp2x2 = CInt(alp2x1 + Math.Cos(CDbl(CogAngleDipper)) * alp2y)
        alp2y2 = CInt(alp2y1 + Math.Sin(CDbl(CogAngleDipper)) * alp2y)
    End Sub

    ''' <summary>
    ''' Pens are created on each paint and disposed before returning.
    ''' </summary>
    Public Sub pictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim dashes() As Single = {3, 3, 3, 3}
        Dim groundPen As New Pen(Color.DarkGray, 6)
        Dim liftPointPen As New Pen(Color.Magenta, 2)
        Dim stubPen As New Pen(Color.Red, 2)
        Dim stubPinPen As New Pen(Color.Red, 2)
        Dim forePen As New Pen(Color.Green, 2)
        Dim dipperPen As New Pen(Color.Blue, 2)
        Dim chassisPen As New Pen(Color.Black, 2)
        Dim heightPen As New Pen(Color.Magenta, 2)
        Dim radiusPen As New Pen(Color.Orange, 2)
        heightPen.DashPattern = dashes
        radiusPen.DashPattern = dashes
        Dim greyPen As New Pen(Color.DarkGray, 2)

        ' The ground line spans a fixed 1920 pixels at y = 700.
        g.DrawLine(groundPen, 0, groundlevel, 1920, groundlevel)
        g.DrawLine(chassisPen, X1, Y10, X10, Y10)
        g.DrawLine(chassisPen, X10, Y10, X10, Y11)
        g.DrawLine(chassisPen, X1, Y11, X10, Y11)
        g.DrawLine(chassisPen, X1, Y13, X10, Y13)
        g.DrawLine(chassisPen, X1, Y12, X10, Y12)
        g.DrawLine(chassisPen, X10, chassisstart, X10, Y12)
        g.DrawLine(chassisPen, X1, chassisstart, X10, chassisstart)
        ' The road wheel is a 60-pixel circle and the rail wheel a 30-pixel one, placed by calc's
        ' rail or road branch.
        g.DrawEllipse(chassisPen, frontrdwheel, rdwheeltop, 60, 60)
        g.DrawEllipse(greyPen, frontrlwheel, rlwheeltop, 30, 30)
        ' With no fore boom, the stub and its bend leg are dashed, and a solid outline from the
        ' stub pin through the bend point to point 4 stands in for the fore boom.
        If Module2.dblFb = 0 Then
            stubPen.DashPattern = dashes
        End If
        g.DrawLine(stubPen, X2, Y2, X3, Y3)
        g.DrawEllipse(stubPinPen, X6, Y6, 10, 10)
        If Module2.dblFb <> 0 Then
            g.DrawLine(forePen, X3, Y3, X4, Y4)
            g.DrawLine(forePen, X3, Y3, X14, Y14)
            g.DrawEllipse(forePen, X7, Y7, 10, 10)
        Else
            g.DrawLine(stubPen, bendx1, bendy1, bendx2, bendy2)
            g.DrawLine(stubPinPen, X2, Y2, bendx2, bendy2)
            g.DrawLine(stubPinPen, bendx2, bendy2, X4, Y4)
        End If
        g.DrawLine(dipperPen, X4, Y4, X5, Y5)
        g.DrawLine(dipperPen, X4, Y4, X15, Y15)
        g.DrawLine(dipperPen, X5, Y5, X16, Y16)
        ' Outside jib mode, every checked lift point gets a marker, a horizontal radius guide from
        ' x = 0 and a vertical height guide down to the ground.
        If Not Form1.radJib.Checked Then
            If Form1.chkBP.Checked Then
                g.DrawEllipse(liftPointPen, X9, Y9, 10, 10)
                g.DrawLine(radiusPen, X1, Y5, X5, Y5)
                g.DrawLine(heightPen, X5, Y5, X5, groundlevel)
            End If
            If Form1.chkALP1.Checked Then
                g.DrawLine(dipperPen, alp1x1, alp1y1, alp1x2, alp1y2)
                g.DrawEllipse(liftPointPen, alp1x2 - 5, alp1y2 - 5, 10, 10)
                g.DrawLine(radiusPen, X1, alp1y2, alp1x2, alp1y2)
                g.DrawLine(heightPen, alp1x2, alp1y2, alp1x2, groundlevel)
            End If
            If Form1.chkALP2.Checked Then
                g.DrawLine(dipperPen, alp2x1, alp2y1, alp2x2, alp2y2)
                g.DrawEllipse(liftPointPen, alp2x2 - 5, alp2y2 - 5, 10, 10)
                g.DrawLine(radiusPen, X1, alp2y2, alp2x2, alp2y2)
                g.DrawLine(heightPen, alp2x2, alp2y2, alp2x2, groundlevel)
            End If
            ' These lines use Y5 rather than qhy; the two are equal because qhang is zero.
            If Form1.chkQH.Checked Then
                g.DrawLine(greyPen, X5, Y5, qhx, Y5)
                g.DrawEllipse(liftPointPen, qhx - 5, qhy - 5, 10, 10)
                g.DrawLine(radiusPen, X1, Y5, qhx, Y5)
                g.DrawLine(heightPen, qhx, Y5, qhx, groundlevel)
            End If
        Else
            ' In jib mode the bucket pin is only marked in grey, and the jib end below is the lift
            ' point.
            g.DrawEllipse(greyPen, X9, Y9, 10, 10)
        End If
        g.DrawEllipse(dipperPen, X8, Y8, 10, 10)
        If Form1.radJib.Checked Then
            g.DrawLine(greyPen, X5, Y5, X17, Y17)
            g.DrawEllipse(liftPointPen, X19, Y19, 10, 10)
            g.DrawLine(radiusPen, X1, Y17, X17, Y17)
            g.DrawLine(heightPen, X17, Y17, X17, groundlevel)
        End If
        ' Pens hold GDI handles, so each one created above is released here.
        groundPen.Dispose()
        liftPointPen.Dispose()
        stubPen.Dispose()
        stubPinPen.Dispose()
        forePen.Dispose()
        dipperPen.Dispose()
        chassisPen.Dispose()
        heightPen.Dispose()
        radiusPen.Dispose()
        greyPen.Dispose()
    End Sub

    ''' <summary>
    ''' Sqrt of a square is the absolute value, so radius is the horizontal pixel distance from x =
    ''' 0 and height the vertical distance from the ground line, each divided by 50 and rounded to
    ''' two places.
    ''' </summary>
    Public Sub calcradandheight()
        BPrad = CDec(Math.Sqrt(Math.Pow(X5 - X1, 2)))
        BPrsum = Math.Round(BPrad / 50, 2, MidpointRounding.AwayFromZero)
        ALP1rad = CDec(Math.Sqrt(Math.Pow(alp1x2 - X1, 2)))
        ALP1rsum = Math.Round(ALP1rad / 50, 2, MidpointRounding.AwayFromZero)
        ALP2rad = CDec(Math.Sqrt(Math.Pow(alp2x2 - X1, 2)))
        ALP2rsum = Math.Round(ALP2rad / 50, 2, MidpointRounding.AwayFromZero)
        QHrad = CDec(Math.Sqrt(Math.Pow(qhx - X1, 2)))
        QHrsum = Math.Round(QHrad / 50, 2, MidpointRounding.AwayFromZero)
        Jibrad = CDec(Math.Sqrt(Math.Pow(X17 - X1, 2)))
        Jibrsum = Math.Round(Jibrad / 50, 2, MidpointRounding.AwayFromZero)
        ' For example, Y5 = 600 gives 100 pixels, or 2.00 m, and Y5 = 725 gives 0.50 m, which the
        ' check below makes -0.50.
        BPhgt = CDec(Math.Sqrt(Math.Pow(Y5 - Y1, 2)))
        BPhsum = Math.Round(BPhgt / 50, 2, MidpointRounding.AwayFromZero)
        ALP1hgt = CDec(Math.Sqrt(Math.Pow(alp1y2 - Y1, 2)))
        ALP1hsum = Math.Round(ALP1hgt / 50, 2, MidpointRounding.AwayFromZero)
        ALP2hgt = CDec(Math.Sqrt(Math.Pow(alp2y2 - Y1, 2)))
        ALP2hsum = Math.Round(ALP2hgt / 50, 2, MidpointRounding.AwayFromZero)
        QHhgt = CDec(Math.Sqrt(Math.Pow(qhy - Y1, 2)))
        QHhsum = Math.Round(QHhgt / 50, 2, MidpointRounding.AwayFromZero)
        Jibhgt = CDec(Math.Sqrt(Math.Pow(Y17 - Y1, 2)))
        Jibhsum = Math.Round(Jibhgt / 50, 2, MidpointRounding.AwayFromZero)
        ' A screen y greater than ground level lies below ground, so that height is made negative.
        If Y5 > groundlevel Then
            BPhsum = BPhsum * -1
        End If
        If alp1y2 > groundlevel Then
            ALP1hsum = ALP1hsum * -1
        End If
        If alp2y2 > groundlevel Then
            ALP2hsum = ALP2hsum * -1
        End If
        If qhy > groundlevel Then
            QHhsum = QHhsum * -1
        End If
        If Y17 > groundlevel Then
            Jibhsum = Jibhsum * -1
        End If
        ' Jib mode reports the jib end; both dipper modes report the checked lift point.
        If Form1.radAltDip.Checked Then
            liftpoints()
        ElseIf Form1.radStandardDipper.Checked Then
            liftpoints()
        ElseIf Form1.radJib.Checked Then
            lblLPHeight.Text = "Jib Pin height is " & Jibhsum & " metres"
            lblLPRadius.Text = "Jib Pin radius is " & Jibrsum & " metres"
        End If
    End Sub

    ''' <summary>
    ''' Each checked box overwrites the previous text, so when several are checked the last in the
    ''' order BP, ALP1, ALP2, QH is shown. With none checked, the labels keep their earlier text.
    ''' </summary>
    Public Sub liftpoints()
        If Form1.chkBP.Checked Then
            lblLPHeight.Text = "Bucket Pin height is " & BPhsum & " metres"
            lblLPRadius.Text = "Bucket Pin radius is " & BPrsum & " metres"
        End If
        If Form1.chkALP1.Checked Then
            lblLPHeight.Text = "ALP1 height is " & ALP1hsum & " metres"
            lblLPRadius.Text = "ALP1 radius is " & ALP1rsum & " metres"
        End If
        If Form1.chkALP2.Checked Then
            lblLPHeight.Text = "ALP2 height is " & ALP2hsum & " metres"
            lblLPRadius.Text = "ALP2 radius is " & ALP2rsum & " metres"
        End If
        If Form1.chkQH.Checked Then
            lblLPHeight.Text = "QH height is " & QHhsum & " metres"
            lblLPRadius.Text = "QH radius is " & QHrsum & " metres"
        End If
    End Sub

    ' Start procedures to be carried out when closing the machine position window.
    Private Sub Machine_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing this window shows Form1 again.
        Form1.Show()
    End Sub
End Class
