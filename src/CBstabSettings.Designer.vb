Partial Class CBstabSettings
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents chkCalcBStab As System.Windows.Forms.CheckBox
    Friend WithEvents btnCBMinimum As System.Windows.Forms.Button
    Friend WithEvents lblCBTonnes As System.Windows.Forms.Label
    Friend WithEvents lblCBMinimum As System.Windows.Forms.Label
    Friend WithEvents chkAutoCWt As System.Windows.Forms.CheckBox
    Friend WithEvents lblCWtOutLt As System.Windows.Forms.Label
    Friend WithEvents btnCWtOutLt As System.Windows.Forms.Button
    Friend WithEvents lblCWtInLt As System.Windows.Forms.Label
    Friend WithEvents btnCWtInLt As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlCWt1 As System.Windows.Forms.Panel
    Friend WithEvents lblCWtInUSLt As System.Windows.Forms.Label
    Friend WithEvents btnCWtInUSLt As System.Windows.Forms.Button
    Friend WithEvents pnlCWt2 As System.Windows.Forms.Panel
    Friend WithEvents btExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CBstabSettings))
        Me.chkCalcBStab = New System.Windows.Forms.CheckBox
        Me.lblCBTonnes = New System.Windows.Forms.Label
        Me.btnCBMinimum = New System.Windows.Forms.Button
        Me.btExit = New System.Windows.Forms.Button
        Me.lblCBMinimum = New System.Windows.Forms.Label
        Me.chkAutoCWt = New System.Windows.Forms.CheckBox
        Me.lblCWtOutLt = New System.Windows.Forms.Label
        Me.btnCWtOutLt = New System.Windows.Forms.Button
        Me.lblCWtInLt = New System.Windows.Forms.Label
        Me.btnCWtInLt = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlCWt1 = New System.Windows.Forms.Panel
        Me.lblCWtInUSLt = New System.Windows.Forms.Label
        Me.btnCWtInUSLt = New System.Windows.Forms.Button
        Me.pnlCWt2 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.pnlCWt1.SuspendLayout()
        Me.pnlCWt2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkCalcBStab
        '
        Me.chkCalcBStab.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.chkCalcBStab.Location = New System.Drawing.Point(16, 16)
        Me.chkCalcBStab.Name = "chkCalcBStab"
        Me.chkCalcBStab.Size = New System.Drawing.Size(560, 40)
        Me.chkCalcBStab.TabIndex = 3
        Me.chkCalcBStab.Text = " USE MINIMUM FRONT LOADING"
        '
        'lblCBTonnes
        '
        Me.lblCBTonnes.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.lblCBTonnes.Location = New System.Drawing.Point(296, 64)
        Me.lblCBTonnes.Name = "lblCBTonnes"
        Me.lblCBTonnes.Size = New System.Drawing.Size(320, 32)
        Me.lblCBTonnes.Text = "(of 23.36t crane is 4.67t)"
        '
        'btnCBMinimum
        '
        Me.btnCBMinimum.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnCBMinimum.Location = New System.Drawing.Point(24, 64)
        Me.btnCBMinimum.Name = "btnCBMinimum"
        Me.btnCBMinimum.Size = New System.Drawing.Size(176, 48)
        Me.btnCBMinimum.TabIndex = 5
        Me.btnCBMinimum.Text = "MINIMUM"
        '
        'btExit
        '
        Me.btExit.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btExit.Location = New System.Drawing.Point(536, 384)
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(80, 64)
        Me.btExit.TabIndex = 1
        Me.btExit.Text = "EXIT"
        '
        'lblCBMinimum
        '
        Me.lblCBMinimum.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblCBMinimum.Location = New System.Drawing.Point(200, 64)
        Me.lblCBMinimum.Name = "lblCBMinimum"
        Me.lblCBMinimum.Size = New System.Drawing.Size(80, 48)
        Me.lblCBMinimum.Text = "20%"
        Me.lblCBMinimum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkAutoCWt
        '
        Me.chkAutoCWt.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.chkAutoCWt.Location = New System.Drawing.Point(16, 16)
        Me.chkAutoCWt.Name = "chkAutoCWt"
        Me.chkAutoCWt.Size = New System.Drawing.Size(584, 40)
        Me.chkAutoCWt.TabIndex = 6
        Me.chkAutoCWt.Text = " MOVE COUNTER-WEIGHT AUTOMATICALLY"
        '
        'lblCWtOutLt
        '
        Me.lblCWtOutLt.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblCWtOutLt.Location = New System.Drawing.Point(264, 80)
        Me.lblCWtOutLt.Name = "lblCWtOutLt"
        Me.lblCWtOutLt.Size = New System.Drawing.Size(80, 48)
        Me.lblCWtOutLt.Text = "80%"
        Me.lblCWtOutLt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCWtOutLt
        '
        Me.btnCWtOutLt.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnCWtOutLt.Location = New System.Drawing.Point(24, 80)
        Me.btnCWtOutLt.Name = "btnCWtOutLt"
        Me.btnCWtOutLt.Size = New System.Drawing.Size(232, 48)
        Me.btnCWtOutLt.TabIndex = 11
        Me.btnCWtOutLt.Text = "OUT STABLE AT"
        '
        'lblCWtInLt
        '
        Me.lblCWtInLt.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblCWtInLt.Location = New System.Drawing.Point(264, 152)
        Me.lblCWtInLt.Name = "lblCWtInLt"
        Me.lblCWtInLt.Size = New System.Drawing.Size(80, 48)
        Me.lblCWtInLt.Text = "50%"
        Me.lblCWtInLt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCWtInLt
        '
        Me.btnCWtInLt.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnCWtInLt.Location = New System.Drawing.Point(24, 152)
        Me.btnCWtInLt.Name = "btnCWtInLt"
        Me.btnCWtInLt.Size = New System.Drawing.Size(232, 48)
        Me.btnCWtInLt.TabIndex = 14
        Me.btnCWtInLt.Text = "IN STABLE AT"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkCalcBStab)
        Me.Panel1.Controls.Add(Me.btnCBMinimum)
        Me.Panel1.Controls.Add(Me.lblCBTonnes)
        Me.Panel1.Controls.Add(Me.lblCBMinimum)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(624, 136)
        '
        'pnlCWt1
        '
        Me.pnlCWt1.Controls.Add(Me.btnCWtOutLt)
        Me.pnlCWt1.Controls.Add(Me.lblCWtOutLt)
        Me.pnlCWt1.Controls.Add(Me.chkAutoCWt)
        Me.pnlCWt1.Controls.Add(Me.lblCWtInLt)
        Me.pnlCWt1.Controls.Add(Me.btnCWtInLt)
        Me.pnlCWt1.Location = New System.Drawing.Point(8, 152)
        Me.pnlCWt1.Name = "pnlCWt1"
        Me.pnlCWt1.Size = New System.Drawing.Size(624, 224)
        '
        'lblCWtInUSLt
        '
        Me.lblCWtInUSLt.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblCWtInUSLt.Location = New System.Drawing.Point(264, 0)
        Me.lblCWtInUSLt.Name = "lblCWtInUSLt"
        Me.lblCWtInUSLt.Size = New System.Drawing.Size(80, 48)
        Me.lblCWtInUSLt.Text = "80%"
        Me.lblCWtInUSLt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCWtInUSLt
        '
        Me.btnCWtInUSLt.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.btnCWtInUSLt.Location = New System.Drawing.Point(24, 0)
        Me.btnCWtInUSLt.Name = "btnCWtInUSLt"
        Me.btnCWtInUSLt.Size = New System.Drawing.Size(232, 48)
        Me.btnCWtInUSLt.TabIndex = 17
        Me.btnCWtInUSLt.Text = "IN UNSTABLE AT"
        '
        'pnlCWt2
        '
        Me.pnlCWt2.Controls.Add(Me.lblCWtInUSLt)
        Me.pnlCWt2.Controls.Add(Me.btnCWtInUSLt)
        Me.pnlCWt2.Location = New System.Drawing.Point(8, 376)
        Me.pnlCWt2.Name = "pnlCWt2"
        Me.pnlCWt2.Size = New System.Drawing.Size(520, 72)
        '
        'CBstabSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(638, 455)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlCWt2)
        Me.Controls.Add(Me.pnlCWt1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btExit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CBstabSettings"
        Me.Text = "Calculated Backwards Stability Settings"
        Me.Panel1.ResumeLayout(False)
        Me.pnlCWt1.ResumeLayout(False)
        Me.pnlCWt2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
