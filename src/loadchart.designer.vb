<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class LoadChart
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.btnDrawLoadChart = New System.Windows.Forms.Button
        Me.txtSlewAngle = New System.Windows.Forms.TextBox
        Me.lblSlewAngle = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.txtMachineInfo = New System.Windows.Forms.TextBox
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.SystemColors.Control
        Me.Chart1.BorderlineWidth = 10
        ChartArea1.AxisX.LineWidth = 2
        ChartArea1.AxisX.Title = "Radius (cm)"
        ChartArea1.AxisY.Title = "Height (cm)"
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 88.31116!
        ChartArea1.Position.Width = 60.0!
        ChartArea1.Position.X = 3.0!
        ChartArea1.Position.Y = 8.688845!
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(12, 12)
        Me.Chart1.Name = "Chart1"
        Series1.BorderWidth = 3
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.MarkerBorderWidth = 5
        Series1.MarkerColor = System.Drawing.Color.Lime
        Series1.Name = "HIghestReachableLiftPoints"
        Series2.BorderWidth = 3
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.Name = "LowestReachableLiftPoints"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(1000, 450)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        Title1.Name = "Reachable points for Target Load"
        Title1.Text = "Reachable points for Target Load"
        Me.Chart1.Titles.Add(Title1)
        '
        'btnDrawLoadChart
        '
        Me.btnDrawLoadChart.BackColor = System.Drawing.SystemColors.Control
        Me.btnDrawLoadChart.Location = New System.Drawing.Point(1018, 90)
        Me.btnDrawLoadChart.Name = "btnDrawLoadChart"
        Me.btnDrawLoadChart.Size = New System.Drawing.Size(75, 41)
        Me.btnDrawLoadChart.TabIndex = 1
        Me.btnDrawLoadChart.Text = "Draw Load Chart"
        Me.btnDrawLoadChart.UseVisualStyleBackColor = False
        '
        'txtSlewAngle
        '
        Me.txtSlewAngle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlewAngle.Location = New System.Drawing.Point(1018, 28)
        Me.txtSlewAngle.Name = "txtSlewAngle"
        Me.txtSlewAngle.Size = New System.Drawing.Size(75, 32)
        Me.txtSlewAngle.TabIndex = 144
        Me.txtSlewAngle.Text = "0.5"
        Me.txtSlewAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSlewAngle
        '
        Me.lblSlewAngle.AutoSize = True
        Me.lblSlewAngle.Location = New System.Drawing.Point(1026, 12)
        Me.lblSlewAngle.Name = "lblSlewAngle"
        Me.lblSlewAngle.Size = New System.Drawing.Size(60, 13)
        Me.lblSlewAngle.TabIndex = 147
        Me.lblSlewAngle.Text = "Slew Angle"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.SystemColors.Control
        Me.btnExit.Location = New System.Drawing.Point(1018, 421)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 41)
        Me.btnExit.TabIndex = 148
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Location = New System.Drawing.Point(1018, 148)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 41)
        Me.btnClear.TabIndex = 149
        Me.btnClear.Text = "Clear Load Chart"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'txtMachineInfo
        '
        Me.txtMachineInfo.BackColor = System.Drawing.Color.White
        Me.txtMachineInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMachineInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineInfo.Location = New System.Drawing.Point(719, 105)
        Me.txtMachineInfo.Multiline = True
        Me.txtMachineInfo.Name = "txtMachineInfo"
        Me.txtMachineInfo.Size = New System.Drawing.Size(277, 342)
        Me.txtMachineInfo.TabIndex = 152
        '
        'LoadChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ClientSize = New System.Drawing.Size(1103, 475)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtMachineInfo)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblSlewAngle)
        Me.Controls.Add(Me.txtSlewAngle)
        Me.Controls.Add(Me.btnDrawLoadChart)
        Me.Controls.Add(Me.Chart1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoadChart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LoadChart"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents btnDrawLoadChart As System.Windows.Forms.Button
    Friend WithEvents txtSlewAngle As System.Windows.Forms.TextBox
    Friend WithEvents lblSlewAngle As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents txtMachineInfo As System.Windows.Forms.TextBox
End Class
