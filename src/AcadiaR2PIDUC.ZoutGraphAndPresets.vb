' Draws a log-frequency output-impedance chart on picZoutPlot and handles saving, loading and
' copying of PID presets. The grid routine clears the surface and labels two vertical scales:
' closed-loop on the right in 0.001 steps and open-loop on the left in 0.005 steps. The two curve
' routines then plot 270 samples of ZoutGain (green) and ZoutOL (red) onto that grid, so the grid
' must be drawn first or it erases them. All three recompute the same borders and the same
' three-decade x layout independently, so a change to one layout constant must be made in every
' routine. The preset buttons move PID coefficients and per-loop FC register values between the
' numeric controls, the device registers and the preset slot picked by trkPreset.
Partial Public Class AcadiaR2PIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Draws only the frame, scales and grid. The y scales come from ZoutMax and ZoutOLMax, so each
    ''' must be positive to give at least one interval. Otherwise the later spacing divisions divide
    ''' by zero.
    ''' </summary>
    Private Sub DrawZoutGridLines(ByVal gZout As Graphics)
        Dim i As Integer
        Dim j As Integer
        'margins of the rectangle formed by the lines
        Dim BorderLeft As Single = 45
        Dim BorderRight As Single = 45
        Dim BorderBottomLoopBalanceGraph As Single = 40
        Dim BorderTop As Single = 30
        'declare color and style(dotted lines here)
        Dim dashValuesLoop1 As Single() = {12, 6}
        Dim vertical_lines_loop1 As New Pen(Color.Green, 1)
        vertical_lines_loop1.DashStyle = System.Drawing.Drawing2D.DashStyle.Custom
        vertical_lines_loop1.DashPattern = dashValuesLoop1
        Dim vertical_lines_loop2 As New Pen(Color.Coral, 1)
        Dim dashValuesLoop2 As Single() = {6, 3}
        vertical_lines_loop2.DashStyle = System.Drawing.Drawing2D.DashStyle.Custom
        vertical_lines_loop2.DashPattern = dashValuesLoop2
        Dim vertical_lines_second_order As New Pen(Color.DarkGray, 1)
        Dim vertical_lines_first_order As New Pen(Color.Gray, 1)
        Dim challis As New Pen(Color.Black, 1)
        Dim OriginXCoor As Integer  'as we are doing log graphing we need to assume something as 0 so lets take this 10^0 also for as 10^1kHz
        Dim labelXCoor As Single
        Dim minorIntervalsOL As Integer
        'create a different font for different xies
        Dim fontdefault As New Font("Arial", 8, FontStyle.Regular)
        Dim fontx As New Font("Arial", 10, FontStyle.Regular)
        Dim fonty As New Font("Arial", 8, FontStyle.Regular)
        Dim fonttitle As New Font("Arial", 10, FontStyle.Bold)
        Dim freqcoorscalculatevariable As Integer
        Dim titleFormat As StringFormat = New StringFormat
        titleFormat.Alignment = StringAlignment.Center
        titleFormat.LineAlignment = StringAlignment.Center

        ' Clearing here wipes anything drawn earlier on gZout, which is why the curve routines are
        ' called after this one.
        gZout.Clear(Color.White)

        ' draw axis
        gZout.DrawLine(challis, BorderLeft, BorderTop, picZoutPlot.Width - BorderRight, BorderTop) 'top left to top right border
        gZout.DrawLine(challis, BorderLeft, picZoutPlot.Height - BorderBottomLoopBalanceGraph, picZoutPlot.Width - BorderRight, picZoutPlot.Height - BorderBottomLoopBalanceGraph) ' botom left to bottom right border
        gZout.DrawLine(challis, BorderLeft, picZoutPlot.Height - BorderBottomLoopBalanceGraph, BorderLeft, BorderTop) 'bottom left to top left border
        gZout.DrawLine(challis, picZoutPlot.Width - BorderRight, BorderTop, picZoutPlot.Width - BorderRight, picZoutPlot.Height - BorderBottomLoopBalanceGraph) 'top right to bottom right border

        ' Plot area between the borders; every vertical position below is a fraction of this
        ' height measured up from the bottom border.
        Dim plotAreaHeight As Single = picZoutPlot.Height - (BorderBottomLoopBalanceGraph + BorderTop)
        Dim plotAreaWidth As Single = picZoutPlot.Width - (BorderLeft + BorderRight)

        ' One right-hand interval per 0.001 of ZoutMax, rounded up so the top label is at or above
        ' the data maximum: ZoutMax 0.0042 gives 5 intervals labelled 0.000 to 0.005.
        Dim minorIntervals As Integer = CInt(Math.Ceiling(ZoutMax / 1.0E-03))
        Dim volSpacing As Single = plotAreaHeight / minorIntervals
        Dim freqSpacing As Single = plotAreaWidth / 3
        Dim voltCoord As Single = picZoutPlot.Height - BorderBottomLoopBalanceGraph - 2

        'GAIN
        For i = 0 To minorIntervals
            ' Labels sit just right of the right border, shifted up 6 px so the text is roughly
            ' centred on its grid height.
            gZout.DrawString(Format(i * 1.0E-03, "0.000"), fontx, Brushes.Green, picZoutPlot.Width - BorderRight + 3, voltCoord - 6)
            voltCoord -= volSpacing 'see if you are not starting to drift it is normal to drift! low quality pictures and floats and stuff :)
        Next

        ' Legend positions are fixed pixel offsets, not derived from the control width.
        gZout.DrawString("Green : Closed Loop (Ω)", fontTitle, Brushes.Green, 350, 7)
        gZout.DrawString("Red : Open Loop (Ω)", fontTitle, Brushes.Red, 90, 7)


        'Draw titles
        gZout.RotateTransform(270)
        gZout.TranslateTransform(9, BorderTop + CInt(plotAreaHeight / 2), System.Drawing.Drawing2D.MatrixOrder.Append) 'top left corner
        gZout.DrawString("", fontTitle, Brushes.Green, 0, 3, titleFormat)
        gZout.ResetTransform()

        gZout.RotateTransform(90)
        gZout.TranslateTransform((picZoutPlot.Width - 10), BorderTop + CInt(plotAreaHeight / 2), System.Drawing.Drawing2D.MatrixOrder.Append) 'top left corner
        gZout.DrawString("", fontTitle, Brushes.Blue, 0, 3, titleFormat)
        gZout.ResetTransform()

        ' The open-loop scale steps by 0.005, so the count of 0.001 steps is divided by 5 and
        ' rounded up. For ZoutOLMax 0.012: 12 steps, 12/5 = 2.4, so 3 intervals labelled 0.000,
        ' 0.005, 0.010 and 0.015.
        minorIntervalsOL = CInt(Math.Ceiling(ZoutOLMax / 1.0E-03))
        ' The / operator is floating division here, so Math.Ceiling sees 2.4 and not a truncated
        ' integer.
        minorIntervalsOL = CInt(Math.Ceiling(minorIntervalsOL / 5))
        volSpacing = plotAreaHeight / minorIntervalsOL
        voltCoord = picZoutPlot.Height - BorderBottomLoopBalanceGraph - 2
        'GAIN
        For i = 0 To minorIntervalsOL
            gZout.DrawString(Format(i * 5.0E-03, "0.000"), fontx, Brushes.Red, 5, voltCoord - 6)
            voltCoord -= volSpacing 'see if you are not starting to drift it is normal to drift! low quality pictures and floats and stuff :)
        Next

        'draw margin lines/ vertical lines 1st order
        freqSpacing = plotAreaWidth / 3

        ' Minor Intervals
        freqcoorscalculatevariable = (BorderLeft + (freqSpacing))
        ' Two solid lines at one third and two thirds of the width mark the decade boundaries; the
        ' outer frame supplies the other two.
        For i = 0 To 1
            gZout.DrawLine(vertical_lines_first_order, freqcoorscalculatevariable, picZoutPlot.Height - BorderBottomLoopBalanceGraph, freqcoorscalculatevariable, BorderTop)
            freqcoorscalculatevariable += CInt(freqSpacing)
        Next

        ' Major Intervals
        For i = 0 To 2
            ' Start x of decade i; the inner loop places the 2 to 9 sub-lines at log10(j) of the
            ' decade width. With freqSpacing 100, j = 2 lands 30 px and j = 5 lands 70 px past the
            ' decade start.
            OriginXCoor = (BorderLeft + CInt((freqSpacing * i)))
            For j = 2 To 9
                ' Integer assignment rounds each position to a whole pixel.
                freqcoorscalculatevariable = (OriginXCoor + CInt(Math.Log10(j) * freqSpacing))
                gZout.DrawLine(vertical_lines_second_order, freqcoorscalculatevariable, picZoutPlot.Height - BorderBottomLoopBalanceGraph, freqcoorscalculatevariable, BorderTop)
            Next
        Next

        'draw vertical labels 
        labelXCoor = BorderLeft - 6
        voltCoord = picZoutPlot.Height - BorderBottomLoopBalanceGraph + 5
        'the origin of the text highlights
        For i = 0 To 2
            ' CStr(10 ^ i) yields 1, 10 and 100, giving 1K, 10K and 100K at the three decade
            ' starts.
            gZout.DrawString(CStr(10 ^ i) & "K", fontx, Brushes.Black, labelXCoor, voltCoord)
            ' Each step advances 3 px less than a decade, so later labels drift left by a
            ' cumulative 3 px per step to stay roughly centred on their lines.
            labelXCoor += freqSpacing - 3
        Next
        ' After three steps labelXCoor is at the right edge, where the fourth label 1M is placed.
        gZout.DrawString("1M", fontx, Brushes.Black, labelXCoor, voltCoord)

        'call procedure to draw the units
        gZout.DrawString("Freq (Hz)", fontTitle, Brushes.Black, BorderLeft + CInt(plotAreaWidth / 2) - 20, voltCoord + 10)

        ' Calculate Vertical Spacing for the Green Dashes
        Dim Pt1 As Point = New Point(BorderLeft + 3, picZoutPlot.Height - BorderBottomLoopBalanceGraph)
        ' The dashed lines are inset 3 px from each border so they do not overwrite the frame.
        Dim Pt2 As Point = New Point(picZoutPlot.Width - BorderRight - 3, picZoutPlot.Height - BorderBottomLoopBalanceGraph)
        ' Same spacing as the right-hand labels, so each green dash lies on one closed-loop label
        ' height. The loop skips the bottom and top, which are frame lines, drawing minorIntervals
        ' - 1 lines.
        Dim VertSpacing As Single = plotAreaHeight / minorIntervals
        Dim L1 As Point = New Point(Pt1.X, Pt1.Y - VertSpacing)
        Dim L2 As Point = New Point(Pt2.X, Pt1.Y - VertSpacing)
        'Add a distance of Pixel Ratio
        For i = 1 To minorIntervals - 1
            ' Point stores integer coordinates, so each subtraction of VertSpacing is rounded;
            ' rows may wander a pixel from the label positions computed in Single.
            gZout.DrawLine(vertical_lines_loop1, L1, L2)
            L1.Y -= VertSpacing
            L2.Y -= VertSpacing
        Next i

        'GAIN
        ' Calculate Vertical Spacing for the Coral Dashes
        Pt1 = New Point(BorderLeft + 3, picZoutPlot.Height - BorderBottomLoopBalanceGraph)
        Pt2 = New Point(picZoutPlot.Width - BorderRight - 3, picZoutPlot.Height - BorderBottomLoopBalanceGraph)
        ' Coral dashes follow the open-loop scale instead, one per 0.005 step, again omitting
        ' bottom and top.
        VertSpacing = plotAreaHeight / minorIntervalsOL
        L1 = New Point(Pt1.X, Pt1.Y - VertSpacing)
        L2 = New Point(Pt2.X, Pt1.Y - VertSpacing)
        'Add a distance of Pixel Ratio
        For i = 1 To minorIntervalsOL - 1
            gZout.DrawLine(vertical_lines_loop2, L1, L2)
            L1.Y -= VertSpacing
            L2.Y -= VertSpacing
        Next i

        ' Pens, fonts and the format are created per call, so they are released here to avoid
        ' leaking GDI handles on every redraw.
        vertical_lines_loop1.Dispose()
        vertical_lines_loop2.Dispose()
        vertical_lines_second_order.Dispose()
        vertical_lines_first_order.Dispose()
        challis.Dispose()
        fontdefault.Dispose()
        fontx.Dispose()
        fonty.Dispose()
        fonttitle.Dispose()
        titleFormat.Dispose()

    End Sub

    ''' <summary>
    ''' Plots ZoutGain as a green polyline using the closed-loop scale that DrawZoutGridLines labels
    ''' on the right; call it after the grid. ZoutGain must hold at least 270 values, indices 0 to
    ''' 269.
    ''' </summary>
    Public Sub DrawZoutPhaseGainCurve(ByVal gZout As Graphics)
        Dim i As Integer
        Dim j As Integer

        Dim BorderLeft As Single = 45
        Dim BorderRight As Single = 45
        Dim BorderBottomLoopBalanceGraph As Single = 40
        Dim BorderTop As Single = 30

        Dim plotAreaHeight As Single = picZoutPlot.Height - (BorderTop + BorderBottomLoopBalanceGraph)
        Dim plotAreaWidth As Single = picZoutPlot.Width - (BorderLeft + BorderRight)
        Dim PixelRatio As Single = plotAreaWidth / 270
        ' Element 270 is never filled; only indices 0 to 269 are written and read.
        Dim cArray(270) As Integer
        Dim freqSpacing As Single = plotAreaWidth / 3

        Dim index As Integer = 0
        Dim borderedge As Integer
        ' Builds 90 x positions per decade, at log10(1 + j/10) of the decade width, i.e. at 1.0,
        ' 1.1, ..., 9.9 times the decade start. For j = 9, log10(1.9) ≈ 0.279, so with freqSpacing
        ' 100 the point is 28 px past the decade start.
        For i = 0 To 2
            borderedge = CInt(BorderLeft + Math.Round(freqSpacing * i))
            cArray(index) = borderedge
            index += 1
            For j = 1 To 89
                ' The last point of a decade, j = 89, is log10(9.9) ≈ 0.996 of the width, so it
                ' stops just short of the next decade's first point.
                cArray(index) = borderedge + CInt(Math.Round(Math.Log10(1 + CDbl(j) / 10) * freqSpacing))
                index += 1
            Next j
        Next i

        'GAIN
        Dim maxGain As Integer = CInt(Math.Ceiling(ZoutMax / 1.0E-03))
        ' Pixels per ohm so that full scale maxGain * 0.001 spans the plot height. Height 200 and
        ' maxGain 5 give 200 / 0.005 = 40000 px per ohm.
        Dim voltSF As Single = CSng(plotAreaHeight / (maxGain * 1.0E-03))
        Dim gainxCoord1 As Single = cArray(0)
        Dim gainxCoord2 As Single = cArray(1)
        ' Y grows downward, so the value is measured from the top of the scale: 0.002 with the
        ' numbers above gives (0.005 - 0.002) * 40000 + 30 = 150.
        Dim gainyCoord1 As Single = (maxGain * 1.0E-03 - ZoutGain(0)) * voltSF + BorderTop
        Dim gainyCoord2 As Single = (maxGain * 1.0E-03 - ZoutGain(1)) * voltSF + BorderTop
        Dim PhasePath As New System.Drawing.Drawing2D.GraphicsPath
        ' A segment is added only if both endpoints lie strictly inside the plot, so values at or
        ' beyond either edge are left out rather than clipped.
        Dim condition As Boolean = (gainyCoord1 > BorderTop And gainyCoord2 > BorderTop) And (gainyCoord1 < (picZoutPlot.Height - BorderBottomLoopBalanceGraph) And gainyCoord2 < (picZoutPlot.Height - BorderBottomLoopBalanceGraph))
        If condition Then
            PhasePath.AddLine(gainxCoord1, gainyCoord1, gainxCoord2, gainyCoord2)
        End If
        ' Each pass reuses the previous right endpoint as the new left endpoint, so only one new
        ' sample is converted per segment; i + 1 reaches 269 on the last pass.
        For i = 1 To 268
            gainxCoord1 = cArray(i)
            gainxCoord2 = cArray(i + 1)
            gainyCoord1 = gainyCoord2
            gainyCoord2 = (maxGain * 1.0E-03 - ZoutGain(i + 1)) * voltSF + BorderTop
            condition = (gainyCoord1 > BorderTop And gainyCoord2 > BorderTop) And (gainyCoord1 < (picZoutPlot.Height - BorderBottomLoopBalanceGraph) And gainyCoord2 < (picZoutPlot.Height - BorderBottomLoopBalanceGraph))
            If condition Then
                PhasePath.AddLine(gainxCoord1, gainyCoord1, gainxCoord2, gainyCoord2)
            End If
        Next

        ' Because AddLine appends to one open figure, GDI+ joins the last kept point to the next
        ' kept one, so a skipped stretch appears as a straight bridge rather than a gap.
        Dim GainPen As Pen = New Pen(Color.Green, 2)
        gZout.DrawPath(GainPen, PhasePath)
        GainPen.Dispose()
        PhasePath.Dispose()

    End Sub

    ''' <summary>
    ''' Plots ZoutOL in red against the open-loop scale that DrawZoutGridLines labels on the left,
    ''' using the same 270-point x layout as the closed-loop curve.
    ''' </summary>
    Public Sub DrawZoutLCCurve(ByVal gZout As Graphics)
        Dim i As Integer
        Dim j As Integer

        Dim BorderLeft As Single = 45
        Dim BorderRight As Single = 45
        Dim BorderBottomLoopBalanceGraph As Single = 40
        Dim BorderTop As Single = 30

        Dim plotAreaHeight As Single = picZoutPlot.Height - (BorderTop + BorderBottomLoopBalanceGraph)
        Dim plotAreaWidth As Single = picZoutPlot.Width - (BorderLeft + BorderRight)
        Dim PixelRatio As Single = plotAreaWidth / 270
        Dim cArray(270) As Integer
        Dim freqSpacing As Single = plotAreaWidth / 3
        Dim PhaseAlias As Boolean = False
        Dim index As Integer = 0
        Dim borderedge As Integer
        For i = 0 To 2
            borderedge = CInt(BorderLeft + Math.Round(freqSpacing * i))
            cArray(index) = borderedge
            index += 1
            For j = 1 To 89
                cArray(index) = borderedge + CInt(Math.Round(Math.Log10(1 + CDbl(j) / 10) * freqSpacing))
                index += 1
            Next j
        Next i

        ' Loop Compensation
        Dim loopCompSF As Single
        Dim maxLoopGain As Integer
        ' Full scale is ZoutOLMax rounded up to a whole 0.005. For 0.012: 12 steps of 0.001, then
        ' ceil(12 / 5) * 5 = 15, i.e. 0.015, the same top label the grid draws.
        maxLoopGain = CInt(Math.Ceiling(ZoutOLMax / 1.0E-03))
        maxLoopGain = CInt(Math.Ceiling(maxLoopGain / 5) * 5)

        ' Ohms to pixels, as for the closed-loop curve; height 200 over 0.015 gives about 13333 px
        ' per ohm.
        loopCompSF = CSng(plotAreaHeight / (maxLoopGain * 1.0E-03))

        Dim gainxCoord1 As Single = cArray(0)
        Dim gainxCoord2 As Single = cArray(1)
        ' ZoutOL must hold at least 270 values; indices 0 to 269 are read.
        Dim gainyCoord1 As Single = (maxLoopGain * 1.0E-03 - ZoutOL(0)) * loopCompSF + BorderTop
        Dim gainyCoord2 As Single = (maxLoopGain * 1.0E-03 - ZoutOL(1)) * loopCompSF + BorderTop
        Dim damencourt As New System.Drawing.Drawing2D.GraphicsPath
        Dim condition As Boolean = (gainyCoord1 > BorderTop And gainyCoord2 > BorderTop) And (gainyCoord1 < (picZoutPlot.Height - BorderBottomLoopBalanceGraph) And gainyCoord2 < (picZoutPlot.Height - BorderBottomLoopBalanceGraph))
        If condition Then
            damencourt.AddLine(gainxCoord1, gainyCoord1, gainxCoord2, gainyCoord2)
        End If
        ' Same sliding-segment walk and strict inside-plot test as the closed-loop curve.
        For i = 1 To 268
            gainxCoord1 = cArray(i)
            gainxCoord2 = cArray(i + 1)
            gainyCoord1 = gainyCoord2
            gainyCoord2 = (maxLoopGain * 1.0E-03 - ZoutOL(i + 1)) * loopCompSF + BorderTop
            condition = (gainyCoord1 > BorderTop And gainyCoord2 > BorderTop) And (gainyCoord1 < (picZoutPlot.Height - BorderBottomLoopBalanceGraph) And gainyCoord2 < (picZoutPlot.Height - BorderBottomLoopBalanceGraph))
            If condition Then
                damencourt.AddLine(gainxCoord1, gainyCoord1, gainxCoord2, gainyCoord2)
            Else
            End If
        Next

        ' Drawn on top of whatever is already on gZout, so the order of the two curve calls only
        ' decides which line covers the other.
        Dim LCpen As Pen = New Pen(Color.Red, 2)
        gZout.DrawPath(LCpen, damencourt)
        LCpen.Dispose()
        damencourt.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the selected preset number next to the track bar.
    ''' </summary>
    Private Sub trkPreset_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkPreset.Scroll
        lblPreset.Text = trkPreset.Value.ToString
    End Sub

    ''' <summary>
    ''' Stores the current PID controls and the live FC registers into the preset chosen on
    ''' trkPreset. Slot index is trkPreset.Value - 1, so a value of 1 writes slot 0 and the bar's
    ''' minimum must be at least 1.
    ''' </summary>
    Private Sub btnSavePID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePID.Click
        'Compensator Settings
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kp = CInt(nudKp.Value)
        ' CInt rounds each decimal control value to the nearest integer, ties going to the even
        ' number, before storing.
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Ki = CInt(nudKi.Value)
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kd = CInt(nudKd.Value)
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole1 = CInt(nudKpole1.Value)
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole2 = CInt(nudKpole2.Value)
        ' Only loop numbers 0 and 1 save register values; any other _loopNumber stores just the
        ' PID coefficients.
        Select Case _loopNumber
            Case 0 'Loop 1
                'There is no ATAs in Acadia Rev2

                'FC Register
                'Settings
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P = GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_FC_P)
                ' Values are read back from the device's register image through GetRegisterValue,
                ' so the preset captures what is set now, not what the controls show.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D = GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_FC_D)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth = GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_FC_HTH)
                ' Lth comes from the ERR_LTH register, not an FC register.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth = GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_ERR_LTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape = GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_FC_SHAPE)
                ' Any nonzero register value becomes True.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake = CBool(GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_DIODE_BRAKE))
            Case 1 'Loop 2
                'There is no ATAs in Acadia Rev2

                'FC Register
                'Settings
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P = GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_FC_P)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D = GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_FC_D)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth = GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_FC_HTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth = GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_ERR_LTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape = GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_FC_SHAPE)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake = CBool(GetRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_DIODE_BRAKE))
        End Select
    End Sub

    ''' <summary>
    ''' Reverse of btnSavePID_Click for the same slot (trkPreset.Value - 1): PID values go back into
    ''' the controls and the stored FC values are written to the device registers.
    ''' </summary>
    Private Sub btnLoadPID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadPID.Click
        'Compensator Settings
        SetValue(nudKp, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kp)
        SetValue(nudKi, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Ki)
        SetValue(nudKd, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kd)
        SetValue(nudKpole1, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole1)
        SetValue(nudKpole2, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole2)

        ' As on save, only loops 0 and 1 have register values restored.
        Select Case _loopNumber
            Case 0 'Loop 1
                'There is no ATAs in Acadia Rev2

                'FC Register
                'Settings
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_FC_P, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_FC_D, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_FC_HTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_ERR_LTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_FC_SHAPE, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape)
                ' CInt on a Boolean gives -1 for True and 0 for False in VB, and that integer is
                ' the value passed as the register word.
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_DIODE_BRAKE, CInt(Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake))
            Case 1 'Loop 2
                'There is no ATAs in Acadia Rev2

                'FC Register
                'Settings
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_FC_P, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_FC_D, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_FC_HTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_ERR_LTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_FC_SHAPE, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_DIODE_BRAKE, CInt(Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake))
        End Select
    End Sub

    ''' <summary>
    ''' Copies model values into the autotune fields: switching frequency divided by 1000, load line
    ''' times 1000, phase count, inductor, the summed output capacitance, and the five PID
    ''' coefficients.
    ''' </summary>
    Private Sub btnLoadFromModelAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFromModelAT.Click
        txtFswAT.Text = CStr(Fsw / 1000)
        txtLoadlineAT.Text = CStr(loadline * 1000)
        txtNumOfPhasesAT.Text = CStr(numberOfPhases)

        'Inductor
        txtLoutAT.Text = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudInductor.ToString

        'Cout Calc
        'Bank Value
        '='Design Sheet'!$Q55*(('Design Sheet'!$R55*'Design Sheet'!$S55*EXP(-FFTFITPWR*('FENMEDOR Algorithm Pt.1 - Multiloop'!$H36^FITPWRV))-1)/('Design Sheet'!$R55*'Design Sheet'!$S55*EXP(-FFTFITPWR*(DC_BIAS^FITPWRV))-1)) 
        'ESL Value
        '=((* 'Design Sheet'!$T55)/'Design Sheet'!$Q55)*(('Design Sheet'!$R55*'Design Sheet'!$S55*EXP(-FFTFITPWR*('FENMEDOR Algorithm Pt.1 - Multiloop'!$H36^FITPWRV))-1)/('Design Sheet'!$R55*'Design Sheet'!$S55*EXP(-FFTFITPWR*(DC_BIAS^FITPWRV))-1)) 
        'ESR Value
        '=((* 'Design Sheet'!$U55)/'Design Sheet'!$Q55))(('Design Sheet'!$R55*'Design Sheet'!$S55*EXP(-FFTFITPWR*('FENMEDOR Algorithm Pt.1 - Multiloop'!$H36^FITPWRV))-1)/('Design Sheet'!$R55*'Design Sheet'!$S55*EXP(-FFTFITPWR*(DC_BIAS^FITPWRV))-1)) 

        'BANK 1
        Dim Bank1CoutData As Single
        Dim Bank1EslData As Single
        Dim Bank1EsrData As Single

        ' Quantities are parallel part counts; capacitance is multiplied by them and ESL and ESR
        ' divided by them, as parallel parts combine.
        Dim nBank1Parallel As Single = CSng(nudBank1Quantity.Value)
        Dim nBank2Parallel As Single = CSng(nudBank2Quantity.Value)
        Dim nBank3Parallel As Single = CSng(nudBank3Quantity.Value)
        Dim nBank4Parallel As Single = CSng(nudBank4Quantity.Value)

        'Bank Value Evaluation
        If nBank1Parallel = 0 Then
            ' An empty bank adds a tiny 1e-10 capacitance instead of zero and skips the divisions
            ' by zero below.
            Bank1CoutData = CSng(0.0000000001)
            Bank1EslData = 0
            Bank1EsrData = 0
        Else
            ' Control value times 1e-6 per part, times count: 10 parts of 22 give 220e-6.
            Bank1CoutData = CSng(CDbl(nudBank1Cap.Value) * 1.0E-06 * nBank1Parallel)
            Bank1EslData = CSng(CDbl(nudBank1ESL.Value) * 1.0E-12 / nBank1Parallel)
            Bank1EsrData = CSng(CDbl(nudBank1ESR.Value) * 0.001 / nBank1Parallel)
        End If

        'BANK 2
        Dim Bank2CoutData As Single
        Dim Bank2EslData As Single
        Dim Bank2EsrData As Single

        If nBank2Parallel = 0 Then
            Bank2CoutData = CSng(0.0000000001)
            Bank2EslData = 0
            Bank2EsrData = 0
        Else
            Bank2CoutData = CSng(CDbl(nudBank2Cap.Value) * 1.0E-06 * nBank2Parallel)
            Bank2EslData = CSng(CDbl(nudBank2ESL.Value) * 1.0E-12 / nBank2Parallel)
            Bank2EsrData = CSng(CDbl(nudBank2ESR.Value) * 0.001 / nBank2Parallel)
        End If

        'BANK 3
        Dim Bank3CoutData As Single
        Dim Bank3EslData As Single
        Dim Bank3EsrData As Single

        If nBank3Parallel = 0 Then
            Bank3CoutData = CSng(0.0000000001)
            Bank3EslData = 0
            Bank3EsrData = 0
        Else
            Bank3CoutData = CSng(CDbl(nudBank3Cap.Value) * 1.0E-06 * nBank3Parallel)
            Bank3EslData = CSng(CDbl(nudBank3ESL.Value) * 1.0E-12 / nBank3Parallel)
            Bank3EsrData = CSng(CDbl(nudBank3ESR.Value) * 0.001 / nBank3Parallel)
        End If

        'BANK 4
        Dim Bank4CoutData As Single
        Dim Bank4EslData As Single
        Dim Bank4EsrData As Single

        If nBank4Parallel = 0 Then
            Bank4CoutData = CSng(0.0000000001)
            Bank4EslData = 0
            Bank4EsrData = 0
        Else
            Bank4CoutData = CSng(CDbl(nudBank4Cap.Value) * 1.0E-06 * nBank4Parallel)
            Bank4EslData = CSng(CDbl(nudBank4ESL.Value) * 1.0E-12 / nBank4Parallel)
            Bank4EsrData = CSng(CDbl(nudBank4ESR.Value) * 0.001 / nBank4Parallel)
        End If

        ' The bank sum is scaled by 1e6 for display. With only the 10 × 22 bank filled, the three
        ' empty banks add 3e-10, giving about 220.0003, which Single precision may show rounded.
        txtCoutAT.Text = CStr((Bank1CoutData + Bank2CoutData + Bank3CoutData + Bank4CoutData) * 1000000.0F)
        ' The autotune PID controls start from the current compensator values, so autotuning
        ' begins from the live settings.
        SetValue(nudKpAT, CSng(nudKp.Value))
        SetValue(nudKiAT, CSng(nudKi.Value))
        SetValue(nudKdAT, CSng(nudKd.Value))
        SetValue(nudKpole1AT, CSng(nudKpole1.Value))
        SetValue(nudKpole2AT, CSng(nudKpole2.Value))

    End Sub
End Class
