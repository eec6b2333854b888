Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblHeightRestrict As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents picResult As System.Windows.Forms.PictureBox
    Friend WithEvents lblArcBot As System.Windows.Forms.Label
    Friend WithEvents picRailCant As System.Windows.Forms.PictureBox
    Friend WithEvents picAxleFrontLocked As System.Windows.Forms.PictureBox
    Friend WithEvents lblCant As System.Windows.Forms.Label
    Friend WithEvents picDoubleArrow As System.Windows.Forms.PictureBox
    Friend WithEvents lblArcTop As System.Windows.Forms.Label
    Friend WithEvents lblUpGrad As System.Windows.Forms.Label
    Friend WithEvents picAxleFrontUnLocked As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDownMask As System.Windows.Forms.Panel
    Friend WithEvents pnlUpMask As System.Windows.Forms.Panel
    Friend WithEvents LblMachine As System.Windows.Forms.Label
    Friend WithEvents LblModel As System.Windows.Forms.Label
    Friend WithEvents LblSerNo As System.Windows.Forms.Label
    Friend WithEvents pnlExtra As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSlew As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtStubStart As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtRad As System.Windows.Forms.TextBox
    Friend WithEvents txtHgt As System.Windows.Forms.TextBox
    Friend WithEvents lblcalcount As System.Windows.Forms.Label
    Friend WithEvents txtCalcount As System.Windows.Forms.TextBox
    Friend WithEvents PowerUpTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblLiftOk As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents chkBP As System.Windows.Forms.RadioButton
    Friend WithEvents chkALP1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents chkQH As System.Windows.Forms.RadioButton
    Friend WithEvents chkRet As System.Windows.Forms.RadioButton
    Friend WithEvents chkLoRail As System.Windows.Forms.CheckBox
    Friend WithEvents chkExt As System.Windows.Forms.RadioButton
    Friend WithEvents lblExt As System.Windows.Forms.Label
    Friend WithEvents pnlExt As System.Windows.Forms.Panel
    Friend WithEvents chkCwtOut As System.Windows.Forms.CheckBox
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents btnRailUse As System.Windows.Forms.RadioButton
    Friend WithEvents btnRoadUse As System.Windows.Forms.RadioButton
    Friend WithEvents btnLULUse As System.Windows.Forms.RadioButton
    Friend WithEvents Panel10 As System.Windows.Forms.Panel

    Friend WithEvents radStandardDipper As System.Windows.Forms.RadioButton
    Friend WithEvents radAltDip As System.Windows.Forms.RadioButton
    Friend WithEvents chkALP2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblJib As System.Windows.Forms.Label
    Friend WithEvents AdvPassword As System.Windows.Forms.TextBox
    Friend WithEvents radJib As System.Windows.Forms.RadioButton
    Friend WithEvents chkWallRestrict As System.Windows.Forms.CheckBox
    Friend WithEvents pnlTeleDippOut As System.Windows.Forms.Panel
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtExtension As System.Windows.Forms.TextBox
    Friend WithEvents lblExtBy As System.Windows.Forms.Label
    Friend WithEvents LblNotOk As System.Windows.Forms.Label

    Friend WithEvents LblJibText As System.Windows.Forms.Label
    Friend WithEvents txtJib As System.Windows.Forms.TextBox
    Friend WithEvents btnFullCircle As System.Windows.Forms.Button
    Friend WithEvents lbl4BoomOpt As System.Windows.Forms.Label

    Friend WithEvents btn4BoomOpt As System.Windows.Forms.Button
    Friend WithEvents lblRailGauge As System.Windows.Forms.Label
    Friend WithEvents picRailGauge As System.Windows.Forms.PictureBox
    Friend WithEvents chkHgtRestrict As System.Windows.Forms.CheckBox
    Friend WithEvents txtStubStartM As System.Windows.Forms.TextBox
End Class
