Option Explicit On

Partial Public Class AcadiaR1PIDUC
    Inherits System.Windows.Forms.UserControl

#Region " Zout Graph "
    ''' <summary>
    ''' Clears the plot, then draws the axes, both sets of labels and the grid. The green right-hand
    ''' labels go in 1 mOhm steps up to ZoutMax, and the red left-hand labels go in 5 mOhm steps up
    ''' to ZoutOLMax. The x axis is three log decades, 1K to 1M. The margins here must match those
    ''' in the two curve methods.
    ''' </summary>
    Private Sub DrawZoutGridLines(ByVal gZout As Graphics)
        ' 1. Initializing values
        Dim LeftMargin As Single = 45, RightMargin As Single = 45, BottomMargin As Single = 40, TopMargin As Single = 30
        Dim ena(1) As Single ' Array for dash lengths
        ena(0) = 12
        ena(1) = 6
        Dim PenMajorLoad As Pen = New Pen(Color.Green, 1) ' Setting pen attributes for load_line drawing
        PenMajorLoad.DashStyle = Drawing2D.DashStyle.Custom
        PenMajorLoad.DashPattern = ena  ' Setting the dotted line effect for load_line gridlines
        Dim dob(1) As Single   ' Array for dash lengths
        dob(0) = 6
        dob(1) = 3
        Dim PenMinorLoad As Pen = New Pen(Color.Coral, 1) ' Setting pen attributes for load_line drawing
        PenMinorLoad.DashStyle = Drawing2D.DashStyle.Custom
        PenMinorLoad.DashPattern = dob   ' Setting the dotted line effect  for open_loop gridlines
        Dim PenMajor As Pen = New Pen(Color.DarkGray, 1)     ' Setting pen attributes for zIn gridlines drawing
        Dim PenMinor As Pen = New Pen(Color.Gray, 1)
        Dim PenAxis As Pen = New Pen(Color.Black, 1)         ' Drawing axis lines

        Dim x1 As Integer
        Dim y1, x2, y2 As Single

        Dim fontLabelSmall As Font = New Font("Arial", 8, System.Drawing.FontStyle.Regular) ' Font and labels used for the graph
        Dim fontLabel As Font = New Font("Arial", 10, System.Drawing.FontStyle.Regular)
        Dim fontInsideSmall As Font = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        Dim fontInside As Font = New Font("Arial", 10, System.Drawing.FontStyle.Bold)

        Dim StrgFormat As StringFormat = New StringFormat()  ' Vertical String orientation for axis labeling
        StrgFormat.Alignment = StringAlignment.Center
        StrgFormat.LineAlignment = StringAlignment.Center '

        ' 2. Fill the zIn backgdound with White color
        gZout.Clear(Color.White)

        'DRAW GRAPH AXIS *******************************************************************
        gZout.DrawLine(PenAxis, LeftMargin, TopMargin, picZoutPlot.Width - RightMargin, TopMargin)
        gZout.DrawLine(PenAxis, LeftMargin, picZoutPlot.Height - BottomMargin, picZoutPlot.Width - RightMargin, picZoutPlot.Height - BottomMargin)
        gZout.DrawLine(PenAxis, LeftMargin, picZoutPlot.Height - BottomMargin, LeftMargin, TopMargin)
        gZout.DrawLine(PenAxis, picZoutPlot.Width - RightMargin, TopMargin, picZoutPlot.Width - RightMargin, picZoutPlot.Height - BottomMargin)


        Dim yDiv As Single = picZoutPlot.Height - (BottomMargin + TopMargin)
        Dim xDiv As Single = picZoutPlot.Width - (LeftMargin + RightMargin)

        'DRAW VERTICAL GRIDLINES **************************************************************
        Dim NumOfDecades, NumOfDivLeft As Integer
        Dim incrementY, yLabel As Single       ' Vertical gridline increment and Y-coordinate for y_labels

        ' Draw Gains in increments of 1 mOhm
        ' Find number of Div (increments of 1mOhm)
        NumOfDivLeft = Math.Ceiling(ZoutMax / 0.001)
        incrementY = yDiv / NumOfDivLeft
        yLabel = picZoutPlot.Height - BottomMargin - 2

        ' Draw Y1 grids Gain in linear scale from 0 to ZoutMax
        For i = 0 To NumOfDivLeft
            gZout.DrawString(Format(i * 0.001, "0.000"), fontLabel, Brushes.Green, _
                picZoutPlot.Width - RightMargin + 3, yLabel - 6)
            yLabel -= incrementY
        Next
        ' Print the Loop Gain(Green) and Open Loop Impedance (Red) Lables
        gZout.DrawString("Green : Closed Loop (Ω)", fontInside, Brushes.Green, 350, 7)
        gZout.DrawString("Red : Open Loop (Ω)", fontInside, Brushes.Red, 90, 7)

        gZout.RotateTransform(270)
        gZout.TranslateTransform(9, TopMargin + CInt(yDiv / 2), Drawing2D.MatrixOrder.Append)
        gZout.DrawString("", fontInside, Brushes.Green, 0, 3, StrgFormat)
        gZout.ResetTransform()

        gZout.RotateTransform(90)
        gZout.TranslateTransform(picZoutPlot.Width - 10, TopMargin + CInt(yDiv / 2), Drawing2D.MatrixOrder.Append)
        gZout.DrawString("", fontInside, Brushes.Blue, 0, 3, StrgFormat)
        gZout.ResetTransform()

        ' Draw Y2 grids for Open Loop Zout Magnitude (Red) in increments of 5 mOhm
        ' Find number of Div (increments of 1mOhm)
        NumOfDecades = Math.Ceiling(ZoutOLMax / 0.001)
        ' In VB "/" is floating-point, so 12 / 5 = 2.4 rounds up to 3 divisions of 5 mOhm, with
        ' labels from 0.000 to 0.015. This must stay in step with the scale in DrawZoutLCCurve.
        NumOfDecades = Math.Ceiling(NumOfDecades / 5)

        incrementY = yDiv / NumOfDecades
        yLabel = picZoutPlot.Height - BottomMargin - 2

        For i = 0 To NumOfDecades
            gZout.DrawString(Format(i * 0.005, "0.000"), fontLabel, Brushes.Red, 5, yLabel - 6)
            yLabel -= incrementY
        Next

        ' Draw X gridlines. These gridlines equally divide the magnitude gains in linear scale 
        incrementY = xDiv / 3
        Dim countx As Integer = LeftMargin + incrementY

        ' Only the two inner decade boundaries are drawn here, because the outer ones are the axis
        ' lines already drawn.
        For j = 0 To 1
            gZout.DrawLine(PenMinor, countx, picZoutPlot.Height - BottomMargin, countx, TopMargin)   ' Vertical Gridlines
            countx += CInt(incrementY)
        Next
        ' Draw the gridlines that jump in log scale

        For i = 0 To 2
            x1 = LeftMargin + CInt(incrementY * i)                  ' Locates the starting point for logarithmic steps
            For j = 2 To 9                                              ' 9 divisions each of decade
                ' This is the same log spacing as the curve points, so the 2x to 9x lines fall on
                ' samples j = 10, 20, ... 80 of each decade.
                countx = x1 + CInt(Math.Log10(j) * incrementY)          ' Calculates and moves the counter 'countx' to the next decade
                gZout.DrawLine(PenMajor, countx, picZoutPlot.Height - BottomMargin, countx, TopMargin)  ' Vertical Gridlines
            Next j
        Next i

        'Draw X-Axis Labels from 1K to 1M, one label per decade
        x2 = LeftMargin - 6
        yLabel = picZoutPlot.Height - BottomMargin + 5

        For i = 0 To 2                                                           ' Creates 10^0 to 10^2
            ' 10 ^ i is a Double, and & turns it into "1", "10" or "100", so the labels read 1K,
            ' 10K and 100K. The last decade label, 1M, is drawn after the loop.
            gZout.DrawString(10 ^ i & "K", fontLabel, Brushes.Black, x2, yLabel)  ' Draws the label starting at point(X,Y)
            x2 += incrementY - 3                                                 ' Moves the next label to the next decade on x-axis 
        Next i
        gZout.DrawString("1M", fontLabel, Brushes.Black, x2, yLabel)
        gZout.DrawString("Freq (Hz)", fontInside, Brushes.Black, LeftMargin + CInt(xDiv / 2) - 20, yLabel + 10)

        'DRAW  HORIZONTAL GRIDLINES ******************************************************************
        ' Gains in increments of 1 mOhm unit
        Dim p1, p2, p3, P4 As Point

        ' LOOP GAIN HORIZONTAL GRIDLINES
        p1 = New Point(LeftMargin + 3, picZoutPlot.Height - BottomMargin)
        p2 = New Point(picZoutPlot.Width - RightMargin - 3, picZoutPlot.Height - BottomMargin)
        incrementY = yDiv / NumOfDivLeft
        p3 = New Point(p1.X, p1.Y - incrementY)
        P4 = New Point(p2.X, p1.Y - incrementY)
        ' The loop runs from 1 to N - 1 because the bottom and top lines are the axes.
        For i = 1 To (NumOfDivLeft - 1)
            gZout.DrawLine(PenMajorLoad, p3, P4)      ' Drawing Horizontal gridlines
            p3.Y = p1.Y - incrementY * (i + 1)
            P4.Y = p3.Y
        Next

        ' OPEN LOOP IMPEDANCE GRIDLINES
        p1 = New Point(LeftMargin + 3, picZoutPlot.Height - BottomMargin)
        p2 = New Point(picZoutPlot.Width - RightMargin - 3, picZoutPlot.Height - BottomMargin)
        incrementY = yDiv / NumOfDecades
        p3 = New Point(p1.X, p1.Y - incrementY)
        P4 = New Point(p2.X, p1.Y - incrementY)
        For i = 1 To (NumOfDecades - 1)
            gZout.DrawLine(PenMinorLoad, p3, P4)      ' Drawing Horizontal gridlines
            p3.Y = p1.Y - incrementY * (i + 1)
            P4.Y = p3.Y
        Next

        PenMajorLoad.Dispose()
        PenMinorLoad.Dispose()
        PenMajor.Dispose()
        PenMinor.Dispose()
        PenAxis.Dispose()
        fontLabelSmall.Dispose()
        fontLabel.Dispose()
        fontInsideSmall.Dispose()
        fontInside.Dispose()
        StrgFormat.Dispose()
    End Sub

    ' Draw amplifier loop gain curve
    Public Sub DrawZoutPhaseGainCurve(ByVal gZout As Graphics)
        Dim LeftMargin As Single = 45, RightMargin As Single = 45     ' Margins for the Bode graph
        Dim TopMargin As Single = 30, BottomMargin As Single = 40

        Dim yDiv As Single = picZoutPlot.Height - (TopMargin + BottomMargin)
        Dim xDiv As Single = picZoutPlot.Width - (LeftMargin + RightMargin)
        Dim OneDivision As Single = xDiv / 270      ' Smallest increment Ex: From 10 to 11
        ' Despite its name, this array holds x pixel positions, not frequencies. There are 90 per
        ' decade over three decades, filling indices 0 to 269. Index 270 is never written or read.
        Dim FrequencyArray(0 To 270) As Integer     ' Store the frequency values along the graph
        Dim Count As Integer                        ' Will define final location of a FrequencyArray element
        Dim Increment As Single = xDiv / 3          ' 1 decade is 1 increment of the screen's x-axis
        Dim yCount As Integer = 0

        ' Put in FrequencyArray all the values along the X-axis
        For i = 0 To 2
            Count = LeftMargin + Math.Round(Increment * i)
            FrequencyArray(yCount) = Count
            yCount = yCount + 1
            For j = 1 To 89
                ' Point j sits at log10(1 + j/10) of a decade, which is 1.1 to 9.9 times the
                ' decade start in steps of 0.1. With 100 px per decade, j = 10 (2x) lands at 30 px
                ' and j = 40 (5x) lands at 70 px.
                FrequencyArray(yCount) = Count + Math.Round(Math.Log10(1 + (j / 10)) * Increment)
                yCount = yCount + 1
            Next j
        Next i


        ' FOR BODE PLOT
        Dim NumOfDecades As Integer = Math.Ceiling(ZoutMax / 0.001)
        Dim yMagMultiplier As Single = yDiv / (NumOfDecades * 0.001)
        Dim X1 As Single = FrequencyArray(0)
        Dim X2 As Single = FrequencyArray(1)
        ' ZoutGain(k) is drawn at multiplier 1 + (k Mod 90)/10 of decade k \ 90, so index 95 is
        ' 1.5 times the second decade start (15K on the axis). The array must have at least 270
        ' elements. A value equal to the full scale maps to TopMargin, and 0 maps to the bottom
        ' axis.
        Dim Y1 As Single = ((NumOfDecades * 0.001) - ZoutGain(0)) * yMagMultiplier + TopMargin
        Dim Y2 As Single = ((NumOfDecades * 0.001) - ZoutGain(1)) * yMagMultiplier + TopMargin
        Dim LoopPath As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath()
        ' Both ends must lie strictly inside the plot. A sample of exactly 0 or exactly full scale
        ' is dropped along with any out-of-range one.
        Dim ValidToPlot As Boolean = Y1 > TopMargin And Y2 > TopMargin And Y1 < picZoutPlot.Height - BottomMargin And Y2 < picZoutPlot.Height - BottomMargin
        ' GraphicsPath.AddLine joins a new segment to the end of the previous one in the same
        ' figure. A skipped stretch therefore shows as a straight bridge, not a gap.
        If ValidToPlot Then LoopPath.AddLine(X1, Y1, X2, Y2)

        ' Adding curve paths through the graph
        For i = 1 To 268                    ' Due to library drawing dificulties, we must add path seperately.
            X1 = FrequencyArray(i)
            X2 = FrequencyArray(i + 1)
            Y1 = Y2
            Y2 = ((NumOfDecades * 0.001) - ZoutGain(i + 1)) * yMagMultiplier + TopMargin
            ValidToPlot = Y1 > TopMargin And Y2 > TopMargin And Y1 < picZoutPlot.Height - BottomMargin And Y2 < picZoutPlot.Height - BottomMargin
            If ValidToPlot Then LoopPath.AddLine(X1, Y1, X2, Y2)
        Next

        Dim LoopCurve As New Pen(Color.Green, 2)
        gZout.DrawPath(LoopCurve, LoopPath)
        LoopCurve.Dispose()
        LoopPath.Dispose()
    End Sub

    ' Draw amplifier open loop Zout curve
    Public Sub DrawZoutLCCurve(ByVal gZout As Graphics)
        Dim LeftMargin As Single = 45, RightMargin As Single = 45     ' Margins for the Bode graph
        Dim TopMargin As Single = 30, BottomMargin As Single = 40

        Dim yDiv As Single = picZoutPlot.Height - (TopMargin + BottomMargin)
        Dim xDiv As Single = picZoutPlot.Width - (LeftMargin + RightMargin)
        Dim OneDivision As Single = xDiv / 270      ' Smallest increment Ex: From 10 to 11
        Dim FrequencyArray(0 To 270) As Integer     ' Store the frequency values along the graph
        Dim Count As Integer                        ' Will define final location of a FrequencyArray element
        Dim Increment As Single = xDiv / 3          ' 1 decade is 1 increment of the screen's x-axis
        Dim yCount As Integer = 0
        Dim PrintedElementCounter As Boolean = False

        ' Put in FrequencyArray all the values along the X-axis
        For i = 0 To 2
            Count = LeftMargin + Math.Round(Increment * i)
            FrequencyArray(yCount) = Count
            yCount = yCount + 1
            For j = 1 To 89
                FrequencyArray(yCount) = Count + Math.Round(Math.Log10(1 + (j / 10)) * Increment)
                yCount = yCount + 1
            Next j
        Next i

        ' FOR BODE PLOT
        Dim NumOfDecades As Integer = Math.Ceiling(ZoutOLMax / 0.001)
        ' The scale is rounded up to a whole number of 5 mOhm steps so it matches the red labels
        ' from DrawZoutGridLines. Example: ZoutOLMax = 0.012 gives 12, then 15, which is a 0.015
        ' Ohm full scale.
        NumOfDecades = Math.Ceiling(NumOfDecades / 5) * 5

        Dim yMagMultiplier As Single = yDiv / (NumOfDecades * 0.001)
        Dim X1 As Single = FrequencyArray(0)
        Dim X2 As Single = FrequencyArray(1)
        Dim Y1 As Single = ((NumOfDecades * 0.001) - ZoutOL(0)) * yMagMultiplier + TopMargin
        Dim Y2 As Single = ((NumOfDecades * 0.001) - ZoutOL(1)) * yMagMultiplier + TopMargin
        Dim LoopPath As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath()
        ' This uses the same inside-the-plot rule as the closed-loop curve, so out-of-range
        ' stretches are bridged the same way.
        Dim ValidToPlot As Boolean = Y1 > TopMargin And Y2 > TopMargin And Y1 < picZoutPlot.Height - BottomMargin And Y2 < picZoutPlot.Height - BottomMargin
        If ValidToPlot Then LoopPath.AddLine(X1, Y1, X2, Y2)

        ' Adding curve paths through the graph
        For i = 1 To 268                    ' Due to library drawing dificulties, we must add path seperately.
            X1 = FrequencyArray(i)
            X2 = FrequencyArray(i + 1)
            Y1 = Y2
            Y2 = ((NumOfDecades * 0.001) - ZoutOL(i + 1)) * yMagMultiplier + TopMargin
            ValidToPlot = Y1 > TopMargin And Y2 > TopMargin And Y1 < picZoutPlot.Height - BottomMargin And Y2 < picZoutPlot.Height - BottomMargin
            If ValidToPlot Then
                LoopPath.AddLine(X1, Y1, X2, Y2)
            Else
            End If
        Next

        Dim LoopCurve As New Pen(Color.Red, 2)
        gZout.DrawPath(LoopCurve, LoopPath)
        LoopCurve.Dispose()
        LoopPath.Dispose()
    End Sub
