Partial Public Class AcadieR0PIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Clears the whole surface first, so it must run before DrawZoutPhaseGainCurve and
    ''' DrawZoutLCCurve. The closed loop uses the right axis in 1 mΩ steps and the open loop the
    ''' left axis in 5 mΩ steps; both share one grid area.
    ''' </summary>
    Private Sub DrawZoutGridLines(gZout As Graphics)
        Const leftMargin As Single = 45 ' Size of the chart border
        Const rightMargin As Single = 45 ' Size of the chart border
        Const bottomMargin As Single = 40 ' Size of the chart border
        Const topMargin As Single = 30 ' Size of the chart border
        Const decade As Single = 3 ' Number of decades of the X axis
        Dim fPixelsParUnite, fPixelsParDecade, decadeWidth, yLegend As Single
        Dim yLinesColor() As Single = {12, 6} ' Dash pattern for the closed loop grid lines
        Dim xPen As New Pen(Color.Green, 1)         ' Pen used for the closed loop grid lines
        xPen.DashStyle = Drawing2D.DashStyle.Custom
        xPen.DashPattern = yLinesColor
        Dim zPen As New Pen(Color.Coral, 1)         ' Pen used for the open loop grid lines
        Dim yLinesStyle() As Single = {6, 3} ' Dash pattern for the open loop grid lines
        zPen.DashStyle = Drawing2D.DashStyle.Custom
        zPen.DashPattern = yLinesStyle
        Dim x1Pen As New Pen(Color.DarkGray, 1)     ' Pen used for the vertical gridlines
        Dim horizontalPen As New Pen(Color.Gray, 1) ' Pen used for the decade gridlines
        Dim borderPen As New Pen(Color.Black, 1)    ' Pen used for the border
        Dim fPixelX, fPixelY, x As Single
        Dim fontVerticalAxis As New Font("Arial", 8, FontStyle.Regular)
        Dim fontHorizontalAxis As New Font("Arial", 10, FontStyle.Regular)
        Dim fontVerticalAxis2 As New Font("Arial", 8, FontStyle.Regular)
        Dim fontAxisCentree As New Font("Arial", 10, FontStyle.Bold)
        Dim i, x1, x2 As Integer
        Dim drawFormat As New StringFormat

        drawFormat.Alignment = StringAlignment.Center
        drawFormat.LineAlignment = StringAlignment.Center

        ' Clear the picture box and draw the border
        gZout.Clear(Color.White)
        gZout.DrawLine(borderPen, leftMargin, topMargin, picZoutPlot.Width - rightMargin, topMargin)
        gZout.DrawLine(borderPen, leftMargin, picZoutPlot.Height - bottomMargin, picZoutPlot.Width - rightMargin, picZoutPlot.Height - bottomMargin)
        gZout.DrawLine(borderPen, leftMargin, picZoutPlot.Height - bottomMargin, leftMargin, topMargin)
        gZout.DrawLine(borderPen, picZoutPlot.Width - rightMargin, topMargin, picZoutPlot.Width - rightMargin, picZoutPlot.Height - bottomMargin)

        fPixelY = picZoutPlot.Height - (bottomMargin + topMargin)        ' Size of vertical scale
        fPixelX = picZoutPlot.Width - (leftMargin + rightMargin)        ' Size of horizontal scale

        ' ZoutMax must be above zero: with zMax = 0 the step becomes infinite and the CInt calls
        ' below overflow. For ZoutMax = 0.0042, zMax = 5 and the right axis reads 0.000 to 0.005.
        Dim zMax As Integer = CInt(Math.Ceiling(ZoutMax / 0.001))
        fPixelsParUnite = fPixelY / zMax  ' Nombre de pixels par unité de mesure of l'axe vertical
        fPixelsParDecade = fPixelX / decade                 ' Number of pixels in one decade of the X axis

        yLegend = picZoutPlot.Height - bottomMargin - 2

        Dim zOLMax As Integer
        Dim sPoint, ePoint, o1, o2 As Point

        ' Draw the legend of the closed loop vertical axis
        For i = 0 To zMax
            gZout.DrawString(Format((i * 0.001), "0.000"), fontHorizontalAxis, Brushes.Green, picZoutPlot.Width - rightMargin + 3, yLegend - 6)
            yLegend -= fPixelsParUnite
        Next
        gZout.DrawString("Green : Closed Loop (Ω)", fontAxisCentree, Brushes.Green, 350, 7)
        gZout.DrawString("Red : Open Loop (Ω)", fontAxisCentree, Brushes.Red, 90, 7)

        ' Draw the axes legend
        gZout.RotateTransform(270)
        ' Rotate first, then Append the translation, so the text turns about its own anchor and
        ' lands at the left edge, halfway down the plot.
        gZout.TranslateTransform(9, topMargin + CInt(fPixelY / 2), Drawing2D.MatrixOrder.Append)
        gZout.DrawString("", fontAxisCentree, Brushes.Green, 0, 3, drawFormat)
        ' Reset before the next rotation, otherwise the 90° would add to the 270° already applied.
        gZout.ResetTransform()
        gZout.RotateTransform(90)
        gZout.TranslateTransform(picZoutPlot.Width - 10, topMargin + CInt(fPixelY / 2), Drawing2D.MatrixOrder.Append)
        gZout.DrawString("", fontAxisCentree, Brushes.Blue, 0, 3, drawFormat)
        ' Reset so the rest of the chart is drawn unrotated.
        gZout.ResetTransform()


        zOLMax = CInt(Math.Ceiling(ZoutOLMax / 0.001))
        ' Counts 5 mΩ steps instead of 1 mΩ steps. For ZoutOLMax = 0.012, 12 becomes Ceiling(2.4)
        ' = 3, and the labels run 0.000 to 0.015. DrawZoutLCCurve must keep the same full scale,
        ' or the red curve and its axis disagree.
        zOLMax = CInt(Math.Ceiling(zOLMax / 5))

        fPixelsParUnite = fPixelY / zOLMax  ' Nombre de pixels par unité de mesure of l'axe vertical
        yLegend = picZoutPlot.Height - bottomMargin - 2

        ' Draw the legend of the open loop vertical axis
        For i = 0 To zOLMax
            gZout.DrawString(Format((i * 0.005), "0.000"), fontHorizontalAxis, Brushes.Red, 5, yLegend - 6)
            yLegend -= fPixelsParUnite
        Next

        decadeWidth = fPixelX / decade
        x1 = CInt(leftMargin + decadeWidth)

        ' Draw the grid lines parallel to the Y axis
        For i = 0 To 1
            ' Only the interior decade lines at 10K and 100K are drawn here; the left and right
            ' borders mark 1K and 1M.
            gZout.DrawLine(horizontalPen, x1, picZoutPlot.Height - bottomMargin, x1, topMargin)
            x1 += CInt(decadeWidth)
        Next i

        For decadeIndex = 0 To 2
            x2 = CInt(leftMargin + CInt(decadeWidth * decadeIndex))
            For decadeValue = 2 To 9
                ' Minor lines sit at 2 to 9 within each decade. With a 200 px decade, 2 is about
                ' 60 px and 5 about 140 px from its start.
                x1 = x2 + CInt(Math.Log10(decadeValue) * decadeWidth)
                gZout.DrawLine(x1Pen, x1, picZoutPlot.Height - bottomMargin, x1, topMargin)
            Next
        Next decadeIndex

        ' Draw the legend of the horizontal axis
        x = leftMargin - 6
        yLegend = picZoutPlot.Height - bottomMargin + 5

        For i = 0 To 2
            gZout.DrawString(CStr(Math.Pow(10, i)) + "K", fontHorizontalAxis, Brushes.Black, x, yLegend)
            x += fPixelsParDecade - 3
        Next i

        gZout.DrawString("1M", fontHorizontalAxis, Brushes.Black, x, yLegend)
        gZout.DrawString("Freq (Hz)", fontAxisCentree, Brushes.Black, leftMargin + CInt(fPixelX / 2) - 20, yLegend + 10)

        'draw horizontal grid lines

        sPoint = New Point(CInt(leftMargin + 3), CInt(picZoutPlot.Height - bottomMargin)) ' Bottom left corner of the grid
        ePoint = New Point(CInt(picZoutPlot.Width - rightMargin - 3), CInt(picZoutPlot.Height - bottomMargin)) ' Bottom right corner of the grid
        ' Recomputed because the open-loop scale overwrote fPixelsParUnite above; without it the
        ' green lines would follow the red axis spacing.
        fPixelsParUnite = fPixelY / zMax  ' Nombre de pixels par unité de mesure of l'axe vertical
        o1 = New Point(sPoint.X, CInt(sPoint.Y - fPixelsParUnite))
        o2 = New Point(ePoint.X, CInt(sPoint.Y - fPixelsParUnite))

        ' Runs from 1 to zMax − 1 because the bottom and top borders already mark 0 and full
        ' scale.
        For i = 1 To zMax - 1
            gZout.DrawLine(xPen, o1, o2)
            o1.Y = CInt(o1.Y - fPixelsParUnite)
            o2.Y = CInt(o2.Y - fPixelsParUnite)
        Next i

        sPoint = New Point(CInt(leftMargin + 3), CInt(picZoutPlot.Height - bottomMargin)) ' Bottom left corner of the grid
        ePoint = New Point(CInt(picZoutPlot.Width - rightMargin - 3), CInt(picZoutPlot.Height - bottomMargin)) ' Bottom right corner of the grid
        fPixelsParUnite = fPixelY / zOLMax  ' Nombre de pixels par unité de mesure of l'axe vertical
        o1 = New Point(sPoint.X, CInt(sPoint.Y - fPixelsParUnite))
        o2 = New Point(ePoint.X, CInt(sPoint.Y - fPixelsParUnite))

        For i = 1 To zOLMax - 1
            gZout.DrawLine(zPen, o1, o2)
            o1.Y = CInt(o1.Y - fPixelsParUnite)
            o2.Y = CInt(o2.Y - fPixelsParUnite)
        Next i
        xPen.Dispose()
        zPen.Dispose()
        x1Pen.Dispose()
        horizontalPen.Dispose()
        borderPen.Dispose()
        fontVerticalAxis.Dispose()
        fontHorizontalAxis.Dispose()
        fontVerticalAxis2.Dispose()
        fontAxisCentree.Dispose()
        drawFormat.Dispose()
    End Sub
    Public Sub DrawZoutPhaseGainCurve(gZout As Graphics)

        'Graphique : Zout (Ω)
        ' xGridLine(0) contains the position of the first decade, xGridLine(1) to xGridLine(89) contain the positions of its linear grid lines,
        ' xGridLine(90) contains the position of the 2nd decade, xGridLine(180) contains the position of the 3rd decade

        Const leftMargin As Single = 45 ' Size of the chart border
        ' These margins must match DrawZoutGridLines and DrawZoutLCCurve, or the curve will not
        ' line up with the grid.
        Const rightMargin As Single = 45 ' Size of the chart border
        Const bottomMargin As Single = 40 ' Size of the chart border
        Const topMargin As Single = 30 ' Size of the chart border

        Dim yMax As Single = picZoutPlot.Height - (topMargin + bottomMargin)       ' Size of vertical scale
        Dim xMax As Single = picZoutPlot.Width - (leftMargin + rightMargin)        ' Size of horizontal scale
        Dim pixelXParUnit As Single = xMax / 270        ' Number of pixels of the elementary unit of measure in position X
        Dim xGridLine(270) As Integer           ' Table containing the vertical coordinates of the linear lines and the logarithmic decades
        Dim x As Integer                        ' Horizontal coordinate of the decade

        Dim fPixelEntreDecadeX As Single = xMax / 3        ' Nombre de pixels entre 2 decade of l'axe X
        Dim i, d, v As Integer                ' Index of position of the grid lines in table xGridLine

        ' Calculate position of the grid lines and the decade : Graphique : Zout (Ω)

        i = 0
        For d = 0 To 2
            x = CInt(leftMargin + Math.Round(fPixelEntreDecadeX * d))
            xGridLine(i) = x
            i = i + 1
            For v = 1 To 89
                ' Points fall at 1.1, 1.2 … 9.9 times the decade start. v stops at 89 because 10
                ' times is the next decade's index 0. With a 200 px decade, v = 10 lands log10(2)
                ' × 200 ≈ 60 px in. Index k = 90 d + v, so k = 95 sits at 1.5 times the second
                ' decade start, 15 kHz on the axis labels.
                xGridLine(i) = CInt(x + Math.Round(Math.Log10(1 + v / 10) * fPixelEntreDecadeX))
                i = i + 1
            Next
        Next

        ' Draw Zout Green
        Dim x1, x2, y1, y2 As Single
        Dim af As Boolean
        'Calculate position en Y of the Zout curve

        Dim zMax As Integer = Math.Ceiling(ZoutMax / 0.001)

        ' Pixels per ohm. With a 300 px plot height and a 0.005 Ω full scale this is 60000 px/Ω,
        ' and 0.002 Ω lands at (0.005 − 0.002) × 60000 + 30 = 210.
        Dim pixelParUniteY1 As Single = yMax / (zMax * 0.001)        ' Nombre de pixels of l'elementary unit of measure in position Y

        x1 = xGridLine(0) ' The x coordinate of the 1st point
        x2 = xGridLine(1) ' The x coordinate of the 2nd point
        y1 = (((zMax * 0.001) - ZoutGain(0)) * pixelParUniteY1) + topMargin     ' The y coordinate of the 1st point
        y2 = (((zMax * 0.001) - ZoutGain(1)) * pixelParUniteY1) + topMargin     ' The y coordinate of the 2nd point
        Dim myPath As New Drawing2D.GraphicsPath


        ' To avoid writing outside of the margin
        af = (y1 > topMargin) And (y2 > topMargin) And (y1 < picZoutPlot.Height - bottomMargin) And (y2 < picZoutPlot.Height - bottomMargin)
        If af Then myPath.AddLine(x1, y1, x2, y2)
        ' Draw the closed loop Zout curve
        For x = 1 To 268
            x1 = xGridLine(x)
            x2 = xGridLine(x + 1)
            y1 = y2
            y2 = (((zMax * 0.001) - ZoutGain(x + 1)) * pixelParUniteY1) + topMargin     ' The y coordinate of the 2nd point

            ' To avoid writing outside of the margin
            af = (y1 > topMargin) And (y2 > topMargin) And (y1 < picZoutPlot.Height - bottomMargin) And (y2 < picZoutPlot.Height - bottomMargin)
            ' Both ends must be strictly inside the border, so a value of exactly 0 or exactly
            ' full scale drops the segment. A dropped segment does not split the figure:
            ' GraphicsPath.AddLine joins the next kept segment to the last kept point with a
            ' straight line.
            If af Then myPath.AddLine(x1, y1, x2, y2)
        Next x
        Dim fLinePen As New Pen(Color.Green, 2) ' Curve color
        gZout.DrawPath(fLinePen, myPath)
        fLinePen.Dispose()
        myPath.Dispose()
    End Sub
    Public Sub DrawZoutLCCurve(gZout As Graphics)
        ' xGridLine(0) contains the position of the first decade, xGridLine(1) to xGridLine(89) contain the positions of its linear grid lines,
        ' xGridLine(90) contains the position of the 2nd decade, xGridLine(180) contains the position of the 3rd decade

        Const leftMargin As Single = 45 ' Size of the chart border
        Const rightMargin As Single = 45 ' Size of the chart border
        Const bottomMargin As Single = 40 ' Size of the chart border
        Const topMargin As Single = 30 ' Size of the chart border

        Dim yMax As Single = picZoutPlot.Height - (topMargin + bottomMargin)       ' Size of vertical scale
        Dim xMax As Single = picZoutPlot.Width - (leftMargin + rightMargin)        ' Size of horizontal scale
        Dim pixelXParUnit As Single = xMax / 270        ' Number of pixels of the elementary unit of measure in position X
        Dim xGridLine(270) As Integer           ' Table containing the vertical coordinates of the linear lines and the logarithmic decades
        Dim x As Integer                        ' Horizontal coordinate of the decade

        Dim fPixelEntreDecadeX As Single = xMax / 3        ' Nombre de pixels entre 2 decade of l'axe X
        Dim i, d, v As Integer
        Dim af As Boolean

        ' Calculate position of the grid lines and the decade : Graphique : Zout (Ω)

        af = False

        i = 0
        For d = 0 To 2
            x = CInt(leftMargin + Math.Round(fPixelEntreDecadeX * d))
            xGridLine(i) = x
            i = i + 1
            For v = 1 To 89
                xGridLine(i) = CInt(x + Math.Round(Math.Log10(1 + v / 10) * fPixelEntreDecadeX))
                i = i + 1
            Next
        Next

        ' Draw Zout Red
        Dim x1, x2, y1, y2 As Single

        'Calculate position en Y of the Zout curve

        Dim zOLMax As Integer = Math.Ceiling(ZoutOLMax / 0.001)
        ' Rounds full scale up to a multiple of 5 mΩ so the curve uses the same top as the
        ' open-loop axis in DrawZoutGridLines. For ZoutOLMax = 0.012 this gives 15, i.e. 0.015 Ω,
        ' the same as three 0.005 steps on that axis.
        zOLMax = Math.Ceiling(zOLMax / 5) * 5

        Dim pixelParUniteY1 As Single = yMax / (zOLMax * 0.001)        ' Nombre de pixels of l'elementary unit of measure in position Y

        x1 = xGridLine(0) ' The x coordinate of the 1st point
        x2 = xGridLine(1) ' The x coordinate of the 2nd point
        y1 = (((zOLMax * 0.001) - ZoutOL(0)) * pixelParUniteY1) + topMargin     ' The y coordinate of the 1st point
        y2 = (((zOLMax * 0.001) - ZoutOL(1)) * pixelParUniteY1) + topMargin     ' The y coordinate of the 2nd point
        Dim myPath As New Drawing2D.GraphicsPath

        ' To avoid writing outside of the margin
        af = (y1 > topMargin) And (y2 > topMargin) And (y1 < picZoutPlot.Height - bottomMargin) And (y2 < picZoutPlot.Height - bottomMargin)
        If af Then myPath.AddLine(x1, y1, x2, y2)


        ' Draw the open loop Zout curve
        For x = 1 To 268
            x1 = xGridLine(x)
            x2 = xGridLine(x + 1)
            y1 = y2
            y2 = (((zOLMax * 0.001) - ZoutOL(x + 1)) * pixelParUniteY1) + topMargin     ' The y coordinate of the 2nd point

            ' To avoid writing outside of the margin
            af = (y1 > topMargin) And (y2 > topMargin) And (y1 < picZoutPlot.Height - bottomMargin) And (y2 < picZoutPlot.Height - bottomMargin)
            If af Then myPath.AddLine(x1, y1, x2, y2)

        Next x


        Dim fLinePen As New Pen(Color.Red, 2) ' Curve color
        gZout.DrawPath(fLinePen, myPath)
        fLinePen.Dispose()
        myPath.Dispose()
    End Sub
    ''' <summary>
    ''' Scroll is raised only by mouse or keyboard moves, so setting trkPreset.Value in code leaves
    ''' the label unchanged.
    ''' </summary>
    Private Sub trkPreset_Scroll(sender As System.Object, e As System.EventArgs) Handles trkPreset.Scroll
        lblPreset.Text = trkPreset.Value.ToString
    End Sub

    Private Sub btnSavePID_Click(sender As Object, e As EventArgs) Handles btnSavePID.Click
        ' The slot is trkPreset.Value − 1, so the track bar's Minimum must be 1, with value 1
        ' mapping to PresetPIDs(0). Convert.ToInt32 on a Decimal rounds to the nearest integer,
        ' halves to even, so 2.5 is stored as 2.
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kp = Convert.ToInt32(nudKp.Value)
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Ki = Convert.ToInt32(nudKi.Value)
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kd = Convert.ToInt32(nudKd.Value)
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole1 = Convert.ToInt32(nudKpole1.Value)
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole2 = Convert.ToInt32(nudKpole2.Value)

        ' Only loops 0 and 1 have register snapshots; for any other _loopNumber only the five
        ' coefficients are saved.
        Select Case _loopNumber
            Case 0
                ' The register half of the preset comes through GetRegisterValue, not from any
                ' control on this form.
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_FC_P)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_FC_D)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_FC_HTH)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_ERR_LTH)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_FC_SHAPE)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_DIODE_BRAKE)
            Case 1
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_FC_P)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_FC_D)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_FC_HTH)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_ERR_LTH)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_FC_SHAPE)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_DIODE_BRAKE)

        End Select

    End Sub
    Private Sub btnLoadPID_Click(sender As Object, e As EventArgs) Handles btnLoadPID.Click
        SetValue(nudKp, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kp)
        SetValue(nudKi, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Ki)
        SetValue(nudKd, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kd)
        SetValue(nudKpole1, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole1)
        SetValue(nudKpole2, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole2)

        ' Mirrors the save: coefficients go back to the form first, then the stored register
        ' values are written for loops 0 and 1 only. Other loops restore the form fields alone.
        Select Case _loopNumber
            Case 0
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_FC_P, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P)
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_FC_D, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D)
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_FC_HTH, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth)
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_ERR_LTH, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth)
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_FC_SHAPE, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape)
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L0_DIODE_BRAKE, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake)
            Case 1
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_FC_P, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P)
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_FC_D, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D)
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_FC_HTH, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth)
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_ERR_LTH, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth)
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_FC_SHAPE, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape)
                UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0.L1_DIODE_BRAKE, GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake)
        End Select

    End Sub
    Private Sub btnLoadFromModelAT_Click(sender As Object, e As EventArgs) Handles btnLoadFromModelAT.Click
        ' Implicit conversions to text use the current culture's decimal separator. Fsw = 600000
        ' shows 600, and loadline = 0.0008 shows 0.8.
        txtFswAT.Text = Fsw / 1000
        txtLoadlineAT.Text = loadline * 1000
        txtNumOfPhasesAT.Text = numberOfPhases
        txtLoutAT.Text = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudInductor.ToString()

        Dim Ccer0, Cesl0, Cesr0 As Single
        Dim Ccer1, Cesl1, Cesr1 As Single
        Dim Ccer2, Cesl2, Cesr2 As Single
        Dim Ccer3, Cesl3, Cesr3 As Single
        Dim BQ1, BQ2, BQ3, BQ4 As Single
        BQ1 = Convert.ToSingle(nudBank1Quantity.Value)
        BQ2 = Convert.ToSingle(nudBank2Quantity.Value)
        BQ3 = Convert.ToSingle(nudBank3Quantity.Value)
        BQ4 = Convert.ToSingle(nudBank4Quantity.Value)

        ' A bank with quantity 0 still adds 1e-10 F (0.0001 µF) to the total, and its division by
        ' quantity is skipped.
        If BQ1 = 0 Then
            Ccer0 = 0.0000000001   'default value in case of bank quantity at 0
            Cesl0 = 0
            Cesr0 = 0
        Else
            ' Parts in a bank are in parallel: capacitance in µF is multiplied by the count, while
            ' ESL in pH and ESR in mΩ are divided by it. For 4 parts of 22 µF and 2 mΩ this gives
            ' 88e-6 F and 0.0005 Ω.
            Ccer0 = nudBank1Cap.Value * 0.000001 * BQ1
            Cesl0 = nudBank1ESL.Value * 0.000000000001 / BQ1
            Cesr0 = nudBank1ESR.Value * 0.001 / BQ1
        End If
        If BQ2 = 0 Then
            Ccer1 = 0.0000000001    'default value in case of bank quantity at 0
            Cesl1 = 0
            Cesr1 = 0
        Else
            Ccer1 = nudBank2Cap.Value * 0.000001 * BQ2
            Cesl1 = nudBank2ESL.Value * 0.000000000001 / BQ2
            Cesr1 = nudBank2ESR.Value * 0.001 / BQ2
        End If
        If BQ3 = 0 Then
            Ccer2 = 0.0000000001    'default value in case of bank quantity at 0
            Cesl2 = 0
            Cesr2 = 0
        Else
            Ccer2 = nudBank3Cap.Value * 0.000001 * BQ3
            Cesl2 = nudBank3ESL.Value * 0.000000000001 / BQ3
            Cesr2 = nudBank3ESR.Value * 0.001 / BQ3
        End If
        If BQ4 = 0 Then
            Ccer3 = 0.0000000001    'default value in case of bank quantity at 0
            Cesl3 = 0
            Cesr3 = 0
        Else
            Ccer3 = nudBank4Cap.Value * 0.000001 * BQ4
            Cesl3 = nudBank4ESL.Value * 0.000000000001 / BQ4
            Cesr3 = nudBank4ESR.Value * 0.001 / BQ4
        End If

        ' The sum in farads is shown in µF. Banks of 88 µF and 200 µF plus two empty banks show
        ' 288.0002.
        txtCoutAT.Text = (Ccer0 + Ccer1 + Ccer2 + Ccer3) * 1000000


        ' The auto-tuning coefficients start from the values currently in the PID fields.
        SetValue(nudKpAT, nudKp.Value)
        SetValue(nudKiAT, nudKi.Value)
        SetValue(nudKdAT, nudKd.Value)
        SetValue(nudKpole1AT, nudKpole1.Value)
        SetValue(nudKpole2AT, nudKpole2.Value)

    End Sub
End Class
