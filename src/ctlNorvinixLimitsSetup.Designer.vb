<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlNorvinixLimitsSetup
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFront = New System.Windows.Forms.Label()
        Me.btRearCW = New System.Windows.Forms.Button()
        Me.lblRearCW = New System.Windows.Forms.Label()
        Me.btRearCCW = New System.Windows.Forms.Button()
        Me.lblRearCCW = New System.Windows.Forms.Label()
        Me.btFrontCW = New System.Windows.Forms.Button()
        Me.lblFrontCW = New System.Windows.Forms.Label()
        Me.btFrontCCW = New System.Windows.Forms.Button()
        Me.lblFrontCCW = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(13, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 32)
        Me.Label4.Text = "REAR"
        '
        'lblFront
        '
        Me.lblFront.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblFront.Location = New System.Drawing.Point(8, 0)
        Me.lblFront.Name = "lblFront"
        Me.lblFront.Size = New System.Drawing.Size(122, 32)
        Me.lblFront.Text = "FRONT"
        '
        'btRearCW
        '
        Me.btRearCW.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.btRearCW.Location = New System.Drawing.Point(276, 158)
        Me.btRearCW.Name = "btRearCW"
        Me.btRearCW.Size = New System.Drawing.Size(127, 58)
        Me.btRearCW.TabIndex = 26
        Me.btRearCW.Text = ">>|"
        '
        'lblRearCW
        '
        Me.lblRearCW.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblRearCW.Location = New System.Drawing.Point(409, 172)
        Me.lblRearCW.Name = "lblRearCW"
        Me.lblRearCW.Size = New System.Drawing.Size(113, 32)
        Me.lblRearCW.Text = "185°"
        Me.lblRearCW.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btRearCCW
        '
        Me.btRearCCW.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.btRearCCW.Location = New System.Drawing.Point(8, 158)
        Me.btRearCCW.Name = "btRearCCW"
        Me.btRearCCW.Size = New System.Drawing.Size(127, 58)
        Me.btRearCCW.TabIndex = 25
        Me.btRearCCW.Text = "|<<"
        '
        'lblRearCCW
        '
        Me.lblRearCCW.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblRearCCW.Location = New System.Drawing.Point(141, 172)
        Me.lblRearCCW.Name = "lblRearCCW"
        Me.lblRearCCW.Size = New System.Drawing.Size(113, 32)
        Me.lblRearCCW.Text = "175°"
        Me.lblRearCCW.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btFrontCW
        '
        Me.btFrontCW.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.btFrontCW.Location = New System.Drawing.Point(276, 44)
        Me.btFrontCW.Name = "btFrontCW"
        Me.btFrontCW.Size = New System.Drawing.Size(127, 58)
        Me.btFrontCW.TabIndex = 24
        Me.btFrontCW.Text = ">>|"
        '
        'lblFrontCW
        '
        Me.lblFrontCW.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblFrontCW.Location = New System.Drawing.Point(409, 58)
        Me.lblFrontCW.Name = "lblFrontCW"
        Me.lblFrontCW.Size = New System.Drawing.Size(113, 32)
        Me.lblFrontCW.Text = "5°"
        Me.lblFrontCW.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btFrontCCW
        '
        Me.btFrontCCW.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.btFrontCCW.Location = New System.Drawing.Point(8, 44)
        Me.btFrontCCW.Name = "btFrontCCW"
        Me.btFrontCCW.Size = New System.Drawing.Size(127, 58)
        Me.btFrontCCW.TabIndex = 23
        Me.btFrontCCW.Text = "|<<"
        '
        'lblFrontCCW
        '
        Me.lblFrontCCW.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblFrontCCW.Location = New System.Drawing.Point(141, 58)
        Me.lblFrontCCW.Name = "lblFrontCCW"
        Me.lblFrontCCW.Size = New System.Drawing.Size(113, 32)
        Me.lblFrontCCW.Text = "335°"
        Me.lblFrontCCW.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ctlNorvinixLimitsSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblFront)
        Me.Controls.Add(Me.btRearCW)
        Me.Controls.Add(Me.lblRearCW)
        Me.Controls.Add(Me.btRearCCW)
        Me.Controls.Add(Me.lblRearCCW)
        Me.Controls.Add(Me.btFrontCW)
        Me.Controls.Add(Me.lblFrontCW)
        Me.Controls.Add(Me.btFrontCCW)
        Me.Controls.Add(Me.lblFrontCCW)
        Me.Name = "ctlNorvinixLimitsSetup"
        Me.Size = New System.Drawing.Size(529, 235)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblFront As System.Windows.Forms.Label
    Friend WithEvents btRearCW As System.Windows.Forms.Button
    Friend WithEvents lblRearCW As System.Windows.Forms.Label
    Friend WithEvents btRearCCW As System.Windows.Forms.Button
    Friend WithEvents lblRearCCW As System.Windows.Forms.Label
    Friend WithEvents btFrontCW As System.Windows.Forms.Button
    Friend WithEvents lblFrontCW As System.Windows.Forms.Label
    Friend WithEvents btFrontCCW As System.Windows.Forms.Button
    Friend WithEvents lblFrontCCW As System.Windows.Forms.Label

End Class
