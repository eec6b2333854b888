Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnCalc = New System.Windows.Forms.Button
        Me.txtStub = New System.Windows.Forms.TextBox
        Me.lblStub = New System.Windows.Forms.Label
        Me.txtDipp = New System.Windows.Forms.TextBox
        Me.lblDipp = New System.Windows.Forms.Label
        Me.txtFore = New System.Windows.Forms.TextBox
        Me.lblFore = New System.Windows.Forms.Label
        Me.lblInfoA = New System.Windows.Forms.Label
        Me.btnHelp = New System.Windows.Forms.Button
        Me.lblRat = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtMaxLiftRadius = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtHeightMin = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSlewMax = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnCantDn = New System.Windows.Forms.RadioButton
        Me.btnCantUp = New System.Windows.Forms.RadioButton
        Me.txtCant = New System.Windows.Forms.TextBox
        Me.chkAxleLockFront = New System.Windows.Forms.CheckBox
        Me.chkAxleLockRear = New System.Windows.Forms.CheckBox
        Me.chkStabiliser = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtHeightMax = New System.Windows.Forms.TextBox
        Me.pnlArcs = New System.Windows.Forms.Panel
        Me.lblInfo2 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtSafeArcs = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkCantGradInter = New System.Windows.Forms.CheckBox
        Me.chkRadMethod = New System.Windows.Forms.CheckBox
        Me.lblTotalLoad = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPickLoad = New System.Windows.Forms.TextBox
        Me.txtAttachLoad = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.pnlCant = New System.Windows.Forms.Panel
        Me.picUpDnCant = New System.Windows.Forms.PictureBox
        Me.btnCantUD = New System.Windows.Forms.RadioButton
        Me.lblConfigMachine = New System.Windows.Forms.Label
        Me.btnClipText = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSlewMin = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblBackRestrict = New System.Windows.Forms.Label
        Me.lblMaxHeight = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.picOrient = New System.Windows.Forms.PictureBox
        Me.btnClipImage = New System.Windows.Forms.Button
        Me.lblHeightRestrict = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.picResult = New System.Windows.Forms.PictureBox
        Me.lblArcBot = New System.Windows.Forms.Label
        Me.picRailCant = New System.Windows.Forms.PictureBox
        Me.picAxleFrontLocked = New System.Windows.Forms.PictureBox
        Me.lblCant = New System.Windows.Forms.Label
        Me.picDoubleArrow = New System.Windows.Forms.PictureBox
        Me.lblArcTop = New System.Windows.Forms.Label
        Me.lblUpGrad = New System.Windows.Forms.Label
        Me.picAxleFrontUnLocked = New System.Windows.Forms.PictureBox
        Me.pnlDownMask = New System.Windows.Forms.Panel
        Me.pnlUpMask = New System.Windows.Forms.Panel
        Me.LblMachine = New System.Windows.Forms.Label
        Me.LblModel = New System.Windows.Forms.Label
        Me.LblSerNo = New System.Windows.Forms.Label
        Me.pnlExtra = New System.Windows.Forms.Panel
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtGrad2 = New System.Windows.Forms.TextBox
        Me.Cant = New System.Windows.Forms.Label
        Me.txtCant2 = New System.Windows.Forms.TextBox
        Me.LblJibText = New System.Windows.Forms.Label
        Me.txtJib = New System.Windows.Forms.TextBox
        Me.lblcalcount = New System.Windows.Forms.Label
        Me.txtCalcount = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtRad = New System.Windows.Forms.TextBox
        Me.txtHgt = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtStubStart = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSlew = New System.Windows.Forms.TextBox
        Me.lbldippinhgt = New System.Windows.Forms.Label
        Me.btnViewMachine = New System.Windows.Forms.Button
        Me.txtMinLiftRadius = New System.Windows.Forms.TextBox
        Me.lblMaxRadius = New System.Windows.Forms.Label
        Me.PowerUpTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkRet = New System.Windows.Forms.RadioButton
        Me.chkExt = New System.Windows.Forms.RadioButton
        Me.chkQH = New System.Windows.Forms.RadioButton
        Me.chkBP = New System.Windows.Forms.RadioButton
        Me.chkALP1 = New System.Windows.Forms.RadioButton
        Me.chkALP2 = New System.Windows.Forms.RadioButton
        Me.lblJib = New System.Windows.Forms.Label
        Me.lblMaxLeftDistanceToCL = New System.Windows.Forms.Label
        Me.lblMaxRightDistanceToCL = New System.Windows.Forms.Label
        Me.txtGrad = New System.Windows.Forms.TextBox
        Me.btnRailUse = New System.Windows.Forms.RadioButton
        Me.btnRoadUse = New System.Windows.Forms.RadioButton
        Me.btnLULUse = New System.Windows.Forms.RadioButton
        Me.radJib = New System.Windows.Forms.RadioButton
        Me.AdvPassword = New System.Windows.Forms.TextBox
        Me.chkWallRestrict = New System.Windows.Forms.CheckBox
        Me.chkHgtRestrict = New System.Windows.Forms.CheckBox
        Me.chkSetDistanceToCentre = New System.Windows.Forms.CheckBox
        Me.chkDoBothEndsOfMachine = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtinfo = New System.Windows.Forms.TextBox
        Me.btnFullCircle = New System.Windows.Forms.Button
        Me.btnToggleSlewRange = New System.Windows.Forms.Button
        Me.chkwallright = New System.Windows.Forms.CheckBox
        Me.chkwallleft = New System.Windows.Forms.CheckBox
        Me.chkright = New System.Windows.Forms.CheckBox
        Me.chkleft = New System.Windows.Forms.CheckBox
        Me.btncop008 = New System.Windows.Forms.Button
        Me.btnSwapEnd = New System.Windows.Forms.Button
        Me.txtwallcl = New System.Windows.Forms.Label
        Me.BtnGetMaxHeight = New System.Windows.Forms.Button
        Me.radStandardDipper = New System.Windows.Forms.RadioButton
        Me.radAltDip = New System.Windows.Forms.RadioButton
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblExt = New System.Windows.Forms.Label
        Me.lblLiftOk = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.btn4BoomOpt = New System.Windows.Forms.Button
        Me.lbl4BoomOpt = New System.Windows.Forms.Label
        Me.chkLoRail = New System.Windows.Forms.CheckBox
        Me.pnlExt = New System.Windows.Forms.Panel
        Me.pnlTeleDippOut = New System.Windows.Forms.Panel
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtExtension = New System.Windows.Forms.TextBox
        Me.lblExtBy = New System.Windows.Forms.Label
        Me.chkCwtOut = New System.Windows.Forms.CheckBox
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.LblNotOk = New System.Windows.Forms.Label
        Me.lblRailGauge = New System.Windows.Forms.Label
        Me.picRailGauge = New System.Windows.Forms.PictureBox
        Me.txtStubStartM = New System.Windows.Forms.TextBox
        Me.lblStubStartM = New System.Windows.Forms.Label
        Me.picAxleRearUnLocked = New System.Windows.Forms.PictureBox
        Me.picAxleRearLocked = New System.Windows.Forms.PictureBox
        Me.picStabiliserYellow = New System.Windows.Forms.PictureBox
        Me.lblRadius = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.PnlMaxValues = New System.Windows.Forms.Panel
        Me.txtMaxGivenHeight = New System.Windows.Forms.TextBox
        Me.txtMaxRadiusGivenHeight = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtMaxGivenRadius = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtMaxHeightGivenRadius = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.pnlLeftAndRightPerpDistance = New System.Windows.Forms.Panel
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtSetLeftDistanceToCentre = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtSetRightDistanceToCentre = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.pnlslewrange = New System.Windows.Forms.Panel
        Me.Label72 = New System.Windows.Forms.Label
        Me.pnlmax = New System.Windows.Forms.Panel
        Me.pnlRoad = New System.Windows.Forms.Panel
        Me.picRoads = New System.Windows.Forms.PictureBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.pnlGrad = New System.Windows.Forms.Panel
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.pnlGradType = New System.Windows.Forms.Panel
        Me.btnBrit = New System.Windows.Forms.RadioButton
        Me.btnPerCent = New System.Windows.Forms.RadioButton
        Me.btnGradDn = New System.Windows.Forms.RadioButton
        Me.Label23 = New System.Windows.Forms.Label
        Me.btnGradUD = New System.Windows.Forms.RadioButton
        Me.btnGradUp = New System.Windows.Forms.RadioButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label62 = New System.Windows.Forms.Label
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label57 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label70 = New System.Windows.Forms.Label
        Me.pnlinfo = New System.Windows.Forms.Panel
        Me.Label63 = New System.Windows.Forms.Label
        Me.lbldev = New System.Windows.Forms.Label
        Me.pictracksout = New System.Windows.Forms.PictureBox
        Me.pictracksin = New System.Windows.Forms.PictureBox
        Me.piccwin = New System.Windows.Forms.PictureBox
        Me.piccwout = New System.Windows.Forms.PictureBox
        Me.lbldev2 = New System.Windows.Forms.Label
        Me.picroad = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label69 = New System.Windows.Forms.Label
        Me.btntandem = New System.Windows.Forms.RadioButton
        Me.btnsingle = New System.Windows.Forms.RadioButton
        Me.lblwallcl2 = New System.Windows.Forms.Label
        Me.lblwallcl1 = New System.Windows.Forms.Label
        Me.pnlmax2 = New System.Windows.Forms.Panel
        Me.Label42 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.AdvancedTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnAdditionalInfo = New System.Windows.Forms.Button
        Me.pnlArcs.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlCant.SuspendLayout()
        CType(Me.picUpDnCant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOrient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRailCant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAxleFrontLocked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDoubleArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAxleFrontUnLocked, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlExtra.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.pnlExt.SuspendLayout()
        Me.pnlTeleDippOut.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.picRailGauge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAxleRearUnLocked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAxleRearLocked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStabiliserYellow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlMaxValues.SuspendLayout()
        Me.pnlLeftAndRightPerpDistance.SuspendLayout()
        Me.pnlslewrange.SuspendLayout()
        Me.pnlmax.SuspendLayout()
        Me.pnlRoad.SuspendLayout()
        CType(Me.picRoads, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrad.SuspendLayout()
        Me.pnlGradType.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.pnlinfo.SuspendLayout()
        CType(Me.pictracksout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictracksin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piccwin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piccwout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picroad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.pnlmax2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCalc
        '
        Me.btnCalc.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(129, Byte), Integer))
        Me.btnCalc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Location = New System.Drawing.Point(981, 635)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(120, 58)
        Me.btnCalc.TabIndex = 121
        Me.btnCalc.Text = "Calculate"
        Me.ToolTip1.SetToolTip(Me.btnCalc, "Calculate the lift using the information entered")
        Me.btnCalc.UseVisualStyleBackColor = False
        '
        'txtStub
        '
        Me.txtStub.Location = New System.Drawing.Point(4, 41)
        Me.txtStub.Name = "txtStub"
        Me.txtStub.Size = New System.Drawing.Size(48, 22)
        Me.txtStub.TabIndex = 135
        Me.txtStub.Text = "--.--"
        Me.txtStub.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStub
        '
        Me.lblStub.Location = New System.Drawing.Point(9, 25)
        Me.lblStub.Name = "lblStub"
        Me.lblStub.Size = New System.Drawing.Size(40, 16)
        Me.lblStub.TabIndex = 134
        Me.lblStub.Text = "Stub"
        '
        'txtDipp
        '
        Me.txtDipp.Location = New System.Drawing.Point(108, 41)
        Me.txtDipp.Name = "txtDipp"
        Me.txtDipp.Size = New System.Drawing.Size(48, 22)
        Me.txtDipp.TabIndex = 137
        Me.txtDipp.Text = "--.--"
        Me.txtDipp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDipp
        '
        Me.lblDipp.Location = New System.Drawing.Point(112, 25)
        Me.lblDipp.Name = "lblDipp"
        Me.lblDipp.Size = New System.Drawing.Size(40, 16)
        Me.lblDipp.TabIndex = 136
        Me.lblDipp.Text = "Dipper"
        '
        'txtFore
        '
        Me.txtFore.Location = New System.Drawing.Point(56, 41)
        Me.txtFore.Name = "txtFore"
        Me.txtFore.Size = New System.Drawing.Size(48, 22)
        Me.txtFore.TabIndex = 143
        Me.txtFore.Text = "--.--"
        Me.txtFore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFore
        '
        Me.lblFore.Location = New System.Drawing.Point(60, 25)
        Me.lblFore.Name = "lblFore"
        Me.lblFore.Size = New System.Drawing.Size(40, 16)
        Me.lblFore.TabIndex = 142
        Me.lblFore.Text = "Fore"
        '
        'lblInfoA
        '
        Me.lblInfoA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfoA.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfoA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoA.Location = New System.Drawing.Point(4, 4)
        Me.lblInfoA.Name = "lblInfoA"
        Me.lblInfoA.Size = New System.Drawing.Size(357, 32)
        Me.lblInfoA.TabIndex = 145
        Me.lblInfoA.Text = "Arcs yet to be found"
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.Control
        Me.btnHelp.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(1227, 571)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(120, 58)
        Me.btnHelp.TabIndex = 148
        Me.btnHelp.Text = "Show User Manual"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Click to view the user manual")
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'lblRat
        '
        Me.lblRat.BackColor = System.Drawing.Color.White
        Me.lblRat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRat.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRat.Location = New System.Drawing.Point(102, 86)
        Me.lblRat.Name = "lblRat"
        Me.lblRat.Size = New System.Drawing.Size(75, 32)
        Me.lblRat.TabIndex = 154
        Me.lblRat.Text = "-.--"
        Me.lblRat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblRat, "Min available Max Safe Working Load in lift range")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(93, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 16)
        Me.Label7.TabIndex = 150
        Me.Label7.Text = "Min"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMaxLiftRadius
        '
        Me.txtMaxLiftRadius.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxLiftRadius.Location = New System.Drawing.Point(138, 35)
        Me.txtMaxLiftRadius.Name = "txtMaxLiftRadius"
        Me.txtMaxLiftRadius.Size = New System.Drawing.Size(68, 32)
        Me.txtMaxLiftRadius.TabIndex = 144
        Me.txtMaxLiftRadius.Text = "6.00"
        Me.txtMaxLiftRadius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 16)
        Me.Label2.TabIndex = 149
        Me.Label2.Text = "Lift Height"
        '
        'txtHeightMin
        '
        Me.txtHeightMin.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeightMin.Location = New System.Drawing.Point(138, 78)
        Me.txtHeightMin.Name = "txtHeightMin"
        Me.txtHeightMin.Size = New System.Drawing.Size(68, 32)
        Me.txtHeightMin.TabIndex = 145
        Me.txtHeightMin.Text = "0.00"
        Me.txtHeightMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(65, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 16)
        Me.Label1.TabIndex = 146
        Me.Label1.Text = "SLEW RANGE"
        '
        'txtSlewMax
        '
        Me.txtSlewMax.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlewMax.Location = New System.Drawing.Point(137, 112)
        Me.txtSlewMax.Name = "txtSlewMax"
        Me.txtSlewMax.Size = New System.Drawing.Size(68, 32)
        Me.txtSlewMax.TabIndex = 141
        Me.txtSlewMax.Text = "225"
        Me.txtSlewMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 19)
        Me.Label6.TabIndex = 147
        Me.Label6.Text = "CANT"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnCantDn
        '
        Me.btnCantDn.AutoSize = True
        Me.btnCantDn.BackColor = System.Drawing.SystemColors.Control
        Me.btnCantDn.Checked = True
        Me.btnCantDn.Location = New System.Drawing.Point(8, 60)
        Me.btnCantDn.Name = "btnCantDn"
        Me.btnCantDn.Size = New System.Drawing.Size(75, 20)
        Me.btnCantDn.TabIndex = 14
        Me.btnCantDn.TabStop = True
        Me.btnCantDn.Text = "  DOWN"
        Me.btnCantDn.UseVisualStyleBackColor = False
        '
        'btnCantUp
        '
        Me.btnCantUp.AutoSize = True
        Me.btnCantUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnCantUp.Location = New System.Drawing.Point(8, 180)
        Me.btnCantUp.Name = "btnCantUp"
        Me.btnCantUp.Size = New System.Drawing.Size(52, 20)
        Me.btnCantUp.TabIndex = 13
        Me.btnCantUp.Text = "  UP"
        Me.btnCantUp.UseVisualStyleBackColor = False
        '
        'txtCant
        '
        Me.txtCant.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCant.Location = New System.Drawing.Point(12, 114)
        Me.txtCant.Name = "txtCant"
        Me.txtCant.Size = New System.Drawing.Size(68, 32)
        Me.txtCant.TabIndex = 143
        Me.txtCant.Text = "150"
        Me.ToolTip1.SetToolTip(Me.txtCant, "CANT in MM, 0 for level rail")
        '
        'chkAxleLockFront
        '
        Me.chkAxleLockFront.AutoSize = True
        Me.chkAxleLockFront.BackColor = System.Drawing.SystemColors.Control
        Me.chkAxleLockFront.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAxleLockFront.Location = New System.Drawing.Point(3, 2)
        Me.chkAxleLockFront.Name = "chkAxleLockFront"
        Me.chkAxleLockFront.Size = New System.Drawing.Size(177, 19)
        Me.chkAxleLockFront.TabIndex = 14
        Me.chkAxleLockFront.Text = "Front Axle Unlocked ( Rail )"
        Me.chkAxleLockFront.UseVisualStyleBackColor = False
        '
        'chkAxleLockRear
        '
        Me.chkAxleLockRear.AutoSize = True
        Me.chkAxleLockRear.BackColor = System.Drawing.SystemColors.Control
        Me.chkAxleLockRear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAxleLockRear.Location = New System.Drawing.Point(3, 24)
        Me.chkAxleLockRear.Name = "chkAxleLockRear"
        Me.chkAxleLockRear.Size = New System.Drawing.Size(175, 19)
        Me.chkAxleLockRear.TabIndex = 14
        Me.chkAxleLockRear.Text = "Rear Axle Unlocked ( Rail )"
        Me.chkAxleLockRear.UseVisualStyleBackColor = False
        '
        'chkStabiliser
        '
        Me.chkStabiliser.AutoSize = True
        Me.chkStabiliser.BackColor = System.Drawing.SystemColors.Control
        Me.chkStabiliser.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStabiliser.Location = New System.Drawing.Point(177, 2)
        Me.chkStabiliser.Name = "chkStabiliser"
        Me.chkStabiliser.Size = New System.Drawing.Size(166, 19)
        Me.chkStabiliser.TabIndex = 166
        Me.chkStabiliser.Text = "Stabs / Extending Tracks"
        Me.chkStabiliser.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(93, 118)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 16)
        Me.Label13.TabIndex = 153
        Me.Label13.Text = "Max"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(93, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 16)
        Me.Label4.TabIndex = 152
        Me.Label4.Text = "Min"
        '
        'txtHeightMax
        '
        Me.txtHeightMax.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeightMax.Location = New System.Drawing.Point(138, 109)
        Me.txtHeightMax.Name = "txtHeightMax"
        Me.txtHeightMax.Size = New System.Drawing.Size(68, 32)
        Me.txtHeightMax.TabIndex = 151
        Me.txtHeightMax.Text = "3.00"
        Me.txtHeightMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlArcs
        '
        Me.pnlArcs.BackColor = System.Drawing.SystemColors.Control
        Me.pnlArcs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlArcs.Controls.Add(Me.lblInfo2)
        Me.pnlArcs.Controls.Add(Me.Panel4)
        Me.pnlArcs.Controls.Add(Me.Label11)
        Me.pnlArcs.Location = New System.Drawing.Point(983, 81)
        Me.pnlArcs.Name = "pnlArcs"
        Me.pnlArcs.Size = New System.Drawing.Size(372, 256)
        Me.pnlArcs.TabIndex = 158
        '
        'lblInfo2
        '
        Me.lblInfo2.AutoSize = True
        Me.lblInfo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo2.Location = New System.Drawing.Point(3, 3)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.Size = New System.Drawing.Size(136, 13)
        Me.lblInfo2.TabIndex = 153
        Me.lblInfo2.Text = "ARCS OF OPERATION"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.lblInfoA)
        Me.Panel4.Controls.Add(Me.txtSafeArcs)
        Me.Panel4.Location = New System.Drawing.Point(2, 56)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(364, 195)
        Me.Panel4.TabIndex = 0
        '
        'txtSafeArcs
        '
        Me.txtSafeArcs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSafeArcs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSafeArcs.Location = New System.Drawing.Point(3, 44)
        Me.txtSafeArcs.Multiline = True
        Me.txtSafeArcs.Name = "txtSafeArcs"
        Me.txtSafeArcs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSafeArcs.Size = New System.Drawing.Size(358, 148)
        Me.txtSafeArcs.TabIndex = 154
        Me.ToolTip1.SetToolTip(Me.txtSafeArcs, "Shows available safe arcs")
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Location = New System.Drawing.Point(3, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(358, 39)
        Me.Label11.TabIndex = 146
        Me.Label11.Text = "The machine can lift the target load for the given radius and height in the follow" & _
            "ing arcs:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(2, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 48)
        Me.Label12.TabIndex = 146
        Me.Label12.Text = "MIN available capacity in lift range (t)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkCantGradInter
        '
        Me.chkCantGradInter.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.chkCantGradInter.Checked = True
        Me.chkCantGradInter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCantGradInter.Location = New System.Drawing.Point(1070, 10)
        Me.chkCantGradInter.Name = "chkCantGradInter"
        Me.chkCantGradInter.Size = New System.Drawing.Size(160, 20)
        Me.chkCantGradInter.TabIndex = 166
        Me.chkCantGradInter.Text = "c/g interpolation"
        Me.chkCantGradInter.UseVisualStyleBackColor = False
        Me.chkCantGradInter.Visible = False
        '
        'chkRadMethod
        '
        Me.chkRadMethod.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.chkRadMethod.Checked = True
        Me.chkRadMethod.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRadMethod.Location = New System.Drawing.Point(1070, 35)
        Me.chkRadMethod.Name = "chkRadMethod"
        Me.chkRadMethod.Size = New System.Drawing.Size(173, 40)
        Me.chkRadMethod.TabIndex = 167
        Me.chkRadMethod.Text = "Use Radius Method Capacity Calculation"
        Me.chkRadMethod.UseVisualStyleBackColor = False
        Me.chkRadMethod.Visible = False
        '
        'lblTotalLoad
        '
        Me.lblTotalLoad.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalLoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalLoad.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTotalLoad.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLoad.Location = New System.Drawing.Point(138, 89)
        Me.lblTotalLoad.Name = "lblTotalLoad"
        Me.lblTotalLoad.Size = New System.Drawing.Size(68, 32)
        Me.lblTotalLoad.TabIndex = 171
        Me.lblTotalLoad.Text = "4.50"
        Me.lblTotalLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(138, 16)
        Me.Label3.TabIndex = 158
        Me.Label3.Text = "TOTAL LOAD"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPickLoad
        '
        Me.txtPickLoad.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickLoad.Location = New System.Drawing.Point(138, 4)
        Me.txtPickLoad.Name = "txtPickLoad"
        Me.txtPickLoad.Size = New System.Drawing.Size(68, 32)
        Me.txtPickLoad.TabIndex = 143
        Me.txtPickLoad.Text = "4.00"
        Me.txtPickLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAttachLoad
        '
        Me.txtAttachLoad.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAttachLoad.Location = New System.Drawing.Point(138, 42)
        Me.txtAttachLoad.Name = "txtAttachLoad"
        Me.txtAttachLoad.Size = New System.Drawing.Size(68, 32)
        Me.txtAttachLoad.TabIndex = 143
        Me.txtAttachLoad.Text = "0.50"
        Me.txtAttachLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(7, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(129, 16)
        Me.Label18.TabIndex = 148
        Me.Label18.Text = "Attachment Weight"
        '
        'pnlCant
        '
        Me.pnlCant.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCant.Controls.Add(Me.btnCantDn)
        Me.pnlCant.Controls.Add(Me.picUpDnCant)
        Me.pnlCant.Controls.Add(Me.btnCantUD)
        Me.pnlCant.Controls.Add(Me.Label6)
        Me.pnlCant.Controls.Add(Me.txtCant)
        Me.pnlCant.Controls.Add(Me.btnCantUp)
        Me.pnlCant.Location = New System.Drawing.Point(4, 127)
        Me.pnlCant.Name = "pnlCant"
        Me.pnlCant.Size = New System.Drawing.Size(345, 265)
        Me.pnlCant.TabIndex = 0
        '
        'picUpDnCant
        '
        Me.picUpDnCant.Image = CType(resources.GetObject("picUpDnCant.Image"), System.Drawing.Image)
        Me.picUpDnCant.Location = New System.Drawing.Point(103, 14)
        Me.picUpDnCant.Name = "picUpDnCant"
        Me.picUpDnCant.Size = New System.Drawing.Size(206, 220)
        Me.picUpDnCant.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUpDnCant.TabIndex = 174
        Me.picUpDnCant.TabStop = False
        '
        'btnCantUD
        '
        Me.btnCantUD.AutoSize = True
        Me.btnCantUD.BackColor = System.Drawing.SystemColors.Control
        Me.btnCantUD.Location = New System.Drawing.Point(8, 236)
        Me.btnCantUD.Name = "btnCantUD"
        Me.btnCantUD.Size = New System.Drawing.Size(194, 20)
        Me.btnCantUD.TabIndex = 148
        Me.btnCantUD.Text = "  UNSPECIFIED DIRECTION"
        Me.btnCantUD.UseVisualStyleBackColor = False
        '
        'lblConfigMachine
        '
        Me.lblConfigMachine.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfigMachine.Location = New System.Drawing.Point(4, 4)
        Me.lblConfigMachine.Name = "lblConfigMachine"
        Me.lblConfigMachine.Size = New System.Drawing.Size(345, 19)
        Me.lblConfigMachine.TabIndex = 174
        Me.lblConfigMachine.Text = "CONFIGURE MACHINE"
        Me.lblConfigMachine.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnClipText
        '
        Me.btnClipText.BackColor = System.Drawing.SystemColors.Control
        Me.btnClipText.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClipText.Location = New System.Drawing.Point(1104, 635)
        Me.btnClipText.Name = "btnClipText"
        Me.btnClipText.Size = New System.Drawing.Size(120, 58)
        Me.btnClipText.TabIndex = 175
        Me.btnClipText.Text = "Copy text to clipboard"
        Me.ToolTip1.SetToolTip(Me.btnClipText, "Click to copy the relevant information. ready to be pasted into a report")
        Me.btnClipText.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(355, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(235, 19)
        Me.Label10.TabIndex = 181
        Me.Label10.Text = "LIFT DETAIL"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(596, 511)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(381, 54)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox5.TabIndex = 182
        Me.PictureBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Click here to expand the window")
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(183, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(143, 28)
        Me.Label14.TabIndex = 184
        Me.Label14.Text = "IS MACHINE BACKWARDS RESTRICTED"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(195, 82)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 53)
        Me.Label15.TabIndex = 185
        Me.Label15.Text = "Max overall machine height in range (m)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtSlewMin
        '
        Me.txtSlewMin.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlewMin.Location = New System.Drawing.Point(10, 112)
        Me.txtSlewMin.Name = "txtSlewMin"
        Me.txtSlewMin.Size = New System.Drawing.Size(68, 32)
        Me.txtSlewMin.TabIndex = 187
        Me.txtSlewMin.Text = "135"
        Me.txtSlewMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(30, 94)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 16)
        Me.Label16.TabIndex = 188
        Me.Label16.Text = "Min"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(154, 94)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 16)
        Me.Label17.TabIndex = 189
        Me.Label17.Text = "Max"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(600, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(214, 19)
        Me.Label19.TabIndex = 190
        Me.Label19.Text = "RESULT for Machine Type:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(2, 2)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 40)
        Me.Label20.TabIndex = 191
        Me.Label20.Text = "NO LIFT AVAILABLE"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBackRestrict
        '
        Me.lblBackRestrict.BackColor = System.Drawing.Color.LimeGreen
        Me.lblBackRestrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackRestrict.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackRestrict.Location = New System.Drawing.Point(332, 8)
        Me.lblBackRestrict.Name = "lblBackRestrict"
        Me.lblBackRestrict.Size = New System.Drawing.Size(44, 28)
        Me.lblBackRestrict.TabIndex = 193
        Me.lblBackRestrict.Text = "NO"
        Me.lblBackRestrict.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMaxHeight
        '
        Me.lblMaxHeight.BackColor = System.Drawing.SystemColors.Window
        Me.lblMaxHeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxHeight.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxHeight.Location = New System.Drawing.Point(308, 87)
        Me.lblMaxHeight.Name = "lblMaxHeight"
        Me.lblMaxHeight.Size = New System.Drawing.Size(68, 32)
        Me.lblMaxHeight.TabIndex = 194
        Me.lblMaxHeight.Text = "-.--"
        Me.lblMaxHeight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(210, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 24)
        Me.Label9.TabIndex = 202
        Me.Label9.Text = "t"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(210, 45)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 24)
        Me.Label22.TabIndex = 203
        Me.Label22.Text = "t"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(210, 93)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 24)
        Me.Label24.TabIndex = 204
        Me.Label24.Text = "t"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(207, 116)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(18, 24)
        Me.Label30.TabIndex = 210
        Me.Label30.Text = "°"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(80, 116)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(18, 24)
        Me.Label31.TabIndex = 211
        Me.Label31.Text = "°"
        '
        'picOrient
        '
        Me.picOrient.BackColor = System.Drawing.Color.White
        Me.picOrient.Image = CType(resources.GetObject("picOrient.Image"), System.Drawing.Image)
        Me.picOrient.Location = New System.Drawing.Point(743, 214)
        Me.picOrient.Name = "picOrient"
        Me.picOrient.Size = New System.Drawing.Size(61, 111)
        Me.picOrient.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOrient.TabIndex = 222
        Me.picOrient.TabStop = False
        Me.picOrient.Visible = False
        '
        'btnClipImage
        '
        Me.btnClipImage.BackColor = System.Drawing.SystemColors.Control
        Me.btnClipImage.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClipImage.Location = New System.Drawing.Point(1227, 635)
        Me.btnClipImage.Name = "btnClipImage"
        Me.btnClipImage.Size = New System.Drawing.Size(120, 58)
        Me.btnClipImage.TabIndex = 224
        Me.btnClipImage.Text = "Capture Image"
        Me.ToolTip1.SetToolTip(Me.btnClipImage, "Click to capture an image of the planning tool")
        Me.btnClipImage.UseVisualStyleBackColor = False
        '
        'lblHeightRestrict
        '
        Me.lblHeightRestrict.BackColor = System.Drawing.Color.LimeGreen
        Me.lblHeightRestrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeightRestrict.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeightRestrict.Location = New System.Drawing.Point(332, 43)
        Me.lblHeightRestrict.Name = "lblHeightRestrict"
        Me.lblHeightRestrict.Size = New System.Drawing.Size(44, 28)
        Me.lblHeightRestrict.TabIndex = 227
        Me.lblHeightRestrict.Text = "NO"
        Me.lblHeightRestrict.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(187, 50)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(139, 14)
        Me.Label35.TabIndex = 226
        Me.Label35.Text = "LIFT HEIGHT RESTRICTED"
        '
        'picResult
        '
        Me.picResult.BackColor = System.Drawing.Color.White
        Me.picResult.Image = CType(resources.GetObject("picResult.Image"), System.Drawing.Image)
        Me.picResult.Location = New System.Drawing.Point(596, 81)
        Me.picResult.Name = "picResult"
        Me.picResult.Size = New System.Drawing.Size(381, 422)
        Me.picResult.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picResult.TabIndex = 228
        Me.picResult.TabStop = False
        '
        'lblArcBot
        '
        Me.lblArcBot.AutoSize = True
        Me.lblArcBot.BackColor = System.Drawing.Color.White
        Me.lblArcBot.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArcBot.Location = New System.Drawing.Point(704, 429)
        Me.lblArcBot.Name = "lblArcBot"
        Me.lblArcBot.Size = New System.Drawing.Size(169, 19)
        Me.lblArcBot.TabIndex = 233
        Me.lblArcBot.Text = "SAFE ARC   130 - 232"
        Me.lblArcBot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblArcBot.Visible = False
        '
        'picRailCant
        '
        Me.picRailCant.BackColor = System.Drawing.Color.White
        Me.picRailCant.Image = CType(resources.GetObject("picRailCant.Image"), System.Drawing.Image)
        Me.picRailCant.Location = New System.Drawing.Point(796, 445)
        Me.picRailCant.Name = "picRailCant"
        Me.picRailCant.Size = New System.Drawing.Size(100, 50)
        Me.picRailCant.TabIndex = 231
        Me.picRailCant.TabStop = False
        '
        'picAxleFrontLocked
        '
        Me.picAxleFrontLocked.Image = CType(resources.GetObject("picAxleFrontLocked.Image"), System.Drawing.Image)
        Me.picAxleFrontLocked.Location = New System.Drawing.Point(610, 101)
        Me.picAxleFrontLocked.Name = "picAxleFrontLocked"
        Me.picAxleFrontLocked.Size = New System.Drawing.Size(30, 43)
        Me.picAxleFrontLocked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAxleFrontLocked.TabIndex = 230
        Me.picAxleFrontLocked.TabStop = False
        '
        'lblCant
        '
        Me.lblCant.AutoSize = True
        Me.lblCant.BackColor = System.Drawing.Color.White
        Me.lblCant.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCant.Location = New System.Drawing.Point(900, 461)
        Me.lblCant.Name = "lblCant"
        Me.lblCant.Size = New System.Drawing.Size(36, 19)
        Me.lblCant.TabIndex = 229
        Me.lblCant.Text = "150"
        Me.lblCant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picDoubleArrow
        '
        Me.picDoubleArrow.BackColor = System.Drawing.Color.Transparent
        Me.picDoubleArrow.Image = CType(resources.GetObject("picDoubleArrow.Image"), System.Drawing.Image)
        Me.picDoubleArrow.Location = New System.Drawing.Point(922, 145)
        Me.picDoubleArrow.Name = "picDoubleArrow"
        Me.picDoubleArrow.Size = New System.Drawing.Size(48, 267)
        Me.picDoubleArrow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDoubleArrow.TabIndex = 232
        Me.picDoubleArrow.TabStop = False
        '
        'lblArcTop
        '
        Me.lblArcTop.AutoSize = True
        Me.lblArcTop.BackColor = System.Drawing.Color.White
        Me.lblArcTop.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArcTop.Location = New System.Drawing.Point(700, 89)
        Me.lblArcTop.Name = "lblArcTop"
        Me.lblArcTop.Size = New System.Drawing.Size(160, 19)
        Me.lblArcTop.TabIndex = 234
        Me.lblArcTop.Text = "SAFE ARC   310 - 47"
        Me.lblArcTop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblArcTop.Visible = False
        '
        'lblUpGrad
        '
        Me.lblUpGrad.AutoSize = True
        Me.lblUpGrad.BackColor = System.Drawing.Color.White
        Me.lblUpGrad.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpGrad.Location = New System.Drawing.Point(928, 261)
        Me.lblUpGrad.Name = "lblUpGrad"
        Me.lblUpGrad.Size = New System.Drawing.Size(37, 28)
        Me.lblUpGrad.TabIndex = 235
        Me.lblUpGrad.Text = "UP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "GRAD"
        Me.lblUpGrad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picAxleFrontUnLocked
        '
        Me.picAxleFrontUnLocked.Image = CType(resources.GetObject("picAxleFrontUnLocked.Image"), System.Drawing.Image)
        Me.picAxleFrontUnLocked.Location = New System.Drawing.Point(610, 101)
        Me.picAxleFrontUnLocked.Name = "picAxleFrontUnLocked"
        Me.picAxleFrontUnLocked.Size = New System.Drawing.Size(30, 43)
        Me.picAxleFrontUnLocked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAxleFrontUnLocked.TabIndex = 236
        Me.picAxleFrontUnLocked.TabStop = False
        '
        'pnlDownMask
        '
        Me.pnlDownMask.BackColor = System.Drawing.Color.White
        Me.pnlDownMask.Location = New System.Drawing.Point(922, 348)
        Me.pnlDownMask.Name = "pnlDownMask"
        Me.pnlDownMask.Size = New System.Drawing.Size(48, 64)
        Me.pnlDownMask.TabIndex = 237
        '
        'pnlUpMask
        '
        Me.pnlUpMask.BackColor = System.Drawing.Color.White
        Me.pnlUpMask.Location = New System.Drawing.Point(922, 144)
        Me.pnlUpMask.Name = "pnlUpMask"
        Me.pnlUpMask.Size = New System.Drawing.Size(48, 64)
        Me.pnlUpMask.TabIndex = 238
        '
        'LblMachine
        '
        Me.LblMachine.AutoSize = True
        Me.LblMachine.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMachine.Location = New System.Drawing.Point(600, 33)
        Me.LblMachine.Name = "LblMachine"
        Me.LblMachine.Size = New System.Drawing.Size(50, 19)
        Me.LblMachine.TabIndex = 239
        Me.LblMachine.Text = "None" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LblMachine.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblModel
        '
        Me.LblModel.AutoSize = True
        Me.LblModel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblModel.Location = New System.Drawing.Point(600, 57)
        Me.LblModel.Name = "LblModel"
        Me.LblModel.Size = New System.Drawing.Size(50, 19)
        Me.LblModel.TabIndex = 240
        Me.LblModel.Text = "None" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LblModel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblSerNo
        '
        Me.LblSerNo.AutoSize = True
        Me.LblSerNo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSerNo.Location = New System.Drawing.Point(780, 57)
        Me.LblSerNo.Name = "LblSerNo"
        Me.LblSerNo.Size = New System.Drawing.Size(50, 19)
        Me.LblSerNo.TabIndex = 241
        Me.LblSerNo.Text = "None" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LblSerNo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LblSerNo.Visible = False
        '
        'pnlExtra
        '
        Me.pnlExtra.BackColor = System.Drawing.SystemColors.Control
        Me.pnlExtra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlExtra.Controls.Add(Me.ProgressBar1)
        Me.pnlExtra.Controls.Add(Me.Label29)
        Me.pnlExtra.Controls.Add(Me.Label40)
        Me.pnlExtra.Controls.Add(Me.txtGrad2)
        Me.pnlExtra.Controls.Add(Me.Cant)
        Me.pnlExtra.Controls.Add(Me.txtCant2)
        Me.pnlExtra.Controls.Add(Me.LblJibText)
        Me.pnlExtra.Controls.Add(Me.txtJib)
        Me.pnlExtra.Controls.Add(Me.lblcalcount)
        Me.pnlExtra.Controls.Add(Me.txtCalcount)
        Me.pnlExtra.Controls.Add(Me.Label36)
        Me.pnlExtra.Controls.Add(Me.Label37)
        Me.pnlExtra.Controls.Add(Me.txtRad)
        Me.pnlExtra.Controls.Add(Me.txtHgt)
        Me.pnlExtra.Controls.Add(Me.Label34)
        Me.pnlExtra.Controls.Add(Me.txtStubStart)
        Me.pnlExtra.Controls.Add(Me.Label8)
        Me.pnlExtra.Controls.Add(Me.txtSlew)
        Me.pnlExtra.Controls.Add(Me.lblStub)
        Me.pnlExtra.Controls.Add(Me.lblDipp)
        Me.pnlExtra.Controls.Add(Me.lblFore)
        Me.pnlExtra.Controls.Add(Me.txtStub)
        Me.pnlExtra.Controls.Add(Me.txtDipp)
        Me.pnlExtra.Controls.Add(Me.txtFore)
        Me.pnlExtra.Controls.Add(Me.lbldippinhgt)
        Me.pnlExtra.Location = New System.Drawing.Point(983, 343)
        Me.pnlExtra.Name = "pnlExtra"
        Me.pnlExtra.Size = New System.Drawing.Size(372, 162)
        Me.pnlExtra.TabIndex = 245
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(4, 132)
        Me.ProgressBar1.Maximum = 20000
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(360, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 352
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(3, 3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(275, 16)
        Me.Label29.TabIndex = 322
        Me.Label29.Text = "Machine Angles at Min Available Capacity"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(320, 26)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(40, 15)
        Me.Label40.TabIndex = 299
        Me.Label40.Text = "Grad"
        '
        'txtGrad2
        '
        Me.txtGrad2.Location = New System.Drawing.Point(316, 41)
        Me.txtGrad2.Name = "txtGrad2"
        Me.txtGrad2.Size = New System.Drawing.Size(48, 22)
        Me.txtGrad2.TabIndex = 300
        Me.txtGrad2.Text = "--.--"
        Me.txtGrad2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Cant
        '
        Me.Cant.Location = New System.Drawing.Point(268, 26)
        Me.Cant.Name = "Cant"
        Me.Cant.Size = New System.Drawing.Size(40, 15)
        Me.Cant.TabIndex = 297
        Me.Cant.Text = "Cant"
        '
        'txtCant2
        '
        Me.txtCant2.Location = New System.Drawing.Point(264, 41)
        Me.txtCant2.Name = "txtCant2"
        Me.txtCant2.Size = New System.Drawing.Size(48, 22)
        Me.txtCant2.TabIndex = 298
        Me.txtCant2.Text = "--.--"
        Me.txtCant2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblJibText
        '
        Me.LblJibText.Location = New System.Drawing.Point(168, 25)
        Me.LblJibText.Name = "LblJibText"
        Me.LblJibText.Size = New System.Drawing.Size(40, 16)
        Me.LblJibText.TabIndex = 261
        Me.LblJibText.Text = "Jib"
        '
        'txtJib
        '
        Me.txtJib.Location = New System.Drawing.Point(160, 41)
        Me.txtJib.Name = "txtJib"
        Me.txtJib.Size = New System.Drawing.Size(48, 22)
        Me.txtJib.TabIndex = 262
        Me.txtJib.Text = "--.--"
        Me.txtJib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblcalcount
        '
        Me.lblcalcount.AutoSize = True
        Me.lblcalcount.Location = New System.Drawing.Point(3, 111)
        Me.lblcalcount.Name = "lblcalcount"
        Me.lblcalcount.Size = New System.Drawing.Size(215, 16)
        Me.lblcalcount.TabIndex = 259
        Me.lblcalcount.Text = "Calculations yet to be performed"
        '
        'txtCalcount
        '
        Me.txtCalcount.Location = New System.Drawing.Point(264, 81)
        Me.txtCalcount.Name = "txtCalcount"
        Me.txtCalcount.Size = New System.Drawing.Size(100, 22)
        Me.txtCalcount.TabIndex = 260
        Me.txtCalcount.Text = "0"
        Me.txtCalcount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCalcount.Visible = False
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(11, 66)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(40, 15)
        Me.Label36.TabIndex = 255
        Me.Label36.Text = "Rad"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(63, 66)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(40, 15)
        Me.Label37.TabIndex = 257
        Me.Label37.Text = "Hgt"
        '
        'txtRad
        '
        Me.txtRad.Location = New System.Drawing.Point(4, 81)
        Me.txtRad.Name = "txtRad"
        Me.txtRad.Size = New System.Drawing.Size(48, 22)
        Me.txtRad.TabIndex = 256
        Me.txtRad.Text = "--.--"
        Me.txtRad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHgt
        '
        Me.txtHgt.Location = New System.Drawing.Point(56, 81)
        Me.txtHgt.Name = "txtHgt"
        Me.txtHgt.Size = New System.Drawing.Size(48, 22)
        Me.txtHgt.TabIndex = 258
        Me.txtHgt.Text = "--.--"
        Me.txtHgt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(168, 84)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 16)
        Me.Label34.TabIndex = 250
        Me.Label34.Text = "stub start"
        Me.Label34.Visible = False
        '
        'txtStubStart
        '
        Me.txtStubStart.Location = New System.Drawing.Point(114, 81)
        Me.txtStubStart.Name = "txtStubStart"
        Me.txtStubStart.Size = New System.Drawing.Size(48, 22)
        Me.txtStubStart.TabIndex = 249
        Me.txtStubStart.Text = "0"
        Me.txtStubStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtStubStart.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(215, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 247
        Me.Label8.Text = "Slew"
        '
        'txtSlew
        '
        Me.txtSlew.Location = New System.Drawing.Point(212, 41)
        Me.txtSlew.Name = "txtSlew"
        Me.txtSlew.Size = New System.Drawing.Size(48, 22)
        Me.txtSlew.TabIndex = 248
        Me.txtSlew.Text = "--.--"
        Me.txtSlew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbldippinhgt
        '
        Me.lbldippinhgt.AutoSize = True
        Me.lbldippinhgt.Location = New System.Drawing.Point(3, 136)
        Me.lbldippinhgt.Name = "lbldippinhgt"
        Me.lbldippinhgt.Size = New System.Drawing.Size(282, 16)
        Me.lbldippinhgt.TabIndex = 351
        Me.lbldippinhgt.Text = "Dipper Ram Pin Height yet to be calculated"
        Me.lbldippinhgt.Visible = False
        '
        'btnViewMachine
        '
        Me.btnViewMachine.BackColor = System.Drawing.SystemColors.Control
        Me.btnViewMachine.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewMachine.Location = New System.Drawing.Point(983, 3)
        Me.btnViewMachine.Name = "btnViewMachine"
        Me.btnViewMachine.Size = New System.Drawing.Size(120, 58)
        Me.btnViewMachine.TabIndex = 303
        Me.btnViewMachine.Text = "View Machine"
        Me.btnViewMachine.UseVisualStyleBackColor = False
        '
        'txtMinLiftRadius
        '
        Me.txtMinLiftRadius.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinLiftRadius.Location = New System.Drawing.Point(138, 4)
        Me.txtMinLiftRadius.Name = "txtMinLiftRadius"
        Me.txtMinLiftRadius.Size = New System.Drawing.Size(68, 32)
        Me.txtMinLiftRadius.TabIndex = 302
        Me.txtMinLiftRadius.Text = "0.00"
        Me.txtMinLiftRadius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtMinLiftRadius, "Radius enter 0m in minimum to plan maximum only")
        '
        'lblMaxRadius
        '
        Me.lblMaxRadius.AutoSize = True
        Me.lblMaxRadius.Location = New System.Drawing.Point(93, 44)
        Me.lblMaxRadius.Name = "lblMaxRadius"
        Me.lblMaxRadius.Size = New System.Drawing.Size(35, 16)
        Me.lblMaxRadius.TabIndex = 301
        Me.lblMaxRadius.Text = "Max"
        '
        'PowerUpTimer
        '
        Me.PowerUpTimer.Interval = 10
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        '
        'chkRet
        '
        Me.chkRet.AutoSize = True
        Me.chkRet.BackColor = System.Drawing.SystemColors.Control
        Me.chkRet.Checked = True
        Me.chkRet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRet.Location = New System.Drawing.Point(104, 8)
        Me.chkRet.Name = "chkRet"
        Me.chkRet.Size = New System.Drawing.Size(51, 20)
        Me.chkRet.TabIndex = 154
        Me.chkRet.TabStop = True
        Me.chkRet.Text = "RET"
        Me.ToolTip1.SetToolTip(Me.chkRet, "Dipper / Telejib retracted")
        Me.chkRet.UseVisualStyleBackColor = False
        '
        'chkExt
        '
        Me.chkExt.AutoSize = True
        Me.chkExt.BackColor = System.Drawing.SystemColors.Control
        Me.chkExt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExt.Location = New System.Drawing.Point(166, 8)
        Me.chkExt.Name = "chkExt"
        Me.chkExt.Size = New System.Drawing.Size(51, 20)
        Me.chkExt.TabIndex = 155
        Me.chkExt.Text = "EXT"
        Me.ToolTip1.SetToolTip(Me.chkExt, "Dipper / Telejib extended")
        Me.chkExt.UseVisualStyleBackColor = False
        '
        'chkQH
        '
        Me.chkQH.AutoSize = True
        Me.chkQH.BackColor = System.Drawing.SystemColors.Control
        Me.chkQH.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQH.Location = New System.Drawing.Point(104, 29)
        Me.chkQH.Name = "chkQH"
        Me.chkQH.Size = New System.Drawing.Size(45, 20)
        Me.chkQH.TabIndex = 153
        Me.chkQH.Text = "QH"
        Me.ToolTip1.SetToolTip(Me.chkQH, "Quick hitch is calculated horizontal")
        Me.chkQH.UseVisualStyleBackColor = False
        '
        'chkBP
        '
        Me.chkBP.AutoSize = True
        Me.chkBP.BackColor = System.Drawing.SystemColors.Control
        Me.chkBP.Checked = True
        Me.chkBP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBP.ForeColor = System.Drawing.Color.Black
        Me.chkBP.Location = New System.Drawing.Point(104, 8)
        Me.chkBP.Name = "chkBP"
        Me.chkBP.Size = New System.Drawing.Size(44, 20)
        Me.chkBP.TabIndex = 152
        Me.chkBP.TabStop = True
        Me.chkBP.Text = "BP"
        Me.ToolTip1.SetToolTip(Me.chkBP, "Radius, height and capacity to the Bucket Pin(BP)")
        Me.chkBP.UseVisualStyleBackColor = False
        '
        'chkALP1
        '
        Me.chkALP1.AutoSize = True
        Me.chkALP1.BackColor = System.Drawing.SystemColors.Control
        Me.chkALP1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkALP1.Location = New System.Drawing.Point(166, 8)
        Me.chkALP1.Name = "chkALP1"
        Me.chkALP1.Size = New System.Drawing.Size(59, 20)
        Me.chkALP1.TabIndex = 151
        Me.chkALP1.Text = "ALP1"
        Me.ToolTip1.SetToolTip(Me.chkALP1, "Radius, height and capacity to Auxilliary Lift Point(ALP)")
        Me.chkALP1.UseVisualStyleBackColor = False
        '
        'chkALP2
        '
        Me.chkALP2.AutoSize = True
        Me.chkALP2.BackColor = System.Drawing.SystemColors.Control
        Me.chkALP2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkALP2.Location = New System.Drawing.Point(166, 29)
        Me.chkALP2.Name = "chkALP2"
        Me.chkALP2.Size = New System.Drawing.Size(59, 20)
        Me.chkALP2.TabIndex = 154
        Me.chkALP2.Text = "ALP2"
        Me.ToolTip1.SetToolTip(Me.chkALP2, "Radius, height and capacity to Auxilliary Lift Point(ALP)")
        Me.chkALP2.UseVisualStyleBackColor = False
        '
        'lblJib
        '
        Me.lblJib.AutoSize = True
        Me.lblJib.Location = New System.Drawing.Point(106, 10)
        Me.lblJib.Name = "lblJib"
        Me.lblJib.Size = New System.Drawing.Size(111, 16)
        Me.lblJib.TabIndex = 283
        Me.lblJib.Text = "JIB / Rhino Horn"
        Me.ToolTip1.SetToolTip(Me.lblJib, "Radius, height and capacity are to the selected lift point")
        Me.lblJib.Visible = False
        '
        'lblMaxLeftDistanceToCL
        '
        Me.lblMaxLeftDistanceToCL.BackColor = System.Drawing.Color.White
        Me.lblMaxLeftDistanceToCL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxLeftDistanceToCL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxLeftDistanceToCL.Location = New System.Drawing.Point(33, 27)
        Me.lblMaxLeftDistanceToCL.Name = "lblMaxLeftDistanceToCL"
        Me.lblMaxLeftDistanceToCL.Size = New System.Drawing.Size(48, 22)
        Me.lblMaxLeftDistanceToCL.TabIndex = 313
        Me.lblMaxLeftDistanceToCL.Text = "--.--"
        Me.lblMaxLeftDistanceToCL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblMaxLeftDistanceToCL, "Max distance from centre line left")
        '
        'lblMaxRightDistanceToCL
        '
        Me.lblMaxRightDistanceToCL.BackColor = System.Drawing.Color.White
        Me.lblMaxRightDistanceToCL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxRightDistanceToCL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxRightDistanceToCL.Location = New System.Drawing.Point(158, 27)
        Me.lblMaxRightDistanceToCL.Name = "lblMaxRightDistanceToCL"
        Me.lblMaxRightDistanceToCL.Size = New System.Drawing.Size(48, 22)
        Me.lblMaxRightDistanceToCL.TabIndex = 314
        Me.lblMaxRightDistanceToCL.Text = "--.--"
        Me.lblMaxRightDistanceToCL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblMaxRightDistanceToCL, "Max distance from centre line right")
        '
        'txtGrad
        '
        Me.txtGrad.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrad.Location = New System.Drawing.Point(16, 104)
        Me.txtGrad.Name = "txtGrad"
        Me.txtGrad.Size = New System.Drawing.Size(68, 32)
        Me.txtGrad.TabIndex = 143
        Me.txtGrad.Text = "25"
        Me.ToolTip1.SetToolTip(Me.txtGrad, "Gradient use 300 for level track")
        '
        'btnRailUse
        '
        Me.btnRailUse.AutoSize = True
        Me.btnRailUse.BackColor = System.Drawing.SystemColors.Control
        Me.btnRailUse.Checked = True
        Me.btnRailUse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRailUse.Location = New System.Drawing.Point(74, 2)
        Me.btnRailUse.Name = "btnRailUse"
        Me.btnRailUse.Size = New System.Drawing.Size(56, 20)
        Me.btnRailUse.TabIndex = 11
        Me.btnRailUse.TabStop = True
        Me.btnRailUse.Text = "RAIL"
        Me.ToolTip1.SetToolTip(Me.btnRailUse, "Plan in Rail Mode")
        Me.btnRailUse.UseVisualStyleBackColor = False
        '
        'btnRoadUse
        '
        Me.btnRoadUse.AutoSize = True
        Me.btnRoadUse.BackColor = System.Drawing.SystemColors.Control
        Me.btnRoadUse.Location = New System.Drawing.Point(3, 2)
        Me.btnRoadUse.Name = "btnRoadUse"
        Me.btnRoadUse.Size = New System.Drawing.Size(63, 20)
        Me.btnRoadUse.TabIndex = 13
        Me.btnRoadUse.Text = "ROAD"
        Me.ToolTip1.SetToolTip(Me.btnRoadUse, "Plan in Road Mode")
        Me.btnRoadUse.UseVisualStyleBackColor = False
        '
        'btnLULUse
        '
        Me.btnLULUse.AutoSize = True
        Me.btnLULUse.BackColor = System.Drawing.SystemColors.Control
        Me.btnLULUse.Location = New System.Drawing.Point(139, 2)
        Me.btnLULUse.Name = "btnLULUse"
        Me.btnLULUse.Size = New System.Drawing.Size(51, 20)
        Me.btnLULUse.TabIndex = 12
        Me.btnLULUse.Text = "LUL"
        Me.ToolTip1.SetToolTip(Me.btnLULUse, "Use London Underground Ratings")
        Me.btnLULUse.UseVisualStyleBackColor = False
        '
        'radJib
        '
        Me.radJib.AutoSize = True
        Me.radJib.BackColor = System.Drawing.SystemColors.Control
        Me.radJib.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radJib.Location = New System.Drawing.Point(246, 2)
        Me.radJib.Name = "radJib"
        Me.radJib.Size = New System.Drawing.Size(46, 20)
        Me.radJib.TabIndex = 284
        Me.radJib.Text = "JIB"
        Me.ToolTip1.SetToolTip(Me.radJib, "Plan using Jib / Rhino Horn")
        Me.radJib.UseVisualStyleBackColor = False
        '
        'AdvPassword
        '
        Me.AdvPassword.BackColor = System.Drawing.Color.LightCoral
        Me.AdvPassword.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdvPassword.ForeColor = System.Drawing.SystemColors.Window
        Me.AdvPassword.Location = New System.Drawing.Point(983, 49)
        Me.AdvPassword.Name = "AdvPassword"
        Me.AdvPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.AdvPassword.Size = New System.Drawing.Size(81, 26)
        Me.AdvPassword.TabIndex = 283
        Me.AdvPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.AdvPassword, "Enter passcode to view configuration options - NORVINIX USE ONLY")
        Me.AdvPassword.Visible = False
        '
        'chkWallRestrict
        '
        Me.chkWallRestrict.AutoSize = True
        Me.chkWallRestrict.BackColor = System.Drawing.SystemColors.Control
        Me.chkWallRestrict.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWallRestrict.Location = New System.Drawing.Point(3, 12)
        Me.chkWallRestrict.Name = "chkWallRestrict"
        Me.chkWallRestrict.Size = New System.Drawing.Size(193, 20)
        Me.chkWallRestrict.TabIndex = 286
        Me.chkWallRestrict.Text = "Wall Restriction required?"
        Me.ToolTip1.SetToolTip(Me.chkWallRestrict, "Click to enable the use of a Virtual Wall, measured from the centre of the machin" & _
                "e on both sides")
        Me.chkWallRestrict.UseVisualStyleBackColor = False
        '
        'chkHgtRestrict
        '
        Me.chkHgtRestrict.AutoSize = True
        Me.chkHgtRestrict.BackColor = System.Drawing.SystemColors.Control
        Me.chkHgtRestrict.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHgtRestrict.Location = New System.Drawing.Point(3, 158)
        Me.chkHgtRestrict.Name = "chkHgtRestrict"
        Me.chkHgtRestrict.Size = New System.Drawing.Size(205, 20)
        Me.chkHgtRestrict.TabIndex = 295
        Me.chkHgtRestrict.Text = "Height Restriction required?"
        Me.chkHgtRestrict.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkHgtRestrict, "Enter distance from ground / rail head, vertically for height restriction of Fron" & _
                "t End Equipment")
        Me.chkHgtRestrict.UseVisualStyleBackColor = False
        '
        'chkSetDistanceToCentre
        '
        Me.chkSetDistanceToCentre.AutoSize = True
        Me.chkSetDistanceToCentre.Location = New System.Drawing.Point(3, 4)
        Me.chkSetDistanceToCentre.Name = "chkSetDistanceToCentre"
        Me.chkSetDistanceToCentre.Size = New System.Drawing.Size(181, 20)
        Me.chkSetDistanceToCentre.TabIndex = 310
        Me.chkSetDistanceToCentre.Text = "Use Distance To Centre?"
        Me.ToolTip1.SetToolTip(Me.chkSetDistanceToCentre, "Click to enter the distance from centre of machine, left or right")
        Me.chkSetDistanceToCentre.UseVisualStyleBackColor = True
        '
        'chkDoBothEndsOfMachine
        '
        Me.chkDoBothEndsOfMachine.AutoSize = True
        Me.chkDoBothEndsOfMachine.Location = New System.Drawing.Point(3, 28)
        Me.chkDoBothEndsOfMachine.Name = "chkDoBothEndsOfMachine"
        Me.chkDoBothEndsOfMachine.Size = New System.Drawing.Size(224, 20)
        Me.chkDoBothEndsOfMachine.TabIndex = 319
        Me.chkDoBothEndsOfMachine.Text = "Plan At Both Ends Of Machine?"
        Me.ToolTip1.SetToolTip(Me.chkDoBothEndsOfMachine, "Click to plan the same lift at both ends of the machine")
        Me.chkDoBothEndsOfMachine.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(869, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(108, 36)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 333
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Click here to go to the NORVINIX Website")
        '
        'txtinfo
        '
        Me.txtinfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtinfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinfo.Location = New System.Drawing.Point(1, 21)
        Me.txtinfo.Multiline = True
        Me.txtinfo.Name = "txtinfo"
        Me.txtinfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtinfo.Size = New System.Drawing.Size(368, 246)
        Me.txtinfo.TabIndex = 335
        Me.ToolTip1.SetToolTip(Me.txtinfo, "Shows additional information from popup message boxes")
        '
        'btnFullCircle
        '
        Me.btnFullCircle.BackColor = System.Drawing.SystemColors.Control
        Me.btnFullCircle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFullCircle.Location = New System.Drawing.Point(118, 59)
        Me.btnFullCircle.Name = "btnFullCircle"
        Me.btnFullCircle.Size = New System.Drawing.Size(100, 31)
        Me.btnFullCircle.TabIndex = 289
        Me.btnFullCircle.Text = "Full Circle"
        Me.ToolTip1.SetToolTip(Me.btnFullCircle, "Click to plan 360, click again to plan 90° over fixed end")
        Me.btnFullCircle.UseVisualStyleBackColor = False
        '
        'btnToggleSlewRange
        '
        Me.btnToggleSlewRange.BackColor = System.Drawing.SystemColors.Control
        Me.btnToggleSlewRange.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToggleSlewRange.Location = New System.Drawing.Point(5, 59)
        Me.btnToggleSlewRange.Name = "btnToggleSlewRange"
        Me.btnToggleSlewRange.Size = New System.Drawing.Size(100, 31)
        Me.btnToggleSlewRange.TabIndex = 315
        Me.btnToggleSlewRange.Text = "Swap End"
        Me.ToolTip1.SetToolTip(Me.btnToggleSlewRange, "Click to plan over the oposite end of the machine as curently planned")
        Me.btnToggleSlewRange.UseVisualStyleBackColor = False
        '
        'chkwallright
        '
        Me.chkwallright.AutoSize = True
        Me.chkwallright.Location = New System.Drawing.Point(170, 22)
        Me.chkwallright.Name = "chkwallright"
        Me.chkwallright.Size = New System.Drawing.Size(159, 20)
        Me.chkwallright.TabIndex = 288
        Me.chkwallright.Text = "Right Wall required?"
        Me.ToolTip1.SetToolTip(Me.chkwallright, "Click to enable a virtual wall to the right")
        Me.chkwallright.UseVisualStyleBackColor = True
        Me.chkwallright.Visible = False
        '
        'chkwallleft
        '
        Me.chkwallleft.AutoSize = True
        Me.chkwallleft.Location = New System.Drawing.Point(170, 2)
        Me.chkwallleft.Name = "chkwallleft"
        Me.chkwallleft.Size = New System.Drawing.Size(150, 20)
        Me.chkwallleft.TabIndex = 287
        Me.chkwallleft.Text = "Left Wall required?"
        Me.ToolTip1.SetToolTip(Me.chkwallleft, "Click to enable a virtual wall to the left")
        Me.chkwallleft.UseVisualStyleBackColor = True
        Me.chkwallleft.Visible = False
        '
        'chkright
        '
        Me.chkright.AutoSize = True
        Me.chkright.Location = New System.Drawing.Point(137, 90)
        Me.chkright.Name = "chkright"
        Me.chkright.Size = New System.Drawing.Size(60, 20)
        Me.chkright.TabIndex = 344
        Me.chkright.Text = "Right"
        Me.ToolTip1.SetToolTip(Me.chkright, "Tick this box to plan from Centre Line to the Right")
        Me.chkright.UseVisualStyleBackColor = True
        Me.chkright.Visible = False
        '
        'chkleft
        '
        Me.chkleft.AutoSize = True
        Me.chkleft.Location = New System.Drawing.Point(10, 90)
        Me.chkleft.Name = "chkleft"
        Me.chkleft.Size = New System.Drawing.Size(51, 20)
        Me.chkleft.TabIndex = 343
        Me.chkleft.Text = "Left"
        Me.ToolTip1.SetToolTip(Me.chkleft, "Tick this box to plan from Centre Line to the Left")
        Me.chkleft.UseVisualStyleBackColor = True
        Me.chkleft.Visible = False
        '
        'btncop008
        '
        Me.btncop008.BackColor = System.Drawing.SystemColors.Control
        Me.btncop008.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncop008.Location = New System.Drawing.Point(65, 42)
        Me.btncop008.Name = "btncop008"
        Me.btncop008.Size = New System.Drawing.Size(103, 58)
        Me.btncop008.TabIndex = 351
        Me.btncop008.Text = "COP0008 Calculator"
        Me.ToolTip1.SetToolTip(Me.btncop008, "Click to open the COP0008 Tandem Lift Calculator")
        Me.btncop008.UseVisualStyleBackColor = False
        '
        'btnSwapEnd
        '
        Me.btnSwapEnd.BackColor = System.Drawing.SystemColors.Control
        Me.btnSwapEnd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSwapEnd.Location = New System.Drawing.Point(5, 59)
        Me.btnSwapEnd.Name = "btnSwapEnd"
        Me.btnSwapEnd.Size = New System.Drawing.Size(100, 31)
        Me.btnSwapEnd.TabIndex = 316
        Me.btnSwapEnd.Text = "Swap End"
        Me.ToolTip1.SetToolTip(Me.btnSwapEnd, "Click to plan over the oposite end of the machine as curently planned")
        Me.btnSwapEnd.UseVisualStyleBackColor = False
        '
        'txtwallcl
        '
        Me.txtwallcl.BackColor = System.Drawing.Color.White
        Me.txtwallcl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtwallcl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwallcl.Location = New System.Drawing.Point(96, 27)
        Me.txtwallcl.Name = "txtwallcl"
        Me.txtwallcl.Size = New System.Drawing.Size(48, 22)
        Me.txtwallcl.TabIndex = 354
        Me.txtwallcl.Text = "--.--"
        Me.txtwallcl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.txtwallcl, "Max distance from centre line left or right")
        '
        'BtnGetMaxHeight
        '
        Me.BtnGetMaxHeight.BackColor = System.Drawing.SystemColors.Control
        Me.BtnGetMaxHeight.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGetMaxHeight.Location = New System.Drawing.Point(1227, 3)
        Me.BtnGetMaxHeight.Name = "BtnGetMaxHeight"
        Me.BtnGetMaxHeight.Size = New System.Drawing.Size(120, 58)
        Me.BtnGetMaxHeight.TabIndex = 358
        Me.BtnGetMaxHeight.Text = "Find Max Lift Height"
        Me.ToolTip1.SetToolTip(Me.BtnGetMaxHeight, "Enter a Max Lift Radius then press this button to get the Max Lift Height achieve" & _
                "able")
        Me.BtnGetMaxHeight.UseVisualStyleBackColor = False
        '
        'radStandardDipper
        '
        Me.radStandardDipper.AutoSize = True
        Me.radStandardDipper.BackColor = System.Drawing.SystemColors.Control
        Me.radStandardDipper.Checked = True
        Me.radStandardDipper.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radStandardDipper.Location = New System.Drawing.Point(3, 2)
        Me.radStandardDipper.Name = "radStandardDipper"
        Me.radStandardDipper.Size = New System.Drawing.Size(82, 20)
        Me.radStandardDipper.TabIndex = 254
        Me.radStandardDipper.TabStop = True
        Me.radStandardDipper.Text = "NORMAL"
        Me.radStandardDipper.UseVisualStyleBackColor = False
        '
        'radAltDip
        '
        Me.radAltDip.AutoSize = True
        Me.radAltDip.BackColor = System.Drawing.SystemColors.Control
        Me.radAltDip.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAltDip.Location = New System.Drawing.Point(139, 2)
        Me.radAltDip.Name = "radAltDip"
        Me.radAltDip.Size = New System.Drawing.Size(50, 20)
        Me.radAltDip.TabIndex = 253
        Me.radAltDip.Text = "ALT"
        Me.radAltDip.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 10)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(80, 16)
        Me.Label39.TabIndex = 150
        Me.Label39.Text = "LIFT POINT"
        '
        'lblExt
        '
        Me.lblExt.AutoSize = True
        Me.lblExt.Location = New System.Drawing.Point(8, 10)
        Me.lblExt.Name = "lblExt"
        Me.lblExt.Size = New System.Drawing.Size(82, 16)
        Me.lblExt.TabIndex = 156
        Me.lblExt.Text = "EXTENSION"
        '
        'lblLiftOk
        '
        Me.lblLiftOk.BackColor = System.Drawing.Color.Red
        Me.lblLiftOk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLiftOk.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiftOk.Location = New System.Drawing.Point(102, 5)
        Me.lblLiftOk.Name = "lblLiftOk"
        Me.lblLiftOk.Size = New System.Drawing.Size(75, 32)
        Me.lblLiftOk.TabIndex = 246
        Me.lblLiftOk.Text = "−−%"
        Me.lblLiftOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Control
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.chkQH)
        Me.Panel8.Controls.Add(Me.chkALP2)
        Me.Panel8.Controls.Add(Me.btn4BoomOpt)
        Me.Panel8.Controls.Add(Me.chkBP)
        Me.Panel8.Controls.Add(Me.chkALP1)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.lbl4BoomOpt)
        Me.Panel8.Controls.Add(Me.lblJib)
        Me.Panel8.Location = New System.Drawing.Point(355, 188)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(235, 61)
        Me.Panel8.TabIndex = 248
        '
        'btn4BoomOpt
        '
        Me.btn4BoomOpt.BackColor = System.Drawing.SystemColors.Control
        Me.btn4BoomOpt.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn4BoomOpt.Location = New System.Drawing.Point(4, 27)
        Me.btn4BoomOpt.Name = "btn4BoomOpt"
        Me.btn4BoomOpt.Size = New System.Drawing.Size(128, 25)
        Me.btn4BoomOpt.TabIndex = 290
        Me.btn4BoomOpt.Text = "Calc Method:"
        Me.btn4BoomOpt.UseVisualStyleBackColor = False
        Me.btn4BoomOpt.Visible = False
        '
        'lbl4BoomOpt
        '
        Me.lbl4BoomOpt.AutoSize = True
        Me.lbl4BoomOpt.Location = New System.Drawing.Point(138, 31)
        Me.lbl4BoomOpt.Name = "lbl4BoomOpt"
        Me.lbl4BoomOpt.Size = New System.Drawing.Size(64, 16)
        Me.lbl4BoomOpt.TabIndex = 291
        Me.lbl4BoomOpt.Text = "Jib Horiz"
        Me.lbl4BoomOpt.Visible = False
        '
        'chkLoRail
        '
        Me.chkLoRail.AutoSize = True
        Me.chkLoRail.BackColor = System.Drawing.SystemColors.Control
        Me.chkLoRail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoRail.Location = New System.Drawing.Point(246, 4)
        Me.chkLoRail.Name = "chkLoRail"
        Me.chkLoRail.Size = New System.Drawing.Size(71, 19)
        Me.chkLoRail.TabIndex = 249
        Me.chkLoRail.Text = "LO RAIL"
        Me.chkLoRail.UseVisualStyleBackColor = False
        '
        'pnlExt
        '
        Me.pnlExt.BackColor = System.Drawing.SystemColors.Control
        Me.pnlExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlExt.Controls.Add(Me.pnlTeleDippOut)
        Me.pnlExt.Controls.Add(Me.lblExt)
        Me.pnlExt.Controls.Add(Me.chkRet)
        Me.pnlExt.Controls.Add(Me.chkExt)
        Me.pnlExt.Location = New System.Drawing.Point(355, 248)
        Me.pnlExt.Name = "pnlExt"
        Me.pnlExt.Size = New System.Drawing.Size(235, 61)
        Me.pnlExt.TabIndex = 250
        '
        'pnlTeleDippOut
        '
        Me.pnlTeleDippOut.Controls.Add(Me.Label53)
        Me.pnlTeleDippOut.Controls.Add(Me.txtExtension)
        Me.pnlTeleDippOut.Controls.Add(Me.lblExtBy)
        Me.pnlTeleDippOut.Location = New System.Drawing.Point(7, 31)
        Me.pnlTeleDippOut.Name = "pnlTeleDippOut"
        Me.pnlTeleDippOut.Size = New System.Drawing.Size(200, 24)
        Me.pnlTeleDippOut.TabIndex = 264
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(156, 4)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 16)
        Me.Label53.TabIndex = 261
        Me.Label53.Text = "mm"
        '
        'txtExtension
        '
        Me.txtExtension.Location = New System.Drawing.Point(112, 1)
        Me.txtExtension.Name = "txtExtension"
        Me.txtExtension.Size = New System.Drawing.Size(40, 22)
        Me.txtExtension.TabIndex = 260
        Me.txtExtension.Text = "1000"
        Me.txtExtension.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblExtBy
        '
        Me.lblExtBy.AutoSize = True
        Me.lblExtBy.Location = New System.Drawing.Point(24, 4)
        Me.lblExtBy.Name = "lblExtBy"
        Me.lblExtBy.Size = New System.Drawing.Size(87, 16)
        Me.lblExtBy.TabIndex = 262
        Me.lblExtBy.Text = "extended by"
        '
        'chkCwtOut
        '
        Me.chkCwtOut.AutoSize = True
        Me.chkCwtOut.BackColor = System.Drawing.SystemColors.Control
        Me.chkCwtOut.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCwtOut.Location = New System.Drawing.Point(177, 24)
        Me.chkCwtOut.Name = "chkCwtOut"
        Me.chkCwtOut.Size = New System.Drawing.Size(168, 19)
        Me.chkCwtOut.TabIndex = 251
        Me.chkCwtOut.Text = "Counterweight Retracted"
        Me.chkCwtOut.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.SystemColors.Control
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.btnRailUse)
        Me.Panel14.Controls.Add(Me.btnRoadUse)
        Me.Panel14.Controls.Add(Me.chkLoRail)
        Me.Panel14.Controls.Add(Me.btnLULUse)
        Me.Panel14.Location = New System.Drawing.Point(4, 24)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(345, 26)
        Me.Panel14.TabIndex = 273
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.SystemColors.Control
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.radJib)
        Me.Panel10.Controls.Add(Me.radStandardDipper)
        Me.Panel10.Controls.Add(Me.radAltDip)
        Me.Panel10.Location = New System.Drawing.Point(4, 49)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(345, 26)
        Me.Panel10.TabIndex = 281
        '
        'LblNotOk
        '
        Me.LblNotOk.BackColor = System.Drawing.Color.Orange
        Me.LblNotOk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNotOk.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNotOk.Location = New System.Drawing.Point(5, 43)
        Me.LblNotOk.Name = "LblNotOk"
        Me.LblNotOk.Size = New System.Drawing.Size(172, 28)
        Me.LblNotOk.TabIndex = 287
        Me.LblNotOk.Text = "Out of Reach"
        Me.LblNotOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblNotOk.Visible = False
        '
        'lblRailGauge
        '
        Me.lblRailGauge.BackColor = System.Drawing.Color.White
        Me.lblRailGauge.Location = New System.Drawing.Point(650, 465)
        Me.lblRailGauge.Name = "lblRailGauge"
        Me.lblRailGauge.Size = New System.Drawing.Size(76, 19)
        Me.lblRailGauge.TabIndex = 290
        '
        'picRailGauge
        '
        Me.picRailGauge.Image = CType(resources.GetObject("picRailGauge.Image"), System.Drawing.Image)
        Me.picRailGauge.Location = New System.Drawing.Point(627, 463)
        Me.picRailGauge.Name = "picRailGauge"
        Me.picRailGauge.Size = New System.Drawing.Size(120, 20)
        Me.picRailGauge.TabIndex = 292
        Me.picRailGauge.TabStop = False
        '
        'txtStubStartM
        '
        Me.txtStubStartM.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStubStartM.Location = New System.Drawing.Point(138, 152)
        Me.txtStubStartM.Name = "txtStubStartM"
        Me.txtStubStartM.Size = New System.Drawing.Size(68, 32)
        Me.txtStubStartM.TabIndex = 294
        Me.txtStubStartM.Text = "0.00"
        Me.txtStubStartM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtStubStartM.Visible = False
        '
        'lblStubStartM
        '
        Me.lblStubStartM.AutoSize = True
        Me.lblStubStartM.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStubStartM.Location = New System.Drawing.Point(206, 156)
        Me.lblStubStartM.Name = "lblStubStartM"
        Me.lblStubStartM.Size = New System.Drawing.Size(26, 24)
        Me.lblStubStartM.TabIndex = 293
        Me.lblStubStartM.Text = "m"
        Me.lblStubStartM.Visible = False
        '
        'picAxleRearUnLocked
        '
        Me.picAxleRearUnLocked.Image = CType(resources.GetObject("picAxleRearUnLocked.Image"), System.Drawing.Image)
        Me.picAxleRearUnLocked.Location = New System.Drawing.Point(610, 391)
        Me.picAxleRearUnLocked.Name = "picAxleRearUnLocked"
        Me.picAxleRearUnLocked.Size = New System.Drawing.Size(30, 43)
        Me.picAxleRearUnLocked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAxleRearUnLocked.TabIndex = 297
        Me.picAxleRearUnLocked.TabStop = False
        '
        'picAxleRearLocked
        '
        Me.picAxleRearLocked.Image = CType(resources.GetObject("picAxleRearLocked.Image"), System.Drawing.Image)
        Me.picAxleRearLocked.Location = New System.Drawing.Point(610, 391)
        Me.picAxleRearLocked.Name = "picAxleRearLocked"
        Me.picAxleRearLocked.Size = New System.Drawing.Size(30, 43)
        Me.picAxleRearLocked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAxleRearLocked.TabIndex = 298
        Me.picAxleRearLocked.TabStop = False
        '
        'picStabiliserYellow
        '
        Me.picStabiliserYellow.BackColor = System.Drawing.Color.White
        Me.picStabiliserYellow.Image = CType(resources.GetObject("picStabiliserYellow.Image"), System.Drawing.Image)
        Me.picStabiliserYellow.Location = New System.Drawing.Point(903, 89)
        Me.picStabiliserYellow.Name = "picStabiliserYellow"
        Me.picStabiliserYellow.Size = New System.Drawing.Size(57, 56)
        Me.picStabiliserYellow.TabIndex = 299
        Me.picStabiliserYellow.TabStop = False
        Me.picStabiliserYellow.Visible = False
        '
        'lblRadius
        '
        Me.lblRadius.AutoSize = True
        Me.lblRadius.Location = New System.Drawing.Point(10, 25)
        Me.lblRadius.Name = "lblRadius"
        Me.lblRadius.Size = New System.Drawing.Size(75, 16)
        Me.lblRadius.TabIndex = 300
        Me.lblRadius.Text = "Lift Radius"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(207, 30)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(22, 24)
        Me.Label25.TabIndex = 308
        Me.Label25.Text = "m"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(82, 30)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 24)
        Me.Label28.TabIndex = 309
        Me.Label28.Text = "m"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(4, 4)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(225, 16)
        Me.Label41.TabIndex = 310
        Me.Label41.Text = "Max Distance to Centre Line"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 30)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(24, 16)
        Me.Label43.TabIndex = 311
        Me.Label43.Text = "(L)"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(127, 30)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(25, 16)
        Me.Label44.TabIndex = 312
        Me.Label44.Text = "(R)"
        '
        'PnlMaxValues
        '
        Me.PnlMaxValues.BackColor = System.Drawing.SystemColors.Control
        Me.PnlMaxValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlMaxValues.Controls.Add(Me.txtMaxGivenHeight)
        Me.PnlMaxValues.Controls.Add(Me.txtMaxRadiusGivenHeight)
        Me.PnlMaxValues.Controls.Add(Me.Label46)
        Me.PnlMaxValues.Controls.Add(Me.txtMaxGivenRadius)
        Me.PnlMaxValues.Controls.Add(Me.Label45)
        Me.PnlMaxValues.Controls.Add(Me.txtMaxHeightGivenRadius)
        Me.PnlMaxValues.Controls.Add(Me.Label32)
        Me.PnlMaxValues.Controls.Add(Me.Label26)
        Me.PnlMaxValues.Location = New System.Drawing.Point(983, 511)
        Me.PnlMaxValues.Name = "PnlMaxValues"
        Me.PnlMaxValues.Size = New System.Drawing.Size(372, 54)
        Me.PnlMaxValues.TabIndex = 316
        '
        'txtMaxGivenHeight
        '
        Me.txtMaxGivenHeight.Location = New System.Drawing.Point(316, 27)
        Me.txtMaxGivenHeight.Name = "txtMaxGivenHeight"
        Me.txtMaxGivenHeight.Size = New System.Drawing.Size(48, 22)
        Me.txtMaxGivenHeight.TabIndex = 308
        Me.txtMaxGivenHeight.Text = "--.--"
        Me.txtMaxGivenHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMaxRadiusGivenHeight
        '
        Me.txtMaxRadiusGivenHeight.Location = New System.Drawing.Point(197, 27)
        Me.txtMaxRadiusGivenHeight.Name = "txtMaxRadiusGivenHeight"
        Me.txtMaxRadiusGivenHeight.Size = New System.Drawing.Size(48, 22)
        Me.txtMaxRadiusGivenHeight.TabIndex = 307
        Me.txtMaxRadiusGivenHeight.Text = "--.--"
        Me.txtMaxRadiusGivenHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(246, 30)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 16)
        Me.Label46.TabIndex = 306
        Me.Label46.Text = "at Height"
        '
        'txtMaxGivenRadius
        '
        Me.txtMaxGivenRadius.Location = New System.Drawing.Point(316, 3)
        Me.txtMaxGivenRadius.Name = "txtMaxGivenRadius"
        Me.txtMaxGivenRadius.Size = New System.Drawing.Size(48, 22)
        Me.txtMaxGivenRadius.TabIndex = 305
        Me.txtMaxGivenRadius.Text = "--.--"
        Me.txtMaxGivenRadius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(246, 6)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(67, 16)
        Me.Label45.TabIndex = 304
        Me.Label45.Text = "at Radius"
        '
        'txtMaxHeightGivenRadius
        '
        Me.txtMaxHeightGivenRadius.Location = New System.Drawing.Point(197, 3)
        Me.txtMaxHeightGivenRadius.Name = "txtMaxHeightGivenRadius"
        Me.txtMaxHeightGivenRadius.Size = New System.Drawing.Size(48, 22)
        Me.txtMaxHeightGivenRadius.TabIndex = 303
        Me.txtMaxHeightGivenRadius.Text = "--.--"
        Me.txtMaxHeightGivenRadius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(1, 30)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(196, 16)
        Me.Label32.TabIndex = 302
        Me.Label32.Text = "Max Lift Radius achievable of"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(1, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(194, 16)
        Me.Label26.TabIndex = 301
        Me.Label26.Text = "Max Lift Height achievable of"
        '
        'pnlLeftAndRightPerpDistance
        '
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.Label71)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.btnSwapEnd)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.chkright)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.chkleft)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.Label61)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.Label60)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.Label59)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.Label27)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.txtSetLeftDistanceToCentre)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.Label47)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.txtSetRightDistanceToCentre)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.Label50)
        Me.pnlLeftAndRightPerpDistance.Controls.Add(Me.Label64)
        Me.pnlLeftAndRightPerpDistance.Location = New System.Drawing.Point(1, 49)
        Me.pnlLeftAndRightPerpDistance.Name = "pnlLeftAndRightPerpDistance"
        Me.pnlLeftAndRightPerpDistance.Size = New System.Drawing.Size(231, 151)
        Me.pnlLeftAndRightPerpDistance.TabIndex = 318
        Me.pnlLeftAndRightPerpDistance.Visible = False
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(4, 40)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(225, 16)
        Me.Label71.TabIndex = 345
        Me.Label71.Text = "Lifting Over Fixed Axle"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(207, 118)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(26, 24)
        Me.Label61.TabIndex = 336
        Me.Label61.Text = "m"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(80, 118)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(26, 24)
        Me.Label60.TabIndex = 335
        Me.Label60.Text = "m"
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(4, 19)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(225, 20)
        Me.Label59.TabIndex = 334
        Me.Label59.Text = "Shown as Blue line(s) on diagram"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(225, 20)
        Me.Label27.TabIndex = 320
        Me.Label27.Text = "SET DISTANCE TO CENTRE"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSetLeftDistanceToCentre
        '
        Me.txtSetLeftDistanceToCentre.Enabled = False
        Me.txtSetLeftDistanceToCentre.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetLeftDistanceToCentre.Location = New System.Drawing.Point(10, 112)
        Me.txtSetLeftDistanceToCentre.Name = "txtSetLeftDistanceToCentre"
        Me.txtSetLeftDistanceToCentre.Size = New System.Drawing.Size(68, 32)
        Me.txtSetLeftDistanceToCentre.TabIndex = 308
        Me.txtSetLeftDistanceToCentre.Text = "--.--"
        Me.txtSetLeftDistanceToCentre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(130, 91)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(84, 16)
        Me.Label47.TabIndex = 307
        Me.Label47.Text = "Right"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSetRightDistanceToCentre
        '
        Me.txtSetRightDistanceToCentre.Enabled = False
        Me.txtSetRightDistanceToCentre.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetRightDistanceToCentre.Location = New System.Drawing.Point(137, 112)
        Me.txtSetRightDistanceToCentre.Name = "txtSetRightDistanceToCentre"
        Me.txtSetRightDistanceToCentre.Size = New System.Drawing.Size(68, 32)
        Me.txtSetRightDistanceToCentre.TabIndex = 303
        Me.txtSetRightDistanceToCentre.Text = "--.--"
        Me.txtSetRightDistanceToCentre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(5, 91)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(78, 16)
        Me.Label50.TabIndex = 304
        Me.Label50.Text = "Left"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(3, 118)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(225, 20)
        Me.Label64.TabIndex = 337
        Me.Label64.Text = "Select either Left or Right Walls"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label64.Visible = False
        '
        'pnlslewrange
        '
        Me.pnlslewrange.Controls.Add(Me.Label72)
        Me.pnlslewrange.Controls.Add(Me.Label1)
        Me.pnlslewrange.Controls.Add(Me.txtSlewMax)
        Me.pnlslewrange.Controls.Add(Me.txtSlewMin)
        Me.pnlslewrange.Controls.Add(Me.Label17)
        Me.pnlslewrange.Controls.Add(Me.Label16)
        Me.pnlslewrange.Controls.Add(Me.btnToggleSlewRange)
        Me.pnlslewrange.Controls.Add(Me.Label30)
        Me.pnlslewrange.Controls.Add(Me.Label31)
        Me.pnlslewrange.Controls.Add(Me.btnFullCircle)
        Me.pnlslewrange.Location = New System.Drawing.Point(1, 49)
        Me.pnlslewrange.Name = "pnlslewrange"
        Me.pnlslewrange.Size = New System.Drawing.Size(231, 151)
        Me.pnlslewrange.TabIndex = 320
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(4, 40)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(225, 16)
        Me.Label72.TabIndex = 346
        Me.Label72.Text = "Lifting Over Fixed Axle"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlmax
        '
        Me.pnlmax.BackColor = System.Drawing.SystemColors.Control
        Me.pnlmax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlmax.Controls.Add(Me.Label41)
        Me.pnlmax.Controls.Add(Me.Label25)
        Me.pnlmax.Controls.Add(Me.Label28)
        Me.pnlmax.Controls.Add(Me.Label43)
        Me.pnlmax.Controls.Add(Me.lblMaxRightDistanceToCL)
        Me.pnlmax.Controls.Add(Me.Label44)
        Me.pnlmax.Controls.Add(Me.lblMaxLeftDistanceToCL)
        Me.pnlmax.Location = New System.Drawing.Point(983, 571)
        Me.pnlmax.Name = "pnlmax"
        Me.pnlmax.Size = New System.Drawing.Size(239, 56)
        Me.pnlmax.TabIndex = 321
        '
        'pnlRoad
        '
        Me.pnlRoad.BackColor = System.Drawing.SystemColors.Control
        Me.pnlRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRoad.Controls.Add(Me.picRoads)
        Me.pnlRoad.Controls.Add(Me.Label33)
        Me.pnlRoad.Controls.Add(Me.Label21)
        Me.pnlRoad.Location = New System.Drawing.Point(4, 127)
        Me.pnlRoad.Name = "pnlRoad"
        Me.pnlRoad.Size = New System.Drawing.Size(345, 265)
        Me.pnlRoad.TabIndex = 225
        '
        'picRoads
        '
        Me.picRoads.BackColor = System.Drawing.SystemColors.ControlDark
        Me.picRoads.Image = CType(resources.GetObject("picRoads.Image"), System.Drawing.Image)
        Me.picRoads.Location = New System.Drawing.Point(32, 84)
        Me.picRoads.Name = "picRoads"
        Me.picRoads.Size = New System.Drawing.Size(232, 98)
        Me.picRoads.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRoads.TabIndex = 224
        Me.picRoads.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(124, 244)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(49, 16)
        Me.Label33.TabIndex = 149
        Me.Label33.Text = "LEVEL"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(14, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 19)
        Me.Label21.TabIndex = 147
        Me.Label21.Text = "ROAD"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlGrad
        '
        Me.pnlGrad.BackColor = System.Drawing.SystemColors.Control
        Me.pnlGrad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGrad.Controls.Add(Me.Label56)
        Me.pnlGrad.Controls.Add(Me.Label55)
        Me.pnlGrad.Controls.Add(Me.Label54)
        Me.pnlGrad.Controls.Add(Me.Label52)
        Me.pnlGrad.Controls.Add(Me.pnlGradType)
        Me.pnlGrad.Controls.Add(Me.txtGrad)
        Me.pnlGrad.Controls.Add(Me.btnGradDn)
        Me.pnlGrad.Controls.Add(Me.Label23)
        Me.pnlGrad.Controls.Add(Me.btnGradUD)
        Me.pnlGrad.Controls.Add(Me.btnGradUp)
        Me.pnlGrad.Controls.Add(Me.PictureBox2)
        Me.pnlGrad.Location = New System.Drawing.Point(4, 391)
        Me.pnlGrad.Name = "pnlGrad"
        Me.pnlGrad.Size = New System.Drawing.Size(345, 265)
        Me.pnlGrad.TabIndex = 0
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(247, 79)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(32, 16)
        Me.Label56.TabIndex = 336
        Me.Label56.Text = "End"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(246, 186)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(32, 16)
        Me.Label55.TabIndex = 335
        Me.Label55.Text = "End"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(220, 168)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(84, 16)
        Me.Label54.TabIndex = 334
        Me.Label54.Text = "Pivot / Float"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(220, 62)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(84, 16)
        Me.Label52.TabIndex = 333
        Me.Label52.Text = "Pivot / Float"
        '
        'pnlGradType
        '
        Me.pnlGradType.BackColor = System.Drawing.SystemColors.Control
        Me.pnlGradType.Controls.Add(Me.btnBrit)
        Me.pnlGradType.Controls.Add(Me.btnPerCent)
        Me.pnlGradType.Location = New System.Drawing.Point(5, 136)
        Me.pnlGradType.Name = "pnlGradType"
        Me.pnlGradType.Size = New System.Drawing.Size(106, 28)
        Me.pnlGradType.TabIndex = 224
        '
        'btnBrit
        '
        Me.btnBrit.AutoSize = True
        Me.btnBrit.BackColor = System.Drawing.SystemColors.Control
        Me.btnBrit.Checked = True
        Me.btnBrit.Location = New System.Drawing.Point(3, 4)
        Me.btnBrit.Name = "btnBrit"
        Me.btnBrit.Size = New System.Drawing.Size(61, 20)
        Me.btnBrit.TabIndex = 16
        Me.btnBrit.TabStop = True
        Me.btnBrit.Text = "1:xxx"
        Me.btnBrit.UseVisualStyleBackColor = False
        '
        'btnPerCent
        '
        Me.btnPerCent.AutoSize = True
        Me.btnPerCent.BackColor = System.Drawing.SystemColors.Control
        Me.btnPerCent.Location = New System.Drawing.Point(67, 4)
        Me.btnPerCent.Name = "btnPerCent"
        Me.btnPerCent.Size = New System.Drawing.Size(36, 20)
        Me.btnPerCent.TabIndex = 15
        Me.btnPerCent.Text = "%"
        Me.btnPerCent.UseVisualStyleBackColor = False
        '
        'btnGradDn
        '
        Me.btnGradDn.AutoSize = True
        Me.btnGradDn.BackColor = System.Drawing.SystemColors.Control
        Me.btnGradDn.Checked = True
        Me.btnGradDn.Location = New System.Drawing.Point(8, 48)
        Me.btnGradDn.Name = "btnGradDn"
        Me.btnGradDn.Size = New System.Drawing.Size(75, 20)
        Me.btnGradDn.TabIndex = 14
        Me.btnGradDn.TabStop = True
        Me.btnGradDn.Text = "  DOWN"
        Me.btnGradDn.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(10, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(93, 19)
        Me.Label23.TabIndex = 148
        Me.Label23.Text = "GRADIENT"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnGradUD
        '
        Me.btnGradUD.AutoSize = True
        Me.btnGradUD.BackColor = System.Drawing.SystemColors.Control
        Me.btnGradUD.Location = New System.Drawing.Point(8, 239)
        Me.btnGradUD.Name = "btnGradUD"
        Me.btnGradUD.Size = New System.Drawing.Size(194, 20)
        Me.btnGradUD.TabIndex = 149
        Me.btnGradUD.Text = "  UNSPECIFIED DIRECTION"
        Me.btnGradUD.UseVisualStyleBackColor = False
        '
        'btnGradUp
        '
        Me.btnGradUp.AutoSize = True
        Me.btnGradUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnGradUp.Location = New System.Drawing.Point(8, 188)
        Me.btnGradUp.Name = "btnGradUp"
        Me.btnGradUp.Size = New System.Drawing.Size(52, 20)
        Me.btnGradUp.TabIndex = 13
        Me.btnGradUp.Text = "  UP"
        Me.btnGradUp.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(103, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(222, 225)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 175
        Me.PictureBox2.TabStop = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(206, 112)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(26, 24)
        Me.Label48.TabIndex = 323
        Me.Label48.Text = "m"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(206, 81)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(26, 24)
        Me.Label49.TabIndex = 324
        Me.Label49.Text = "m"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(206, 38)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(26, 24)
        Me.Label51.TabIndex = 325
        Me.Label51.Text = "m"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtStubStartM)
        Me.Panel1.Controls.Add(Me.chkHgtRestrict)
        Me.Panel1.Controls.Add(Me.lblStubStartM)
        Me.Panel1.Controls.Add(Me.Label62)
        Me.Panel1.Controls.Add(Me.lblMaxRadius)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtMinLiftRadius)
        Me.Panel1.Controls.Add(Me.lblRadius)
        Me.Panel1.Controls.Add(Me.Label51)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.txtHeightMax)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.txtHeightMin)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtMaxLiftRadius)
        Me.Panel1.Controls.Add(Me.ShapeContainer2)
        Me.Panel1.Location = New System.Drawing.Point(355, 315)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(235, 190)
        Me.Panel1.TabIndex = 326
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(206, 7)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(26, 24)
        Me.Label62.TabIndex = 327
        Me.Label62.Text = "m"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(233, 188)
        Me.ShapeContainer2.TabIndex = 326
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 7
        Me.LineShape2.X2 = 224
        Me.LineShape2.Y1 = 146
        Me.LineShape2.Y2 = 146
        '
        'LineShape1
        '
        Me.LineShape1.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 7
        Me.LineShape1.X2 = 224
        Me.LineShape1.Y1 = 72
        Me.LineShape1.Y2 = 72
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chkSetDistanceToCentre)
        Me.Panel2.Controls.Add(Me.chkDoBothEndsOfMachine)
        Me.Panel2.Controls.Add(Me.pnlslewrange)
        Me.Panel2.Controls.Add(Me.pnlLeftAndRightPerpDistance)
        Me.Panel2.Location = New System.Drawing.Point(355, 504)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(235, 204)
        Me.Panel2.TabIndex = 327
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.chkStabiliser)
        Me.Panel3.Controls.Add(Me.chkAxleLockFront)
        Me.Panel3.Controls.Add(Me.chkCwtOut)
        Me.Panel3.Controls.Add(Me.chkAxleLockRear)
        Me.Panel3.Location = New System.Drawing.Point(4, 74)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(345, 47)
        Me.Panel3.TabIndex = 328
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.chkwallright)
        Me.Panel6.Controls.Add(Me.chkwallleft)
        Me.Panel6.Controls.Add(Me.chkWallRestrict)
        Me.Panel6.Location = New System.Drawing.Point(4, 662)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(345, 46)
        Me.Panel6.TabIndex = 330
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.txtPickLoad)
        Me.Panel7.Controls.Add(Me.btncop008)
        Me.Panel7.Controls.Add(Me.Label57)
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Controls.Add(Me.Label18)
        Me.Panel7.Controls.Add(Me.lblTotalLoad)
        Me.Panel7.Controls.Add(Me.txtAttachLoad)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.Label22)
        Me.Panel7.Controls.Add(Me.Label24)
        Me.Panel7.Location = New System.Drawing.Point(355, 56)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(235, 126)
        Me.Panel7.TabIndex = 331
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(0, 13)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(138, 16)
        Me.Label57.TabIndex = 205
        Me.Label57.Text = "Load to be Lifted"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label15)
        Me.Panel9.Controls.Add(Me.lblRat)
        Me.Panel9.Controls.Add(Me.Label12)
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Controls.Add(Me.lblBackRestrict)
        Me.Panel9.Controls.Add(Me.lblMaxHeight)
        Me.Panel9.Controls.Add(Me.Label35)
        Me.Panel9.Controls.Add(Me.lblHeightRestrict)
        Me.Panel9.Controls.Add(Me.lblLiftOk)
        Me.Panel9.Controls.Add(Me.LblNotOk)
        Me.Panel9.Controls.Add(Me.Label20)
        Me.Panel9.Controls.Add(Me.Label70)
        Me.Panel9.Location = New System.Drawing.Point(596, 571)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(381, 137)
        Me.Panel9.TabIndex = 332
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(2, 2)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(95, 40)
        Me.Label70.TabIndex = 288
        Me.Label70.Text = "LIFT OK AT"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlinfo
        '
        Me.pnlinfo.BackColor = System.Drawing.SystemColors.Control
        Me.pnlinfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlinfo.Controls.Add(Me.Label63)
        Me.pnlinfo.Controls.Add(Me.txtinfo)
        Me.pnlinfo.Location = New System.Drawing.Point(983, 67)
        Me.pnlinfo.Name = "pnlinfo"
        Me.pnlinfo.Size = New System.Drawing.Size(372, 270)
        Me.pnlinfo.TabIndex = 334
        Me.pnlinfo.Visible = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(3, 3)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(174, 16)
        Me.Label63.TabIndex = 336
        Me.Label63.Text = "Additional Lift Information"
        '
        'lbldev
        '
        Me.lbldev.BackColor = System.Drawing.SystemColors.HighlightText
        Me.lbldev.ForeColor = System.Drawing.Color.Red
        Me.lbldev.Location = New System.Drawing.Point(604, 429)
        Me.lbldev.Name = "lbldev"
        Me.lbldev.Size = New System.Drawing.Size(365, 23)
        Me.lbldev.TabIndex = 335
        Me.lbldev.Text = "Development Version - not for Distribution"
        Me.lbldev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbldev.UseMnemonic = False
        Me.lbldev.Visible = False
        '
        'pictracksout
        '
        Me.pictracksout.BackColor = System.Drawing.Color.White
        Me.pictracksout.Image = CType(resources.GetObject("pictracksout.Image"), System.Drawing.Image)
        Me.pictracksout.Location = New System.Drawing.Point(847, 89)
        Me.pictracksout.Name = "pictracksout"
        Me.pictracksout.Size = New System.Drawing.Size(57, 56)
        Me.pictracksout.TabIndex = 336
        Me.pictracksout.TabStop = False
        Me.pictracksout.Visible = False
        '
        'pictracksin
        '
        Me.pictracksin.BackColor = System.Drawing.Color.White
        Me.pictracksin.Image = CType(resources.GetObject("pictracksin.Image"), System.Drawing.Image)
        Me.pictracksin.Location = New System.Drawing.Point(847, 89)
        Me.pictracksin.Name = "pictracksin"
        Me.pictracksin.Size = New System.Drawing.Size(57, 56)
        Me.pictracksin.TabIndex = 337
        Me.pictracksin.TabStop = False
        Me.pictracksin.Visible = False
        '
        'piccwin
        '
        Me.piccwin.BackColor = System.Drawing.Color.White
        Me.piccwin.Image = CType(resources.GetObject("piccwin.Image"), System.Drawing.Image)
        Me.piccwin.Location = New System.Drawing.Point(903, 89)
        Me.piccwin.Name = "piccwin"
        Me.piccwin.Size = New System.Drawing.Size(57, 56)
        Me.piccwin.TabIndex = 338
        Me.piccwin.TabStop = False
        Me.piccwin.Visible = False
        '
        'piccwout
        '
        Me.piccwout.BackColor = System.Drawing.Color.White
        Me.piccwout.Image = CType(resources.GetObject("piccwout.Image"), System.Drawing.Image)
        Me.piccwout.Location = New System.Drawing.Point(903, 89)
        Me.piccwout.Name = "piccwout"
        Me.piccwout.Size = New System.Drawing.Size(57, 56)
        Me.piccwout.TabIndex = 339
        Me.piccwout.TabStop = False
        Me.piccwout.Visible = False
        '
        'lbldev2
        '
        Me.lbldev2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.lbldev2.ForeColor = System.Drawing.Color.Red
        Me.lbldev2.Location = New System.Drawing.Point(616, 89)
        Me.lbldev2.Name = "lbldev2"
        Me.lbldev2.Size = New System.Drawing.Size(342, 23)
        Me.lbldev2.TabIndex = 341
        Me.lbldev2.Text = "Development Version - not for Distribution"
        Me.lbldev2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbldev2.UseMnemonic = False
        Me.lbldev2.Visible = False
        '
        'picroad
        '
        Me.picroad.Image = CType(resources.GetObject("picroad.Image"), System.Drawing.Image)
        Me.picroad.Location = New System.Drawing.Point(746, 455)
        Me.picroad.Name = "picroad"
        Me.picroad.Size = New System.Drawing.Size(35, 30)
        Me.picroad.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picroad.TabIndex = 342
        Me.picroad.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(600, 522)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(25, 30)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 343
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(705, 522)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(22, 29)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 344
        Me.PictureBox4.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(780, 522)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(21, 27)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 345
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(862, 523)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(22, 26)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 346
        Me.PictureBox7.TabStop = False
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.SystemColors.Window
        Me.Label65.Location = New System.Drawing.Point(626, 521)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(75, 32)
        Me.Label65.TabIndex = 347
        Me.Label65.Text = "Planned Lift Sector"
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.SystemColors.Window
        Me.Label66.Location = New System.Drawing.Point(728, 521)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(48, 32)
        Me.Label66.TabIndex = 348
        Me.Label66.Text = "Ok to Lift"
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.SystemColors.Window
        Me.Label67.Location = New System.Drawing.Point(802, 521)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(56, 32)
        Me.Label67.TabIndex = 349
        Me.Label67.Text = "Unable to Lift"
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.SystemColors.Window
        Me.Label68.Location = New System.Drawing.Point(885, 521)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(78, 32)
        Me.Label68.TabIndex = 350
        Me.Label68.Text = "Backwards Unstable"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label69)
        Me.Panel5.Controls.Add(Me.btntandem)
        Me.Panel5.Controls.Add(Me.btnsingle)
        Me.Panel5.Location = New System.Drawing.Point(355, 24)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(235, 26)
        Me.Panel5.TabIndex = 351
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(3, 4)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(32, 16)
        Me.Label69.TabIndex = 2
        Me.Label69.Text = "Lift:"
        '
        'btntandem
        '
        Me.btntandem.AutoSize = True
        Me.btntandem.Location = New System.Drawing.Point(139, 2)
        Me.btntandem.Name = "btntandem"
        Me.btntandem.Size = New System.Drawing.Size(77, 20)
        Me.btntandem.TabIndex = 1
        Me.btntandem.Text = "Tandem"
        Me.btntandem.UseVisualStyleBackColor = True
        '
        'btnsingle
        '
        Me.btnsingle.AutoSize = True
        Me.btnsingle.Checked = True
        Me.btnsingle.Location = New System.Drawing.Point(59, 2)
        Me.btnsingle.Name = "btnsingle"
        Me.btnsingle.Size = New System.Drawing.Size(67, 20)
        Me.btnsingle.TabIndex = 0
        Me.btnsingle.TabStop = True
        Me.btnsingle.Text = "Single"
        Me.btnsingle.UseVisualStyleBackColor = True
        '
        'lblwallcl2
        '
        Me.lblwallcl2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwallcl2.Location = New System.Drawing.Point(145, 30)
        Me.lblwallcl2.Name = "lblwallcl2"
        Me.lblwallcl2.Size = New System.Drawing.Size(22, 24)
        Me.lblwallcl2.TabIndex = 352
        Me.lblwallcl2.Text = "m"
        '
        'lblwallcl1
        '
        Me.lblwallcl1.AutoSize = True
        Me.lblwallcl1.Location = New System.Drawing.Point(65, 30)
        Me.lblwallcl1.Name = "lblwallcl1"
        Me.lblwallcl1.Size = New System.Drawing.Size(25, 16)
        Me.lblwallcl1.TabIndex = 353
        Me.lblwallcl1.Text = "(R)"
        '
        'pnlmax2
        '
        Me.pnlmax2.BackColor = System.Drawing.SystemColors.Control
        Me.pnlmax2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlmax2.Controls.Add(Me.Label42)
        Me.pnlmax2.Controls.Add(Me.lblwallcl2)
        Me.pnlmax2.Controls.Add(Me.txtwallcl)
        Me.pnlmax2.Controls.Add(Me.lblwallcl1)
        Me.pnlmax2.Location = New System.Drawing.Point(983, 571)
        Me.pnlmax2.Name = "pnlmax2"
        Me.pnlmax2.Size = New System.Drawing.Size(239, 56)
        Me.pnlmax2.TabIndex = 355
        Me.pnlmax2.Visible = False
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(4, 4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(225, 16)
        Me.Label42.TabIndex = 310
        Me.Label42.Text = "Max Distance to Centre Line"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(1275, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 58)
        Me.btnSave.TabIndex = 356
        Me.btnSave.Text = "Save User"
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'AdvancedTimer
        '
        Me.AdvancedTimer.Interval = 1000
        '
        'btnAdditionalInfo
        '
        Me.btnAdditionalInfo.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdditionalInfo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdditionalInfo.Location = New System.Drawing.Point(1104, 3)
        Me.btnAdditionalInfo.Name = "btnAdditionalInfo"
        Me.btnAdditionalInfo.Size = New System.Drawing.Size(120, 58)
        Me.btnAdditionalInfo.TabIndex = 357
        Me.btnAdditionalInfo.Text = "Show Additional Info"
        Me.btnAdditionalInfo.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ClientSize = New System.Drawing.Size(1360, 711)
        Me.Controls.Add(Me.BtnGetMaxHeight)
        Me.Controls.Add(Me.btnViewMachine)
        Me.Controls.Add(Me.btnAdditionalInfo)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.pnlmax2)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.chkRadMethod)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.chkCantGradInter)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.picroad)
        Me.Controls.Add(Me.lbldev2)
        Me.Controls.Add(Me.lblArcTop)
        Me.Controls.Add(Me.piccwout)
        Me.Controls.Add(Me.piccwin)
        Me.Controls.Add(Me.lbldev)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlGrad)
        Me.Controls.Add(Me.pnlmax)
        Me.Controls.Add(Me.PnlMaxValues)
        Me.Controls.Add(Me.picAxleRearUnLocked)
        Me.Controls.Add(Me.picAxleRearLocked)
        Me.Controls.Add(Me.lblRailGauge)
        Me.Controls.Add(Me.AdvPassword)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.pnlExt)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.pnlExtra)
        Me.Controls.Add(Me.LblSerNo)
        Me.Controls.Add(Me.LblModel)
        Me.Controls.Add(Me.LblMachine)
        Me.Controls.Add(Me.pnlUpMask)
        Me.Controls.Add(Me.pnlDownMask)
        Me.Controls.Add(Me.picAxleFrontUnLocked)
        Me.Controls.Add(Me.lblUpGrad)
        Me.Controls.Add(Me.lblArcBot)
        Me.Controls.Add(Me.picRailCant)
        Me.Controls.Add(Me.picAxleFrontLocked)
        Me.Controls.Add(Me.lblCant)
        Me.Controls.Add(Me.btnClipImage)
        Me.Controls.Add(Me.picOrient)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnClipText)
        Me.Controls.Add(Me.lblConfigMachine)
        Me.Controls.Add(Me.pnlArcs)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.picDoubleArrow)
        Me.Controls.Add(Me.picRailGauge)
        Me.Controls.Add(Me.pictracksin)
        Me.Controls.Add(Me.pictracksout)
        Me.Controls.Add(Me.picStabiliserYellow)
        Me.Controls.Add(Me.picResult)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnlCant)
        Me.Controls.Add(Me.pnlRoad)
        Me.Controls.Add(Me.pnlinfo)
        Me.Enabled = False
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NORVINIX Technologies - 3RCI Capacity Planner "
        Me.pnlArcs.ResumeLayout(False)
        Me.pnlArcs.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlCant.ResumeLayout(False)
        Me.pnlCant.PerformLayout()
        CType(Me.picUpDnCant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOrient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRailCant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAxleFrontLocked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDoubleArrow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAxleFrontUnLocked, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlExtra.ResumeLayout(False)
        Me.pnlExtra.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.pnlExt.ResumeLayout(False)
        Me.pnlExt.PerformLayout()
        Me.pnlTeleDippOut.ResumeLayout(False)
        Me.pnlTeleDippOut.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.picRailGauge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAxleRearUnLocked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAxleRearLocked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStabiliserYellow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlMaxValues.ResumeLayout(False)
        Me.PnlMaxValues.PerformLayout()
        Me.pnlLeftAndRightPerpDistance.ResumeLayout(False)
        Me.pnlLeftAndRightPerpDistance.PerformLayout()
        Me.pnlslewrange.ResumeLayout(False)
        Me.pnlslewrange.PerformLayout()
        Me.pnlmax.ResumeLayout(False)
        Me.pnlmax.PerformLayout()
        Me.pnlRoad.ResumeLayout(False)
        Me.pnlRoad.PerformLayout()
        CType(Me.picRoads, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrad.ResumeLayout(False)
        Me.pnlGrad.PerformLayout()
        Me.pnlGradType.ResumeLayout(False)
        Me.pnlGradType.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.pnlinfo.ResumeLayout(False)
        Me.pnlinfo.PerformLayout()
        CType(Me.pictracksout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictracksin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piccwin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piccwout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picroad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlmax2.ResumeLayout(False)
        Me.pnlmax2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
