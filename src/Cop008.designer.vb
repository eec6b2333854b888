<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class COP008
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(COP008))
        Me.total = New System.Windows.Forms.TextBox()
        Me.total2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.swl2 = New System.Windows.Forms.TextBox()
        Me.swl1 = New System.Windows.Forms.TextBox()
        Me.Target = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.uneven = New System.Windows.Forms.RadioButton()
        Me.Even = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.load2 = New System.Windows.Forms.TextBox()
        Me.load1 = New System.Windows.Forms.TextBox()
        Me.attach = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.loadkg = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.btnClipImage = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'total
        '
        Me.total.BackColor = System.Drawing.SystemColors.Window
        Me.total.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.total.ForeColor = System.Drawing.Color.Black
        Me.total.Location = New System.Drawing.Point(512, 248)
        Me.total.Name = "total"
        Me.total.Size = New System.Drawing.Size(180, 15)
        Me.total.TabIndex = 53
        Me.total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'total2
        '
        Me.total2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.total2.ForeColor = System.Drawing.Color.Black
        Me.total2.Location = New System.Drawing.Point(512, 270)
        Me.total2.Name = "total2"
        Me.total2.Size = New System.Drawing.Size(180, 15)
        Me.total2.TabIndex = 57
        Me.total2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(3, 60)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(926, 16)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "3) Target load of 00.00t has been populated in the capacity tool, set the other v" & _
    "ariables and calculate to establish machines capacity for this load."
        '
        'swl2
        '
        Me.swl2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.swl2.Location = New System.Drawing.Point(976, 317)
        Me.swl2.Margin = New System.Windows.Forms.Padding(4)
        Me.swl2.Name = "swl2"
        Me.swl2.Size = New System.Drawing.Size(50, 22)
        Me.swl2.TabIndex = 56
        Me.swl2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'swl1
        '
        Me.swl1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.swl1.Location = New System.Drawing.Point(182, 317)
        Me.swl1.Margin = New System.Windows.Forms.Padding(4)
        Me.swl1.Name = "swl1"
        Me.swl1.Size = New System.Drawing.Size(50, 22)
        Me.swl1.TabIndex = 55
        Me.swl1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Target
        '
        Me.Target.BackColor = System.Drawing.SystemColors.Control
        Me.Target.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Target.ForeColor = System.Drawing.Color.Red
        Me.Target.Location = New System.Drawing.Point(258, 374)
        Me.Target.Multiline = True
        Me.Target.Name = "Target"
        Me.Target.Size = New System.Drawing.Size(677, 21)
        Me.Target.TabIndex = 54
        Me.Target.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(809, 16)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "2) Please enter the Total Load to be lifted (including all attachments and Quick " & _
    "hitches) by each machine, then press Calculate"
        '
        'uneven
        '
        Me.uneven.AutoSize = True
        Me.uneven.Location = New System.Drawing.Point(335, 10)
        Me.uneven.Name = "uneven"
        Me.uneven.Size = New System.Drawing.Size(43, 20)
        Me.uneven.TabIndex = 51
        Me.uneven.TabStop = True
        Me.uneven.Text = "No"
        Me.uneven.UseVisualStyleBackColor = True
        '
        'Even
        '
        Me.Even.AutoSize = True
        Me.Even.Location = New System.Drawing.Point(281, 10)
        Me.Even.Name = "Even"
        Me.Even.Size = New System.Drawing.Size(47, 20)
        Me.Even.TabIndex = 50
        Me.Even.TabStop = True
        Me.Even.Text = "Yes"
        Me.Even.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(271, 16)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "1) Is the weight to be lifted an even load?"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(777, 211)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(129, 16)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Weight to be Lifted"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(1034, 321)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 16)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Target Load"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(288, 211)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 16)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Weight to be Lifted"
        '
        'load2
        '
        Me.load2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.load2.Location = New System.Drawing.Point(719, 208)
        Me.load2.Margin = New System.Windows.Forms.Padding(4)
        Me.load2.Name = "load2"
        Me.load2.Size = New System.Drawing.Size(50, 22)
        Me.load2.TabIndex = 41
        Me.load2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'load1
        '
        Me.load1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.load1.Location = New System.Drawing.Point(436, 208)
        Me.load1.Margin = New System.Windows.Forms.Padding(4)
        Me.load1.Name = "load1"
        Me.load1.Size = New System.Drawing.Size(50, 22)
        Me.load1.TabIndex = 40
        Me.load1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'attach
        '
        Me.attach.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.attach.Location = New System.Drawing.Point(617, 123)
        Me.attach.Margin = New System.Windows.Forms.Padding(4)
        Me.attach.Name = "attach"
        Me.attach.Size = New System.Drawing.Size(50, 22)
        Me.attach.TabIndex = 37
        Me.attach.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(669, 126)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Attachment Weight"
        '
        'loadkg
        '
        Me.loadkg.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.loadkg.Location = New System.Drawing.Point(422, 123)
        Me.loadkg.Margin = New System.Windows.Forms.Padding(4)
        Me.loadkg.Name = "loadkg"
        Me.loadkg.Size = New System.Drawing.Size(50, 22)
        Me.loadkg.TabIndex = 35
        Me.loadkg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(474, 126)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Load To Be Lifted"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(90, 321)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 16)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Target Load"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(9, 109)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1192, 292)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 44
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(9, 109)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1192, 292)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 45
        Me.PictureBox2.TabStop = False
        '
        'btnCalc
        '
        Me.btnCalc.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(129, Byte), Integer))
        Me.btnCalc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Location = New System.Drawing.Point(941, 12)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(130, 46)
        Me.btnCalc.TabIndex = 176
        Me.btnCalc.Text = "Calculate"
        Me.ToolTip1.SetToolTip(Me.btnCalc, "Press to calculate the Target Load per machine")
        Me.btnCalc.UseVisualStyleBackColor = False
        '
        'btnClipImage
        '
        Me.btnClipImage.BackColor = System.Drawing.SystemColors.Control
        Me.btnClipImage.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClipImage.Location = New System.Drawing.Point(1071, 12)
        Me.btnClipImage.Name = "btnClipImage"
        Me.btnClipImage.Size = New System.Drawing.Size(130, 46)
        Me.btnClipImage.TabIndex = 225
        Me.btnClipImage.Text = "Capture Image"
        Me.ToolTip1.SetToolTip(Me.btnClipImage, "Click to capture an image of the Cop008 Calculator")
        Me.btnClipImage.UseVisualStyleBackColor = False
        '
        'BtnClear
        '
        Me.BtnClear.BackColor = System.Drawing.SystemColors.Control
        Me.BtnClear.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClear.Location = New System.Drawing.Point(941, 58)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(130, 46)
        Me.BtnClear.TabIndex = 226
        Me.BtnClear.Text = "Reset"
        Me.ToolTip1.SetToolTip(Me.BtnClear, "Press to reset the Cop008 Calculator")
        Me.BtnClear.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.BackColor = System.Drawing.Color.LightSalmon
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.Location = New System.Drawing.Point(1071, 58)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(130, 46)
        Me.BtnExit.TabIndex = 227
        Me.BtnExit.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.BtnExit, "Press to close the Cop008 Calculator")
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Even)
        Me.Panel1.Controls.Add(Me.uneven)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Location = New System.Drawing.Point(9, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(931, 91)
        Me.Panel1.TabIndex = 228
        '
        'COP008
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ClientSize = New System.Drawing.Size(1209, 412)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.btnClipImage)
        Me.Controls.Add(Me.total)
        Me.Controls.Add(Me.total2)
        Me.Controls.Add(Me.swl2)
        Me.Controls.Add(Me.swl1)
        Me.Controls.Add(Me.Target)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.load2)
        Me.Controls.Add(Me.load1)
        Me.Controls.Add(Me.attach)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.loadkg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnCalc)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "COP008"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "COP0008 Tandem Lift Calculator"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents total As System.Windows.Forms.TextBox
    Friend WithEvents total2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents swl2 As System.Windows.Forms.TextBox
    Friend WithEvents swl1 As System.Windows.Forms.TextBox
    Friend WithEvents Target As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents uneven As System.Windows.Forms.RadioButton
    Friend WithEvents Even As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents load2 As System.Windows.Forms.TextBox
    Friend WithEvents load1 As System.Windows.Forms.TextBox
    Friend WithEvents attach As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents loadkg As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents btnClipImage As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnClear As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
