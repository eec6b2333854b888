<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlAngleBackStability
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblStubMargin1 = New System.Windows.Forms.Label()
        Me.btnMargin1 = New System.Windows.Forms.Button()
        Me.lblLimit4 = New System.Windows.Forms.Label()
        Me.btnStubLim1 = New System.Windows.Forms.Button()
        Me.lblLoadLimit1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblLimit1 = New System.Windows.Forms.Label()
        Me.lblUpACant = New System.Windows.Forms.Label()
        Me.btnStubLim2 = New System.Windows.Forms.Button()
        Me.lblLimit3 = New System.Windows.Forms.Label()
        Me.btnStubLim3 = New System.Windows.Forms.Button()
        Me.btnStubLim4 = New System.Windows.Forms.Button()
        Me.lblLimit2 = New System.Windows.Forms.Label()
        Me.lblDnACant = New System.Windows.Forms.Label()
        Me.lblSlewP4StubP = New System.Windows.Forms.Label()
        Me.btnSlewPlus = New System.Windows.Forms.Button()
        Me.lblSlewM4StubP = New System.Windows.Forms.Label()
        Me.btnSlewMinus = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblUpCantBelowButtons = New System.Windows.Forms.Label()
        Me.lblDownCantAboveButtons = New System.Windows.Forms.Label()
        Me.btnMargin2 = New System.Windows.Forms.Button()
        Me.LblUpCantBel = New System.Windows.Forms.Label()
        Me.LblDnCantAb = New System.Windows.Forms.Label()
        Me.lblStubMargin2 = New System.Windows.Forms.Label()
        Me.lblLoadLimit2 = New System.Windows.Forms.Label()
        Me.pnlCANTbuttons = New System.Windows.Forms.Panel()
        Me.btnDnCantBe = New System.Windows.Forms.Button()
        Me.btnUpCantAb = New System.Windows.Forms.Button()
        Me.pnlCANTlabels = New System.Windows.Forms.Panel()
        Me.lblAtUpCantAbove = New System.Windows.Forms.Label()
        Me.lblAtDnCantBelow = New System.Windows.Forms.Label()
        Me.lblUpCantBelowLabels = New System.Windows.Forms.Label()
        Me.lblDownCantAboveLabels = New System.Windows.Forms.Label()
        Me.pnlLoadsbuttons = New System.Windows.Forms.Panel()
        Me.btnExclusion = New System.Windows.Forms.Button()
        Me.btnload1 = New System.Windows.Forms.Button()
        Me.btnload2 = New System.Windows.Forms.Button()
        Me.pnlLoadsLabels = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblHeavyLoad = New System.Windows.Forms.Label()
        Me.lblStandardLoad = New System.Windows.Forms.Label()
        Me.lblexclusion = New System.Windows.Forms.Label()
        Me.lblForeM = New System.Windows.Forms.Label()
        Me.lblLimit = New System.Windows.Forms.Label()
        Me.btnFore = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlCANTbuttons.SuspendLayout()
        Me.pnlCANTlabels.SuspendLayout()
        Me.pnlLoadsbuttons.SuspendLayout()
        Me.pnlLoadsLabels.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStubMargin1
        '
        Me.lblStubMargin1.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblStubMargin1.Location = New System.Drawing.Point(238, 196)
        Me.lblStubMargin1.Name = "lblStubMargin1"
        Me.lblStubMargin1.Size = New System.Drawing.Size(72, 32)
        Me.lblStubMargin1.Text = "2°"
        Me.lblStubMargin1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnMargin1
        '
        Me.btnMargin1.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnMargin1.Location = New System.Drawing.Point(-1, 190)
        Me.btnMargin1.Name = "btnMargin1"
        Me.btnMargin1.Size = New System.Drawing.Size(236, 40)
        Me.btnMargin1.TabIndex = 62
        Me.btnMargin1.Text = "MARGIN 1"
        '
        'lblLimit4
        '
        Me.lblLimit4.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblLimit4.Location = New System.Drawing.Point(502, 146)
        Me.lblLimit4.Name = "lblLimit4"
        Me.lblLimit4.Size = New System.Drawing.Size(88, 32)
        Me.lblLimit4.Text = "90°"
        Me.lblLimit4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnStubLim1
        '
        Me.btnStubLim1.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnStubLim1.Location = New System.Drawing.Point(310, 6)
        Me.btnStubLim1.Name = "btnStubLim1"
        Me.btnStubLim1.Size = New System.Drawing.Size(192, 40)
        Me.btnStubLim1.TabIndex = 51
        Me.btnStubLim1.Text = "Stub Limit 1"
        '
        'lblLoadLimit1
        '
        Me.lblLoadLimit1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblLoadLimit1.Location = New System.Drawing.Point(502, 196)
        Me.lblLoadLimit1.Name = "lblLoadLimit1"
        Me.lblLoadLimit1.Size = New System.Drawing.Size(122, 32)
        Me.lblLoadLimit1.Text = "3000kg"
        Me.lblLoadLimit1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(281, 322)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(4, 80)
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(287, 348)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(130, 32)
        Me.Label11.Text = "both sides"
        '
        'lblLimit1
        '
        Me.lblLimit1.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblLimit1.Location = New System.Drawing.Point(502, 8)
        Me.lblLimit1.Name = "lblLimit1"
        Me.lblLimit1.Size = New System.Drawing.Size(88, 32)
        Me.lblLimit1.Text = "38°"
        Me.lblLimit1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUpACant
        '
        Me.lblUpACant.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblUpACant.Location = New System.Drawing.Point(238, 8)
        Me.lblUpACant.Name = "lblUpACant"
        Me.lblUpACant.Size = New System.Drawing.Size(72, 32)
        Me.lblUpACant.Text = "2°"
        Me.lblUpACant.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnStubLim2
        '
        Me.btnStubLim2.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnStubLim2.Location = New System.Drawing.Point(310, 52)
        Me.btnStubLim2.Name = "btnStubLim2"
        Me.btnStubLim2.Size = New System.Drawing.Size(192, 40)
        Me.btnStubLim2.TabIndex = 54
        Me.btnStubLim2.Text = "Stub Limit 2"
        '
        'lblLimit3
        '
        Me.lblLimit3.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblLimit3.Location = New System.Drawing.Point(502, 100)
        Me.lblLimit3.Name = "lblLimit3"
        Me.lblLimit3.Size = New System.Drawing.Size(88, 32)
        Me.lblLimit3.Text = "65°"
        Me.lblLimit3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnStubLim3
        '
        Me.btnStubLim3.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnStubLim3.Location = New System.Drawing.Point(310, 98)
        Me.btnStubLim3.Name = "btnStubLim3"
        Me.btnStubLim3.Size = New System.Drawing.Size(192, 40)
        Me.btnStubLim3.TabIndex = 56
        Me.btnStubLim3.Text = "Stub Limit 3"
        '
        'btnStubLim4
        '
        Me.btnStubLim4.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnStubLim4.Location = New System.Drawing.Point(310, 144)
        Me.btnStubLim4.Name = "btnStubLim4"
        Me.btnStubLim4.Size = New System.Drawing.Size(192, 40)
        Me.btnStubLim4.TabIndex = 57
        Me.btnStubLim4.Text = "Stub Limit 4"
        '
        'lblLimit2
        '
        Me.lblLimit2.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblLimit2.Location = New System.Drawing.Point(502, 54)
        Me.lblLimit2.Name = "lblLimit2"
        Me.lblLimit2.Size = New System.Drawing.Size(88, 32)
        Me.lblLimit2.Text = "60°"
        Me.lblLimit2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDnACant
        '
        Me.lblDnACant.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblDnACant.Location = New System.Drawing.Point(238, 146)
        Me.lblDnACant.Name = "lblDnACant"
        Me.lblDnACant.Size = New System.Drawing.Size(72, 32)
        Me.lblDnACant.Text = "2°"
        Me.lblDnACant.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSlewP4StubP
        '
        Me.lblSlewP4StubP.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblSlewP4StubP.Location = New System.Drawing.Point(175, 366)
        Me.lblSlewP4StubP.Name = "lblSlewP4StubP"
        Me.lblSlewP4StubP.Size = New System.Drawing.Size(100, 32)
        Me.lblSlewP4StubP.Text = "110°"
        Me.lblSlewP4StubP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSlewPlus
        '
        Me.btnSlewPlus.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnSlewPlus.Location = New System.Drawing.Point(0, 361)
        Me.btnSlewPlus.Name = "btnSlewPlus"
        Me.btnSlewPlus.Size = New System.Drawing.Size(174, 40)
        Me.btnSlewPlus.TabIndex = 59
        Me.btnSlewPlus.Text = "SLEW +"
        '
        'lblSlewM4StubP
        '
        Me.lblSlewM4StubP.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblSlewM4StubP.Location = New System.Drawing.Point(175, 323)
        Me.lblSlewM4StubP.Name = "lblSlewM4StubP"
        Me.lblSlewM4StubP.Size = New System.Drawing.Size(100, 32)
        Me.lblSlewM4StubP.Text = "70°"
        Me.lblSlewM4StubP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSlewMinus
        '
        Me.btnSlewMinus.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnSlewMinus.Location = New System.Drawing.Point(0, 319)
        Me.btnSlewMinus.Name = "btnSlewMinus"
        Me.btnSlewMinus.Size = New System.Drawing.Size(174, 40)
        Me.btnSlewMinus.TabIndex = 60
        Me.btnSlewMinus.Text = "SLEW -"
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnExit.Location = New System.Drawing.Point(523, 335)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 64)
        Me.btnExit.TabIndex = 61
        Me.btnExit.Text = "EXIT"
        '
        'lblUpCantBelowButtons
        '
        Me.lblUpCantBelowButtons.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.lblUpCantBelowButtons.Location = New System.Drawing.Point(7, 54)
        Me.lblUpCantBelowButtons.Name = "lblUpCantBelowButtons"
        Me.lblUpCantBelowButtons.Size = New System.Drawing.Size(225, 32)
        Me.lblUpCantBelowButtons.Text = "At Up Cant Below"
        '
        'lblDownCantAboveButtons
        '
        Me.lblDownCantAboveButtons.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.lblDownCantAboveButtons.Location = New System.Drawing.Point(7, 100)
        Me.lblDownCantAboveButtons.Name = "lblDownCantAboveButtons"
        Me.lblDownCantAboveButtons.Size = New System.Drawing.Size(225, 32)
        Me.lblDownCantAboveButtons.Text = "At Dn Cant Above"
        '
        'btnMargin2
        '
        Me.btnMargin2.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnMargin2.Location = New System.Drawing.Point(-1, 236)
        Me.btnMargin2.Name = "btnMargin2"
        Me.btnMargin2.Size = New System.Drawing.Size(236, 40)
        Me.btnMargin2.TabIndex = 75
        Me.btnMargin2.Text = "MARGIN 2"
        '
        'LblUpCantBel
        '
        Me.LblUpCantBel.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.LblUpCantBel.Location = New System.Drawing.Point(238, 54)
        Me.LblUpCantBel.Name = "LblUpCantBel"
        Me.LblUpCantBel.Size = New System.Drawing.Size(72, 32)
        Me.LblUpCantBel.Text = "2°"
        Me.LblUpCantBel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LblUpCantBel.Visible = False
        '
        'LblDnCantAb
        '
        Me.LblDnCantAb.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.LblDnCantAb.Location = New System.Drawing.Point(238, 101)
        Me.LblDnCantAb.Name = "LblDnCantAb"
        Me.LblDnCantAb.Size = New System.Drawing.Size(72, 32)
        Me.LblDnCantAb.Text = "2°"
        Me.LblDnCantAb.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LblDnCantAb.Visible = False
        '
        'lblStubMargin2
        '
        Me.lblStubMargin2.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblStubMargin2.Location = New System.Drawing.Point(238, 240)
        Me.lblStubMargin2.Name = "lblStubMargin2"
        Me.lblStubMargin2.Size = New System.Drawing.Size(72, 32)
        Me.lblStubMargin2.Text = "2°"
        Me.lblStubMargin2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLoadLimit2
        '
        Me.lblLoadLimit2.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblLoadLimit2.Location = New System.Drawing.Point(502, 238)
        Me.lblLoadLimit2.Name = "lblLoadLimit2"
        Me.lblLoadLimit2.Size = New System.Drawing.Size(122, 32)
        Me.lblLoadLimit2.Text = "3000kg"
        Me.lblLoadLimit2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlCANTbuttons
        '
        Me.pnlCANTbuttons.BackColor = System.Drawing.Color.DarkGray
        Me.pnlCANTbuttons.Controls.Add(Me.btnDnCantBe)
        Me.pnlCANTbuttons.Controls.Add(Me.btnUpCantAb)
        Me.pnlCANTbuttons.Controls.Add(Me.lblUpCantBelowButtons)
        Me.pnlCANTbuttons.Controls.Add(Me.lblDownCantAboveButtons)
        Me.pnlCANTbuttons.Location = New System.Drawing.Point(0, 0)
        Me.pnlCANTbuttons.Name = "pnlCANTbuttons"
        Me.pnlCANTbuttons.Size = New System.Drawing.Size(235, 184)
        '
        'btnDnCantBe
        '
        Me.btnDnCantBe.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnDnCantBe.Location = New System.Drawing.Point(0, 144)
        Me.btnDnCantBe.Name = "btnDnCantBe"
        Me.btnDnCantBe.Size = New System.Drawing.Size(236, 40)
        Me.btnDnCantBe.TabIndex = 93
        Me.btnDnCantBe.Text = "At Dn Cant Below"
        '
        'btnUpCantAb
        '
        Me.btnUpCantAb.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnUpCantAb.Location = New System.Drawing.Point(-1, 6)
        Me.btnUpCantAb.Name = "btnUpCantAb"
        Me.btnUpCantAb.Size = New System.Drawing.Size(236, 40)
        Me.btnUpCantAb.TabIndex = 92
        Me.btnUpCantAb.Text = "At Up Cant Above"
        '
        'pnlCANTlabels
        '
        Me.pnlCANTlabels.BackColor = System.Drawing.Color.DarkGray
        Me.pnlCANTlabels.Controls.Add(Me.lblAtUpCantAbove)
        Me.pnlCANTlabels.Controls.Add(Me.lblAtDnCantBelow)
        Me.pnlCANTlabels.Controls.Add(Me.lblUpCantBelowLabels)
        Me.pnlCANTlabels.Controls.Add(Me.lblDownCantAboveLabels)
        Me.pnlCANTlabels.Location = New System.Drawing.Point(0, 0)
        Me.pnlCANTlabels.Name = "pnlCANTlabels"
        Me.pnlCANTlabels.Size = New System.Drawing.Size(235, 184)
        '
        'lblAtUpCantAbove
        '
        Me.lblAtUpCantAbove.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.lblAtUpCantAbove.Location = New System.Drawing.Point(5, 10)
        Me.lblAtUpCantAbove.Name = "lblAtUpCantAbove"
        Me.lblAtUpCantAbove.Size = New System.Drawing.Size(225, 32)
        Me.lblAtUpCantAbove.Text = "At Up Cant Above"
        '
        'lblAtDnCantBelow
        '
        Me.lblAtDnCantBelow.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.lblAtDnCantBelow.Location = New System.Drawing.Point(7, 148)
        Me.lblAtDnCantBelow.Name = "lblAtDnCantBelow"
        Me.lblAtDnCantBelow.Size = New System.Drawing.Size(225, 32)
        Me.lblAtDnCantBelow.Text = "At Dn Cant Below "
        '
        'lblUpCantBelowLabels
        '
        Me.lblUpCantBelowLabels.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.lblUpCantBelowLabels.Location = New System.Drawing.Point(7, 54)
        Me.lblUpCantBelowLabels.Name = "lblUpCantBelowLabels"
        Me.lblUpCantBelowLabels.Size = New System.Drawing.Size(225, 32)
        Me.lblUpCantBelowLabels.Text = "At Up Cant Below"
        '
        'lblDownCantAboveLabels
        '
        Me.lblDownCantAboveLabels.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.lblDownCantAboveLabels.Location = New System.Drawing.Point(7, 100)
        Me.lblDownCantAboveLabels.Name = "lblDownCantAboveLabels"
        Me.lblDownCantAboveLabels.Size = New System.Drawing.Size(225, 32)
        Me.lblDownCantAboveLabels.Text = "At Dn Cant Above"
        '
        'pnlLoadsbuttons
        '
        Me.pnlLoadsbuttons.BackColor = System.Drawing.Color.DarkGray
        Me.pnlLoadsbuttons.Controls.Add(Me.btnExclusion)
        Me.pnlLoadsbuttons.Controls.Add(Me.btnload1)
        Me.pnlLoadsbuttons.Controls.Add(Me.btnload2)
        Me.pnlLoadsbuttons.Location = New System.Drawing.Point(310, 186)
        Me.pnlLoadsbuttons.Name = "pnlLoadsbuttons"
        Me.pnlLoadsbuttons.Size = New System.Drawing.Size(192, 150)
        '
        'btnExclusion
        '
        Me.btnExclusion.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.btnExclusion.Location = New System.Drawing.Point(0, 108)
        Me.btnExclusion.Name = "btnExclusion"
        Me.btnExclusion.Size = New System.Drawing.Size(192, 40)
        Me.btnExclusion.TabIndex = 143
        Me.btnExclusion.Text = "Exclusion Zone"
        '
        'btnload1
        '
        Me.btnload1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.btnload1.Location = New System.Drawing.Point(0, 6)
        Me.btnload1.Name = "btnload1"
        Me.btnload1.Size = New System.Drawing.Size(192, 40)
        Me.btnload1.TabIndex = 142
        Me.btnload1.Text = "STANDARD LOAD"
        '
        'btnload2
        '
        Me.btnload2.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.btnload2.Location = New System.Drawing.Point(0, 48)
        Me.btnload2.Name = "btnload2"
        Me.btnload2.Size = New System.Drawing.Size(192, 40)
        Me.btnload2.TabIndex = 141
        Me.btnload2.Text = "HEAVY LOAD"
        '
        'pnlLoadsLabels
        '
        Me.pnlLoadsLabels.BackColor = System.Drawing.Color.DarkGray
        Me.pnlLoadsLabels.Controls.Add(Me.Label1)
        Me.pnlLoadsLabels.Controls.Add(Me.lblHeavyLoad)
        Me.pnlLoadsLabels.Controls.Add(Me.lblStandardLoad)
        Me.pnlLoadsLabels.Location = New System.Drawing.Point(310, 186)
        Me.pnlLoadsLabels.Name = "pnlLoadsLabels"
        Me.pnlLoadsLabels.Size = New System.Drawing.Size(192, 146)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(3, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 32)
        Me.Label1.Text = "Exclusion Zone"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHeavyLoad
        '
        Me.lblHeavyLoad.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.lblHeavyLoad.Location = New System.Drawing.Point(3, 54)
        Me.lblHeavyLoad.Name = "lblHeavyLoad"
        Me.lblHeavyLoad.Size = New System.Drawing.Size(186, 32)
        Me.lblHeavyLoad.Text = "HEAVY LOAD"
        Me.lblHeavyLoad.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStandardLoad
        '
        Me.lblStandardLoad.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.lblStandardLoad.Location = New System.Drawing.Point(3, 12)
        Me.lblStandardLoad.Name = "lblStandardLoad"
        Me.lblStandardLoad.Size = New System.Drawing.Size(186, 32)
        Me.lblStandardLoad.Text = "STANDARD LOAD"
        Me.lblStandardLoad.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblexclusion
        '
        Me.lblexclusion.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblexclusion.Location = New System.Drawing.Point(502, 298)
        Me.lblexclusion.Name = "lblexclusion"
        Me.lblexclusion.Size = New System.Drawing.Size(101, 32)
        Me.lblexclusion.Text = "3.0M"
        Me.lblexclusion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblForeM
        '
        Me.lblForeM.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblForeM.Location = New System.Drawing.Point(175, 279)
        Me.lblForeM.Name = "lblForeM"
        Me.lblForeM.Size = New System.Drawing.Size(100, 32)
        Me.lblForeM.Text = "-10°"
        Me.lblForeM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLimit
        '
        Me.lblLimit.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblLimit.Location = New System.Drawing.Point(278, 274)
        Me.lblLimit.Name = "lblLimit"
        Me.lblLimit.Size = New System.Drawing.Size(53, 18)
        Me.lblLimit.Text = "limit"
        '
        'btnFore
        '
        Me.btnFore.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnFore.Location = New System.Drawing.Point(0, 277)
        Me.btnFore.Name = "btnFore"
        Me.btnFore.Size = New System.Drawing.Size(174, 40)
        Me.btnFore.TabIndex = 102
        Me.btnFore.Text = "FORE -"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(10, 281)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 32)
        Me.Label2.Text = "FORE -"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ctlAngleBackStability
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.Controls.Add(Me.lblForeM)
        Me.Controls.Add(Me.lblLimit)
        Me.Controls.Add(Me.pnlLoadsbuttons)
        Me.Controls.Add(Me.lblexclusion)
        Me.Controls.Add(Me.lblLoadLimit2)
        Me.Controls.Add(Me.lblStubMargin2)
        Me.Controls.Add(Me.LblDnCantAb)
        Me.Controls.Add(Me.LblUpCantBel)
        Me.Controls.Add(Me.btnMargin2)
        Me.Controls.Add(Me.lblStubMargin1)
        Me.Controls.Add(Me.btnMargin1)
        Me.Controls.Add(Me.lblLimit4)
        Me.Controls.Add(Me.btnStubLim1)
        Me.Controls.Add(Me.lblLoadLimit1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblLimit1)
        Me.Controls.Add(Me.lblUpACant)
        Me.Controls.Add(Me.btnStubLim2)
        Me.Controls.Add(Me.lblLimit3)
        Me.Controls.Add(Me.btnStubLim3)
        Me.Controls.Add(Me.btnStubLim4)
        Me.Controls.Add(Me.lblLimit2)
        Me.Controls.Add(Me.lblDnACant)
        Me.Controls.Add(Me.lblSlewP4StubP)
        Me.Controls.Add(Me.btnSlewPlus)
        Me.Controls.Add(Me.lblSlewM4StubP)
        Me.Controls.Add(Me.btnSlewMinus)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.pnlCANTlabels)
        Me.Controls.Add(Me.pnlCANTbuttons)
        Me.Controls.Add(Me.pnlLoadsLabels)
        Me.Controls.Add(Me.btnFore)
        Me.Controls.Add(Me.Label2)
        Me.Name = "ctlAngleBackStability"
        Me.Size = New System.Drawing.Size(631, 410)
        Me.pnlCANTbuttons.ResumeLayout(False)
        Me.pnlCANTlabels.ResumeLayout(False)
        Me.pnlLoadsbuttons.ResumeLayout(False)
        Me.pnlLoadsLabels.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected Friend WithEvents lblStubMargin1 As System.Windows.Forms.Label
    Protected Friend WithEvents btnMargin1 As System.Windows.Forms.Button
    Protected Friend WithEvents lblLimit4 As System.Windows.Forms.Label
    Protected Friend WithEvents btnStubLim1 As System.Windows.Forms.Button
    Protected Friend WithEvents lblLoadLimit1 As System.Windows.Forms.Label
    Protected Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Protected Friend WithEvents Label11 As System.Windows.Forms.Label
    Protected Friend WithEvents lblLimit1 As System.Windows.Forms.Label
    Protected Friend WithEvents lblUpACant As System.Windows.Forms.Label
    Protected Friend WithEvents btnStubLim2 As System.Windows.Forms.Button
    Protected Friend WithEvents lblLimit3 As System.Windows.Forms.Label
    Protected Friend WithEvents btnStubLim3 As System.Windows.Forms.Button
    Protected Friend WithEvents btnStubLim4 As System.Windows.Forms.Button
    Protected Friend WithEvents lblLimit2 As System.Windows.Forms.Label
    Protected Friend WithEvents lblDnACant As System.Windows.Forms.Label
    Protected Friend WithEvents lblSlewP4StubP As System.Windows.Forms.Label
    Protected Friend WithEvents btnSlewPlus As System.Windows.Forms.Button
    Protected Friend WithEvents lblSlewM4StubP As System.Windows.Forms.Label
    Protected Friend WithEvents btnSlewMinus As System.Windows.Forms.Button
    Protected Friend WithEvents btnExit As System.Windows.Forms.Button
    Protected Friend WithEvents lblUpCantBelowButtons As System.Windows.Forms.Label
    Protected Friend WithEvents lblDownCantAboveButtons As System.Windows.Forms.Label
    Protected Friend WithEvents btnMargin2 As System.Windows.Forms.Button
    Protected Friend WithEvents LblUpCantBel As System.Windows.Forms.Label
    Protected Friend WithEvents LblDnCantAb As System.Windows.Forms.Label
    Protected Friend WithEvents lblStubMargin2 As System.Windows.Forms.Label
    Protected Friend WithEvents lblLoadLimit2 As System.Windows.Forms.Label
    Friend WithEvents pnlCANTbuttons As System.Windows.Forms.Panel
    Friend WithEvents btnUpCantAb As System.Windows.Forms.Button
    Friend WithEvents btnDnCantBe As System.Windows.Forms.Button
    Friend WithEvents pnlCANTlabels As System.Windows.Forms.Panel
    Protected Friend WithEvents lblUpCantBelowLabels As System.Windows.Forms.Label
    Protected Friend WithEvents lblDownCantAboveLabels As System.Windows.Forms.Label
    Friend WithEvents lblAtDnCantBelow As System.Windows.Forms.Label
    Friend WithEvents lblAtUpCantAbove As System.Windows.Forms.Label
    Friend WithEvents pnlLoadsbuttons As System.Windows.Forms.Panel
    Friend WithEvents btnload1 As System.Windows.Forms.Button
    Friend WithEvents btnload2 As System.Windows.Forms.Button
    Friend WithEvents pnlLoadsLabels As System.Windows.Forms.Panel
    Friend WithEvents lblHeavyLoad As System.Windows.Forms.Label
    Friend WithEvents lblStandardLoad As System.Windows.Forms.Label
    Friend WithEvents lblexclusion As System.Windows.Forms.Label
    Friend WithEvents btnExclusion As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblForeM As System.Windows.Forms.Label
    Friend WithEvents lblLimit As System.Windows.Forms.Label
    Friend WithEvents btnFore As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
