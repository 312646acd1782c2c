Imports System.Drawing

' The RockyR2 efficiency tool's result charts (drawn on the chart stand-in).
Public Class EfficiencyChartTests

    <Fact>
    Public Sub UpdateChartsPlotsTheSweepAndScalesTheAxes()
        Dim pout(56), efficiency(56), tcase(56) As Single
        For i = 0 To 56
            pout(i) = i * 0.5F
            efficiency(i) = 0.9F
            tcase(i) = 30 + i
        Next
        Dim share As New List(Of Single) From {10, 20, 30, 20, 15, 5}
        Using f As New ElviNex.RockyR2EfficiencyResultCharts()
            f.UpdateCharts(pout, efficiency, tcase, share, share, share, {False, True, False, False, False, False})
            Dim chart = f.chtTotalEfficiencyTcase
            Assert.Equal(57, chart.Series("Total Efficiency").Points.Count)
            Assert.Equal(90.0, chart.Series("Total Efficiency").Points(0).YValues(0), 3)
            ' 28 W rounds up to the next multiple of 5; 86 degrees gives 100, raised to the 125 limit
            Assert.Equal(30.0, chart.ChartAreas(0).AxisX.Maximum)
            Assert.Equal(125.0, chart.ChartAreas(0).AxisY2.Maximum)
            Assert.Equal(7, chart.Series("Max Junction Temperature").Points.Count)
            ' a disabled channel is left out, and the others keep their own name and colour
            Dim slices = f.chtOutputPowerPercentage.Series("Output Power Percentage").Points
            Assert.Equal(5, slices.Count)
            Assert.Equal("SWC", slices(1).LegendText)
            Assert.Equal(Color.LightYellow, slices(1).Color)
            f.Show()
            Using bmp As New Bitmap(chart.Width, chart.Height)
                chart.DrawToBitmap(bmp, New Rectangle(0, 0, chart.Width, chart.Height))
            End Using
        End Using
    End Sub
End Class
