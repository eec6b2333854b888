' Plots the highest and lowest reachable radius-height curves for one slew angle on Chart1.
' DrawLoadChart reads the angle, asks Form1 to fill two point lists, and adds each list as a thick
' line series after clearing the old ones. It runs when the form loads and when the draw button is
' pushed, and the clear button empties the chart.
Imports MelviVik.Form1
Public Class LoadChart

    Dim SlewAngle As Double = 0

    Private Sub btnDrawLoadChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrawLoadChart.Click
        DrawLoadChart() ' on button pushed
    End Sub


    Private Sub DrawLoadChart()

        ' Static lists keep their contents between calls, so each draw reuses the same two list
        ' objects that the Form1 finders fill.
        Static HighestReachablePoints As New Generic.List(Of ReachableLiftPoint)
        Static lowestReachablePoints As New Generic.List(Of ReachableLiftPoint)
        Dim ReachableTargetPoint As ReachableLiftPoint
        Dim chtSeries As System.Windows.Forms.DataVisualization.Charting.Series


        ' Val reads a leading number, so empty or non-numeric text plots at slew angle 0.
        SlewAngle = Val(txtSlewAngle.Text)


        Form1.FindHighestReachablePointsAtSlewAngle(SlewAngle, HighestReachablePoints)

        Form1.FindLowestReachablePointsAtSlewAngle(SlewAngle, lowestReachablePoints)


        ' Step through highest Reachable list at this Slew Angle 
        With Chart1
            ' Any nonzero count counts as True, so earlier curves are removed and each draw
            ' replaces them with the two new series.
            If .Series.Count Then
                .Series.Clear()
                .Series.Invalidate()
            End If

            ' The series name uses the raw text, not the parsed angle, so "30deg" labels the curve
            ' while 30 is used for the points.
            chtSeries = .Series.Add("Highest Reachable @ " & txtSlewAngle.Text)
            chtSeries.ChartType = DataVisualization.Charting.SeriesChartType.Line
            chtSeries.BorderWidth = 3

            For Each ReachableTargetPoint In HighestReachablePoints   ' draw the HighestReachablePoints
                chtSeries.Points.AddXY(ReachableTargetPoint.Radius, ReachableTargetPoint.Height)
            Next
            chtSeries = Nothing

            chtSeries = .Series.Add("Lowest Reachable @ " & txtSlewAngle.Text)
            chtSeries.BorderWidth = 3
            chtSeries.ChartType = DataVisualization.Charting.SeriesChartType.Line

            For Each ReachableTargetPoint In lowestReachablePoints   ' draw the lowestReachablePoints

                chtSeries.Points.AddXY(ReachableTargetPoint.Radius, ReachableTargetPoint.Height)
            Next
            chtSeries = Nothing
        End With

    End Sub


    ''' <summary>
    ''' DrawLoadChart parses the text again itself, so this update alone does not redraw the chart.
    ''' </summary>
    Private Sub txtSlewAngle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSlewAngle.TextChanged
        SlewAngle = Val(txtSlewAngle.Text)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()


    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        With Chart1
            .Series.Clear()
            .Series.Invalidate()

        End With

    End Sub


    Private Sub LoadChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Chart1
            .Series.Clear()
            .Series.Invalidate()

        End With
        DrawLoadChart()
        ' The machine details are copied after the first draw, from txtResult1 in Form1.
        txtMachineInfo.Text = txtResult1

    End Sub
End Class
