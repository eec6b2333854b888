<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BoomAngles
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btExit As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblStub As System.Windows.Forms.Label
    Friend WithEvents lblFore As System.Windows.Forms.Label
    Friend WithEvents lblDipper As System.Windows.Forms.Label
    Friend WithEvents TimerBoom As System.Windows.Forms.Timer
    Friend WithEvents lblAltJib As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btExit = New System.Windows.Forms.Button()
        Me.lblStub = New System.Windows.Forms.Label()
        Me.lblFore = New System.Windows.Forms.Label()
        Me.lblDipper = New System.Windows.Forms.Label()
        Me.TimerBoom = New System.Windows.Forms.Timer(Me.components)
        Me.lblAltJib = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtStubMin = New System.Windows.Forms.TextBox()
        Me.txtForeMin = New System.Windows.Forms.TextBox()
        Me.txtDipperMin = New System.Windows.Forms.TextBox()
        Me.txtAltJibMin = New System.Windows.Forms.TextBox()
        Me.txtAltJibMax = New System.Windows.Forms.TextBox()
        Me.txtDipperMax = New System.Windows.Forms.TextBox()
        Me.txtForeMax = New System.Windows.Forms.TextBox()
        Me.txtStubMax = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btExit
        '
        Me.btExit.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.btExit.Location = New System.Drawing.Point(433, 161)
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(95, 64)
        Me.btExit.TabIndex = 28
        Me.btExit.Text = "EXIT"
        '
        'lblStub
        '
        Me.lblStub.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblStub.Location = New System.Drawing.Point(37, 49)
        Me.lblStub.Name = "lblStub"
        Me.lblStub.Size = New System.Drawing.Size(96, 32)
        Me.lblStub.TabIndex = 27
        Me.lblStub.Text = "Stub"
        Me.lblStub.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFore
        '
        Me.lblFore.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblFore.Location = New System.Drawing.Point(37, 97)
        Me.lblFore.Name = "lblFore"
        Me.lblFore.Size = New System.Drawing.Size(96, 32)
        Me.lblFore.TabIndex = 26
        Me.lblFore.Text = "Fore"
        Me.lblFore.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDipper
        '
        Me.lblDipper.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblDipper.Location = New System.Drawing.Point(4, 145)
        Me.lblDipper.Name = "lblDipper"
        Me.lblDipper.Size = New System.Drawing.Size(129, 32)
        Me.lblDipper.TabIndex = 25
        Me.lblDipper.Text = "Dipper"
        Me.lblDipper.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TimerBoom
        '
        Me.TimerBoom.Interval = 200
        '
        'lblAltJib
        '
        Me.lblAltJib.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblAltJib.Location = New System.Drawing.Point(14, 193)
        Me.lblAltJib.Name = "lblAltJib"
        Me.lblAltJib.Size = New System.Drawing.Size(119, 32)
        Me.lblAltJib.TabIndex = 3
        Me.lblAltJib.Text = "Jib/Alt"
        Me.lblAltJib.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(197, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 32)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Min"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(329, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 32)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Max"
        '
        'txtStubMin
        '
        Me.txtStubMin.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.txtStubMin.Location = New System.Drawing.Point(168, 48)
        Me.txtStubMin.Name = "txtStubMin"
        Me.txtStubMin.Size = New System.Drawing.Size(100, 33)
        Me.txtStubMin.TabIndex = 34
        '
        'txtForeMin
        '
        Me.txtForeMin.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.txtForeMin.Location = New System.Drawing.Point(168, 96)
        Me.txtForeMin.Name = "txtForeMin"
        Me.txtForeMin.Size = New System.Drawing.Size(100, 33)
        Me.txtForeMin.TabIndex = 35
        '
        'txtDipperMin
        '
        Me.txtDipperMin.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.txtDipperMin.Location = New System.Drawing.Point(168, 144)
        Me.txtDipperMin.Name = "txtDipperMin"
        Me.txtDipperMin.Size = New System.Drawing.Size(100, 33)
        Me.txtDipperMin.TabIndex = 36
        '
        'txtAltJibMin
        '
        Me.txtAltJibMin.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.txtAltJibMin.Location = New System.Drawing.Point(168, 192)
        Me.txtAltJibMin.Name = "txtAltJibMin"
        Me.txtAltJibMin.Size = New System.Drawing.Size(100, 33)
        Me.txtAltJibMin.TabIndex = 37
        '
        'txtAltJibMax
        '
        Me.txtAltJibMax.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.txtAltJibMax.Location = New System.Drawing.Point(300, 192)
        Me.txtAltJibMax.Name = "txtAltJibMax"
        Me.txtAltJibMax.Size = New System.Drawing.Size(100, 33)
        Me.txtAltJibMax.TabIndex = 41
        '
        'txtDipperMax
        '
        Me.txtDipperMax.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.txtDipperMax.Location = New System.Drawing.Point(300, 144)
        Me.txtDipperMax.Name = "txtDipperMax"
        Me.txtDipperMax.Size = New System.Drawing.Size(100, 33)
        Me.txtDipperMax.TabIndex = 40
        '
        'txtForeMax
        '
        Me.txtForeMax.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.txtForeMax.Location = New System.Drawing.Point(300, 96)
        Me.txtForeMax.Name = "txtForeMax"
        Me.txtForeMax.Size = New System.Drawing.Size(100, 33)
        Me.txtForeMax.TabIndex = 39
        '
        'txtStubMax
        '
        Me.txtStubMax.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.txtStubMax.Location = New System.Drawing.Point(300, 48)
        Me.txtStubMax.Name = "txtStubMax"
        Me.txtStubMax.Size = New System.Drawing.Size(100, 33)
        Me.txtStubMax.TabIndex = 38
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.btnSave.Location = New System.Drawing.Point(433, 49)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(95, 64)
        Me.btnSave.TabIndex = 42
        Me.btnSave.Text = "Save to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "data.dat"
        '
        'BoomAngles
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(540, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtAltJibMax)
        Me.Controls.Add(Me.txtDipperMax)
        Me.Controls.Add(Me.txtForeMax)
        Me.Controls.Add(Me.txtStubMax)
        Me.Controls.Add(Me.txtAltJibMin)
        Me.Controls.Add(Me.txtDipperMin)
        Me.Controls.Add(Me.txtForeMin)
        Me.Controls.Add(Me.txtStubMin)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblAltJib)
        Me.Controls.Add(Me.lblDipper)
        Me.Controls.Add(Me.lblFore)
        Me.Controls.Add(Me.lblStub)
        Me.Controls.Add(Me.btExit)
        Me.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.Name = "BoomAngles"
        Me.Text = "Boom Angle Data"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtStubMin As System.Windows.Forms.TextBox
    Friend WithEvents txtForeMin As System.Windows.Forms.TextBox
    Friend WithEvents txtDipperMin As System.Windows.Forms.TextBox
    Friend WithEvents txtAltJibMin As System.Windows.Forms.TextBox
    Friend WithEvents txtAltJibMax As System.Windows.Forms.TextBox
    Friend WithEvents txtDipperMax As System.Windows.Forms.TextBox
    Friend WithEvents txtForeMax As System.Windows.Forms.TextBox
    Friend WithEvents txtStubMax As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