#End Region


    ''' <summary>
    ''' Preset numbers are shown 1-based. The save and load handlers index presets at Value - 1, so
    ''' the track bar minimum must stay at 1 or above.
    ''' </summary>
    Private Sub trkPreset_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkPreset.Scroll
        lblPreset.Text = trkPreset.Value.ToString
    End Sub

    Private Sub btnSavePID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavePID.Click
        ' Convert.ToInt32 rounds a Decimal to the nearest integer with halves to even, so 2.5 is
        ' stored as 2 and 3.5 as 4.
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kp = Convert.ToInt32(nudKp.Value)
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Ki = Convert.ToInt32(nudKi.Value)
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kd = Convert.ToInt32(nudKd.Value)
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole1 = Convert.ToInt32(nudKpole1.Value)
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole2 = Convert.ToInt32(nudKpole2.Value)
        ' Loop 0 uses the L0 registers, and every other loop number falls through to the L1 set.
        Select Case _loopNumber
            Case 0 'Left Loop
                ' These values are taken from the register values, not from controls on this page.
                ' Save after the registers hold the wanted settings.
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_FC_P)
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_FC_D)
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_FC_HTH)
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_ERR_LTH)
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_FC_SHAPE)
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_DIODE_BRAKE)
            Case Else 'Right Loop
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_FC_P)
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_FC_D)
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_FC_HTH)
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_ERR_LTH)
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_FC_SHAPE)
                Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_DIODE_BRAKE)
        End Select
    End Sub

    Private Sub btnLoadPID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadPID.Click
        ' PID values go only into the numeric controls here, while the ATA values below are
        ' written to the registers.
        SetValue(nudKp, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kp)
        SetValue(nudKi, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Ki)
        SetValue(nudKd, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kd)
        SetValue(nudKpole1, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole1)
        SetValue(nudKpole2, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole2)

        Select Case _loopNumber
            Case 0 'Left Loop
                ' These are the same six registers that btnSavePID_Click reads for this loop.
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_FC_P, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P)
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_FC_D, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D)
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_FC_HTH, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth)
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_ERR_LTH, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth)
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_FC_SHAPE, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape)
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_DIODE_BRAKE, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake)

            Case Else 'Right Loop
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_FC_P, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P)
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_FC_D, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D)
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_FC_HTH, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth)
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_ERR_LTH, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth)
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_FC_SHAPE, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape)
                UpdateRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_DIODE_BRAKE, Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake)

        End Select
    End Sub

    Private Sub btnLoadFromModelAT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadFromModelAT.Click
        Dim Cout As Single, Lout As Single, Rout As Single
        Dim BankOneCap As Single, BankOneESL As Single, BankOneESR As Single, BankOneNumCap As Single = Convert.ToSingle(nudBank1Quantity.Value)
        Dim BankTwoCap As Single, BankTwoESL As Single, BankTwoESR As Single, BankTwoNumCap As Single = Convert.ToSingle(nudBank2Quantity.Value)
        Dim BankThreeCap As Single, BankThreeESL As Single, BankThreeESR As Single, BankThreeNumCap As Single = Convert.ToSingle(nudBank3Quantity.Value)
        Dim BankFourCap As Single, BankFourESL As Single, BankFourESR As Single, BankFourNumCap As Single = Convert.ToSingle(nudBank4Quantity.Value)

        txtFswAT.Text = Fsw / 1000
        txtLoadlineAT.Text = loadline * 1000
        txtNumOfPhasesAT.Text = numberOfPhases
        txtLoutAT.Text = Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudInductor.ToString

        ' The guard avoids dividing ESL and ESR by a zero count. An empty bank still adds 1e-10 F,
        ' so with all four banks empty Cout shows 0.0004 (uF) rather than 0.
        If BankOneNumCap = 0 Then                                                                           ' If the number of caps is equalt to 0, then don't calculate anything.
            BankOneCap = 0.0000000001
            BankOneESL = 0
            BankOneESR = 0
        Else
            ' Parts in a bank are in parallel, so capacitance multiplies by the count while ESL
            ' and ESR divide by it. Example: 10 parts with values 22, 300 and 2 give 220e-6,
            ' 300e-13 and 0.2e-3.
            BankOneCap = CDbl(nudBank1Cap.Value) * 0.000001 * BankOneNumCap                                 ' Get bank1 total capacitotr and ESR.
            BankOneESL = CDbl(nudBank1ESL.Value) * 0.000000000001 / BankOneNumCap                           ' Get bank1 total ESL.
            BankOneESR = CDbl(nudBank1ESR.Value) * 0.001 / BankOneNumCap
        End If
        If BankTwoNumCap = 0 Then                                                                           ' If the number of caps is equalt to 0, then don't calculate anything.
            BankTwoCap = 0.0000000001
            BankTwoESL = 0
            BankTwoESR = 0
        Else
            BankTwoCap = CDbl(nudBank2Cap.Value) * 0.000001 * BankTwoNumCap                                 ' Get bank2 total capacitotr and ESR.
            BankTwoESL = CDbl(nudBank2ESL.Value) * 0.000000000001 / BankTwoNumCap                           ' Get bank2 total ESL.
            BankTwoESR = CDbl(nudBank2ESR.Value) * 0.001 / BankTwoNumCap
        End If
        If BankThreeNumCap = 0 Then                                                                         ' If the number of caps is equalt to 0, then don't calculate anything.
            BankThreeCap = 0.0000000001
            BankThreeESL = 0
            BankThreeESR = 0
        Else
            BankThreeCap = CDbl(nudBank3Cap.Value) * 0.000001 * BankThreeNumCap                             ' Get bank3 total capacitotr and ESR.
            BankThreeESL = CDbl(nudBank3ESL.Value) * 0.000000000001 / BankThreeNumCap                       ' Get bank3 total ESL.
            BankThreeESR = CDbl(nudBank3ESR.Value) * 0.001 / BankThreeNumCap
        End If
        If BankFourNumCap = 0 Then                                                                         ' If the number of caps is equalt to 0, then don't calculate anything.
            BankFourCap = 0.0000000001
            BankFourESL = 0
            BankFourESR = 0
        Else
            BankFourCap = CDbl(nudBank4Cap.Value) * 0.000001 * BankFourNumCap                             ' Get bank4 total capacitotr and ESR.
            BankFourESL = CDbl(nudBank4ESL.Value) * 0.000000000001 / BankFourNumCap                       ' Get bank4 total ESL.
            BankFourESR = CDbl(nudBank4ESR.Value) * 0.001 / BankFourNumCap
        End If

        'Output Capacitance
        txtCoutAT.Text = (BankOneCap + BankTwoCap + BankThreeCap + BankFourCap) * 1000000 'Convert to uF

        'PID
        SetValue(nudKpAT, Convert.ToSingle(nudKp.Value))
        SetValue(nudKiAT, Convert.ToSingle(nudKi.Value))
        SetValue(nudKdAT, Convert.ToSingle(nudKd.Value))
        SetValue(nudKpole1AT, Convert.ToSingle(nudKpole1.Value))
        SetValue(nudKpole2AT, Convert.ToSingle(nudKpole2.Value))

    End Sub
End Class
