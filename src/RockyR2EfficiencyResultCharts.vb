''' <summary>
''' Shows efficiency results in a window: one chart plots total efficiency and the tcase values
''' against output power on two Y axes, and three pie or doughnut charts split output power and
''' power loss across up to six sections. Callers push data in through UpdateCharts and UpdateData.
''' Each call rebuilds its series and titles from scratch, so repeated calls replace the previous
''' results instead of adding to them. When the user closes the window it is hidden rather than
''' closed, so the same instance and its charts can be shown again, and efficiencyChartShown follows
''' that visibility.
''' </summary>
Public Class RockyR2EfficiencyResultCharts
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Set True by the Shown handler and back to False when a user close is turned into a hide, so
    ''' other code can read it to tell whether this window is currently on screen.
    ''' </summary>
    Public efficiencyChartShown As Boolean = False

    '======================================================================================================================
    'DESCRIPTION:
    'Update efficiency charts
    'PARAMETERS:
    'pout: array holding pout value for all the sweeps
    'efficiency: array holding efficiency value for all the sweeps
    'tcase: array holding tcase value for all the sweeps
    'RETURN: NONE
    '======================================================================================================================
    Public Sub UpdateCharts(ByVal pout() As Single, ByVal efficiency() As Single, ByVal tcase() As Single, _
                            ByVal poutPercent As List(Of Single), ByVal plossFullOutputPower As List(Of Single), _
                            ByVal plossFullOutputPowerPercent As List(Of Single), ByVal sectionDisabled() As Boolean)
        'Total Efficiency Pout_total / Pin_total vs. Output Power (Pout_total) Chart
        'Clear legends
        Me.chtTotalEfficiencyTcase.Series.Clear()

        'Add legend to the chart
        Me.chtTotalEfficiencyTcase.Series.Add("Total Efficiency")
        With Me.chtTotalEfficiencyTcase.Series("Total Efficiency")
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .BorderColor = Color.Blue
            .Color = Color.Blue
            .BorderWidth = 3
            .YAxisType = DataVisualization.Charting.AxisType.Primary
        End With

        'Assign value to the chart
        For lnCount As Integer = 0 To 87 - 31
            ' Plots exactly 57 points, indexes 0 through 56, so pout and efficiency must each hold
            ' at least 57 elements. Efficiency arrives as a fraction and is scaled to percent
            ' here, for example 0.915 becomes 91.5.
            Me.chtTotalEfficiencyTcase.Series("Total Efficiency").Points.AddXY(pout(lnCount), efficiency(lnCount) * 100.0F)
        Next

        'X-Axis
        With Me.chtTotalEfficiencyTcase.ChartAreas(0)
            .AxisX.Minimum = 0
            ' Rounds the largest pout up to the next multiple of 5 strictly above it. The \
            ' operator converts the value to a whole number first, so a maximum of 47.3 gives 47 \
            ' 5 = 9, plus 1 is 10, times 5 is 50. An exact 45 also gives 50.
            .AxisX.Maximum = (Me.chtTotalEfficiencyTcase.Series("Total Efficiency").Points.FindMaxByValue("X", 0).XValue \ 5 + 1) * 5
            .AxisX.Interval = 5
            .AxisX.MinorGrid.Enabled = True
            .AxisX.MinorGrid.LineColor = Color.LightGray
        End With

        'Y-Axis
        With Me.chtTotalEfficiencyTcase.ChartAreas(0)
            ' The primary axis is fixed at 60 to 100 percent regardless of the data, so efficiency
            ' points below 60 percent fall outside the plotted range.
            .AxisY.Minimum = 60
            .AxisY.Maximum = 100
            .AxisY.Interval = 5
            ' Shows labels as whole-number percentages such as 85%, because the plotted values
            ' were already multiplied by 100.
            .AxisY.LabelStyle.Format = "{#'%'}"
            .AxisY.MinorGrid.Enabled = True
            .AxisY.MinorGrid.LineColor = Color.LightGray
            .AxisY.Title = "Total Efficiency Pout_total/Pin_total"
        End With

        'Tcase - Ta vs. Output Power (Pout_total) Chart
        'Clear legends
        Me.chtTotalEfficiencyTcase.Legends.Clear()

        'Add legend to the chart
        Me.chtTotalEfficiencyTcase.Series.Add("Junction Temperature")
        With Me.chtTotalEfficiencyTcase.Series("Junction Temperature")
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .BorderColor = Color.Red
            .Color = Color.Red
            .BorderWidth = 3
            .YAxisType = DataVisualization.Charting.AxisType.Secondary
        End With

        'Assign value to the chart
        For lnCount As Integer = 0 To 87 - 31
            ' Uses the same 57 pout X values as the efficiency series, so tcase needs at least 57
            ' elements too. These points are drawn against the secondary Y axis.
            Me.chtTotalEfficiencyTcase.Series("Junction Temperature").Points.AddXY(pout(lnCount), tcase(lnCount))
        Next

        'Secondary Y-Axis
        With Me.chtTotalEfficiencyTcase.ChartAreas(0)
            .AxisY2.Minimum = 0
            ' Rounds the largest tcase value up to the next multiple of 20, then raises it to at
            ' least 125 so the dashed 125 line below always fits. A maximum of 93.4 gives 93 \ 20
            ' = 4, plus 1 is 5, times 20 is 100, which is raised to 125. A maximum of 131 gives
            ' 140.
            .AxisY2.Maximum = (Me.chtTotalEfficiencyTcase.Series("Junction Temperature").Points.FindMaxByValue("Y", 0).YValues(0) \ 20 + 1) * 20
            If (.AxisY2.Maximum < 125) Then
                .AxisY2.Maximum = 125
            End If
            .AxisY2.Interval = 20
            .AxisY2.MajorGrid.Enabled = False
            .AxisY2.MajorTickMark.Enabled = True
            .AxisY2.MinorGrid.Enabled = False
            .AxisY2.MinorTickMark.Enabled = False
            .AxisY2.Title = "Junction Temperature"
        End With

        'Add line for Max Junction Temperature
        'Clear legends
        Me.chtTotalEfficiencyTcase.Legends.Clear()
        'Add legend to the chart
        Me.chtTotalEfficiencyTcase.Series.Add("Max Junction Temperature")
        With Me.chtTotalEfficiencyTcase.Series("Max Junction Temperature")
            .ChartType = DataVisualization.Charting.SeriesChartType.StepLine
            .BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
            .BorderColor = Color.Red
            .Color = Color.Red
            .BorderWidth = 2
            .YAxisType = DataVisualization.Charting.AxisType.Secondary
        End With
        ' Draws a flat dashed line at 125 across the whole X range by adding a point at every
        ' multiple of 5 from 0 to the X maximum. This must run after the X maximum is set. Because
        ' that maximum is a multiple of 5, the last point lands on the right edge; for a maximum
        ' of 50 there are 11 points.
        For lnCount As Integer = 0 To Me.chtTotalEfficiencyTcase.ChartAreas(0).AxisX.Maximum
            If (lnCount Mod 5 = 0) Then
                Me.chtTotalEfficiencyTcase.Series("Max Junction Temperature").Points.AddXY(lnCount, 125)
            End If
        Next

        'Add legend
        Me.chtTotalEfficiencyTcase.Legends.Add("Legend1")
        ' The legend is cleared twice above and added only here, after all three series exist, so
        ' a single legend docked below the plot lists them all.
        Me.chtTotalEfficiencyTcase.Legends(0).Docking = DataVisualization.Charting.Docking.Bottom

        'Output Power (Pout_total) vs. Output Power Percentage
        'Clear legends and marks
        Me.chtOutputPowerPercentage.Series.Clear()
        Me.chtOutputPowerPercentage.Titles.Clear()

        ' pieColors and labelText are indexed by section position, which is the position in
        ' sectionDisabled. All three breakdown charts use them, so a section keeps the same color
        ' and name in every chart.
        Dim pieColors As Color() = {Color.Thistle, Color.DarkMagenta, Color.LightYellow, Color.PaleTurquoise, Color.LightSalmon, Color.LightGreen}
        Dim labelText As String() = {"SWA", "SWB", "SWC", "SWD", "LDO", "Controller"}
        'Add legend to the chart
        Me.chtOutputPowerPercentage.Series.Add("Output Power Percentage")
        'Series type Pie
        Me.chtOutputPowerPercentage.Series("Output Power Percentage").ChartType = DataVisualization.Charting.SeriesChartType.Pie
        Me.chtOutputPowerPercentage.Titles.Add("Output Power Percentage")
        Me.chtOutputPowerPercentage.Series("Output Power Percentage")("PieLabelStyle") = "Outside"
        Me.chtOutputPowerPercentage.Titles(0).Font = New Font("Lucida Sans", 9.0F, FontStyle.Bold)
        Dim index As Integer = 0
        ' sectionDisabled decides which sections appear. index counts only the points actually
        ' added, so it is used to style the newest point, while lnCount picks the data, color and
        ' label. For example, with only the second section disabled, SWA becomes point 0 and SWC
        ' becomes point 1 in LightYellow. sectionDisabled must have at most six entries to match
        ' the color and label arrays, and poutPercent must cover the same positions.
        For lnCount As Integer = 0 To sectionDisabled.Count - 1
            If (sectionDisabled(lnCount) = False) Then
                Me.chtOutputPowerPercentage.Series("Output Power Percentage").Points.Add(New Double() {poutPercent(lnCount), poutPercent(lnCount)})
                With Me.chtOutputPowerPercentage.Series("Output Power Percentage")
                    .Points(index).Color = pieColors(lnCount)
                    .Points(index).LegendText = labelText(lnCount)
                    .Points(index).IsValueShownAsLabel = True
                    .Points(index).LabelFormat = "{#0.00'%'}"
                    ' These custom properties style the connector lines that join each slice to
                    ' its label, which is drawn outside the pie because of the PieLabelStyle
                    ' setting above.
                    .Points(index)("PieLineColor") = "Black"
                    .Points(index)("LabelsHorizontalLineSize") = "0.5"
                    .Points(index)("LabelsRadialLineSize") = "0.5"
                    .Points(index).BorderWidth = 2
                    .Points(index).Font = New Font("Lucida Sans", 8.0F, FontStyle.Bold)
                End With
                index = index + 1
            End If
        Next

        'Channel Power Loss Full Power Graph
        'Clear legends and marks
        Me.chtPlossFullPower.Series.Clear()
        Me.chtPlossFullPower.Titles.Clear()

        'Add legend to the chart
        Me.chtPlossFullPower.Series.Add("Power Loss Full Power")
        'Series type Doughnut
        Me.chtPlossFullPower.Series("Power Loss Full Power").ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        Me.chtPlossFullPower.Series("Power Loss Full Power")("PieLabelStyle") = "Outside"
        Me.chtPlossFullPower.Titles.Add("Channel Power Loss At Full Output Power")
        Me.chtPlossFullPower.Titles(0).Font = New Font("Lucida Sans", 9.0F, FontStyle.Bold)
        'Assign values to the chart
        index = 0
        ' Uses the same enable filter and fresh index counter as the output pie, so the two charts
        ' show the same sections in the same order. Values are plotted as given and labelled in
        ' watts.
        For lnCount As Integer = 0 To sectionDisabled.Count - 1
            If (sectionDisabled(lnCount) = False) Then
                Me.chtPlossFullPower.Series("Power Loss Full Power").Points.Add(New Double() {plossFullOutputPower(lnCount), plossFullOutputPower(lnCount)})
                With Me.chtPlossFullPower.Series("Power Loss Full Power")
                    .Points(index).Color = pieColors(lnCount)
                    .Points(index).LegendText = labelText(lnCount)
                    .Points(index).IsValueShownAsLabel = True
                    .Points(index).LabelFormat = "{#0.00'W'}"
                    .Points(index)("PieLineColor") = "Black"
                    .Points(index)("LabelsHorizontalLineSize") = "0.5"
                    .Points(index)("LabelsRadialLineSize") = "0.5"
                    .Points(index).BorderWidth = 2
                    .Points(index).Font = New Font("Lucida Sans", 8.0F, FontStyle.Bold)
                End With
                index = index + 1
            End If
        Next

        'Channel Power Loss Percentage Graph
        'Clear legends and marks
        Me.chtPlossFullPowerPercentage.Series.Clear()
        Me.chtPlossFullPowerPercentage.Titles.Clear()

        'Add legend to the chart
        Me.chtPlossFullPowerPercentage.Series.Add("Power Loss Percentage")
        'Series type Pie
        Me.chtPlossFullPowerPercentage.Series("Power Loss Percentage").ChartType = DataVisualization.Charting.SeriesChartType.Pie
        Me.chtPlossFullPowerPercentage.Titles.Add("Power Loss Percentage")
        Me.chtPlossFullPowerPercentage.Series("Power Loss Percentage")("PieLabelStyle") = "Outside"
        Me.chtPlossFullPowerPercentage.Titles(0).Font = New Font("Lucida Sans", 9.0F, FontStyle.Bold)

        'Assign values to the chart
        index = 0
        ' Same filtering as the other two charts, so plossFullOutputPowerPercent must be indexable
        ' at every enabled section position. Labels show two decimals with a percent sign.
        For lnCount As Integer = 0 To sectionDisabled.Count - 1
            If (sectionDisabled(lnCount) = False) Then
                Me.chtPlossFullPowerPercentage.Series("Power Loss Percentage").Points.Add(New Double() {plossFullOutputPowerPercent(lnCount), plossFullOutputPowerPercent(lnCount)})
                With Me.chtPlossFullPowerPercentage.Series("Power Loss Percentage")
                    .Points(index).Color = pieColors(lnCount)
                    .Points(index).LegendText = labelText(lnCount)
                    .Points(index).IsValueShownAsLabel = True
                    .Points(index).LabelFormat = "{#0.00'%'}"
                    .Points(index)("PieLineColor") = "Black"
                    .Points(index)("LabelsHorizontalLineSize") = "0.5"
                    .Points(index)("LabelsRadialLineSize") = "0.5"
                    .Points(index).BorderWidth = 2
                    .Points(index).Font = New Font("Lucida Sans", 8.0F, FontStyle.Bold)
                End With
                index = index + 1
            End If
        Next

    End Sub

    '======================================================================================================================
    'DESCRIPTION:
    'Update max output power, junction temperature, Pdiss and Absolute Max Pdiss
    'PARAMETERS:
    'maxOutputPower: max output power
    'maxJunctionTemp: max junction temperature
    'maxPdiss: max power dissipation
    'RETURN: NONE
    '======================================================================================================================
    Public Sub UpdateData(ByVal ta As Integer, ByVal airFlow As Integer, ByVal maxOutputPower As Single, _
                          ByVal maxJunctionTemp As Single, ByVal Pdiss As Single, ByVal maxPdiss As Single)
        ' All four readouts are shown with two decimals, for example 12.5 displays as 12.50.
        Me.txtMaxOutputPower.Text = Format(maxOutputPower, "#0.00")
        Me.txtTempJunction.Text = Format(maxJunctionTemp, "#0.00")
        Me.txtPdiss.Text = Format(Pdiss, "#0.00")
        Me.txtMaxDiss.Text = Format(maxPdiss, "#0.00")
        ' ta and airFlow are whole numbers joined straight into one caption, for example "Ta =
        ' 25°C    AirFlow = 200LFM".
        Me.lblTaAirFlow.Text = "Ta = " & ta & "°C    AirFlow = " & airFlow & "LFM"
    End Sub

    '======================================================================================================================
    'DESCRIPTION:
    'Don't close form
    'PARAMETERS:
    'RETURN: NONE
    '======================================================================================================================
    Private Sub RockyR2EfficiencyResultCharts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user is cancelled and turned into a hide, which keeps this
        ' instance and its chart data for later display. Other close reasons are not cancelled, so
        ' the form can still close when the application exits.
        If (e.CloseReason = CloseReason.UserClosing) Then
            e.Cancel = True
            Me.Hide()
            efficiencyChartShown = False
        End If
    End Sub

    ''' <summary>
    ''' Marks the window as visible when the Shown event fires; the FormClosing handler clears the
    ''' flag again when it hides the window.
    ''' </summary>
    Private Sub RockyR2EfficiencyResultCharts_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        efficiencyChartShown = True
    End Sub
End Class
