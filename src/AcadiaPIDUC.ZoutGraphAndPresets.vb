' Draws the output-impedance plot on picZoutPlot and handles the PID preset and auto-tune buttons.
' DrawZoutGridLines clears the picture and draws two vertical scales: the right one is in 0.001
' steps sized from ZoutMax, and the left one is in 0.005 steps sized from ZoutOLMax. It also draws
' a three-decade log frequency axis. The two curve methods map ZoutGain and ZoutOL onto the same
' 270 log-spaced x positions and the same scales, so they must run after the grid, which would
' otherwise erase them. The preset handlers move PID values and per-loop register values between
' the form, the Device model and the device, in the slot chosen by trkPreset.
Partial Public Class AcadiaPIDUC
    Inherits System.Windows.Forms.UserControl

    'for auto tuning

    Private Sub DrawZoutGridLines(ByVal gZout As Graphics)
        Dim YText As Single
        Dim yAxis As Single
        Dim xAxis As Single
        Dim YGridSpacing As Single
        Dim XGridSpacing As Single
        Dim xGridCounter As Integer
        Dim yGridCounter As Integer
        Dim xMajorCounter As Integer
        Dim XText As Single
        Dim xGridLineStart As Integer
        Dim xGridLine As Integer
        Dim yMaxDisp As Single
        Dim StartingXPoint As Point

        ' These margins must match the marginLeft/Right/Bottom/Top constants in both curve
        ' methods, or the curves will not line up with this grid and its labels.
        Dim LeftMargin As Single = 45
        Dim RightMargin As Single = 45
        Dim BottomMargin As Single = 40
        Dim TopMargin As Single = 30
        ' Dash lengths are in multiples of the pen width, so with a 1-pixel pen this gives 12
        ' pixels drawn and 6 pixels skipped.
        Dim DashValues As Single() = {12, 6}
        Dim StartingYPoint As Point
        Dim penGreenDash As Pen = New Pen(Color.Green, 1)
        penGreenDash.DashStyle = System.Drawing.Drawing2D.DashStyle.Custom
        penGreenDash.DashPattern = DashValues
        Dim penPIDOut As Pen = New Pen(Color.Coral, 1)
        Dim DashValues2 As Single() = {6, 3}
        penPIDOut.DashStyle = System.Drawing.Drawing2D.DashStyle.Custom
        penPIDOut.DashPattern = DashValues2
        Dim penLightGray As Pen = New Pen(Color.DarkGray, 1)
        Dim penDimGray As Pen = New Pen(Color.Gray, 1)
        Dim penBlack As Pen = New Pen(Color.Black, 1)

        Dim pointPri As Point
        Dim pointAux As Point

        'create the font to draw the axis label text with 
        Dim FontGrid As New Font("Arial", 8, FontStyle.Regular)
        Dim FontAxis As New Font("Arial", 10, FontStyle.Regular)
        Dim FontGridBold As New Font("Arial", 8, FontStyle.Regular)
        Dim FontAxisBold As New Font("Arial", 10, FontStyle.Bold)
        Dim FmtCentre As New StringFormat
        FmtCentre.Alignment = StringAlignment.Center
        FmtCentre.LineAlignment = StringAlignment.Center

        ' Clearing wipes everything on the surface, including earlier curves, so the curve methods
        ' must be called after this one.
        gZout.Clear(Color.White)

        gZout.DrawLine(penBlack, LeftMargin, TopMargin, picZoutPlot.Width - RightMargin, TopMargin)
        gZout.DrawLine(penBlack, LeftMargin, picZoutPlot.Height - BottomMargin, picZoutPlot.Width - RightMargin, picZoutPlot.Height - BottomMargin)
        gZout.DrawLine(penBlack, LeftMargin, picZoutPlot.Height - BottomMargin, LeftMargin, TopMargin)
        gZout.DrawLine(penBlack, picZoutPlot.Width - RightMargin, TopMargin, picZoutPlot.Width - RightMargin, picZoutPlot.Height - BottomMargin)
        ' yMaxDisp and xAxis are the inner plot height and width in pixels, between the four
        ' border lines drawn above.
        yMaxDisp = picZoutPlot.Height - (BottomMargin + TopMargin)
        xAxis = picZoutPlot.Width - (LeftMargin + RightMargin)
        'calculate the x and y step size 
        Dim yGridCnt As Integer = Math.Ceiling(ZoutMax / 0.001)

        ' Pixels per 0.001 step of the closed-loop scale. For example, ZoutMax = 0.0042 gives
        ' yGridCnt = Ceiling(4.2) = 5, and a 370-pixel-high picture gives yMaxDisp = 300, so the
        ' spacing is 60 pixels.
        YGridSpacing = yMaxDisp / yGridCnt
        ' The x axis spans three decades, and each decade takes one third of the plot width.
        XGridSpacing = xAxis / 3
        'now draw the y grid lines

        'create the y axis text levels 
        yAxis = picZoutPlot.Height - BottomMargin - 2
        ' Draws yGridCnt + 1 labels, from 0 at the bottom border to the top value at the top
        ' border. They sit just right of the right border, and the -6 offset roughly centres the
        ' text on each level.
        For yGridCounter = 0 To yGridCnt
            gZout.DrawString(Format(yGridCounter * 0.001, "0.000"), FontAxis, Brushes.Green, picZoutPlot.Width - RightMargin + 3, yAxis - 6)
            yAxis = yAxis - YGridSpacing
        Next
        ' The legend positions are fixed pixel coordinates, so they do not follow the picture
        ' width.
        gZout.DrawString("Green : Closed Loop (Ω)", FontAxisBold, Brushes.Green, 350, 7)
        gZout.DrawString("Red : Open Loop (Ω)", FontAxisBold, Brushes.Red, 90, 7)

        'Modified Y1 label writing routine as the ones in Bode and Instability graphs 
        ' not showing up properly
        gZout.RotateTransform(270)
        ' The rotation is applied first and the translation is appended after it. The rotated
        ' origin therefore lands at the left edge, halfway down the plot.
        gZout.TranslateTransform(9, TopMargin + CInt(yMaxDisp / 2), System.Drawing.Drawing2D.MatrixOrder.Append)
        gZout.DrawString("", FontAxisBold, Brushes.Green, 0, 3, FmtCentre)
        ' ResetTransform returns to the identity matrix, so drawing that follows is not rotated.
        gZout.ResetTransform()
        gZout.RotateTransform(90)
        gZout.TranslateTransform(picZoutPlot.Width - 10, TopMargin + CInt(yMaxDisp / 2), System.Drawing.Drawing2D.MatrixOrder.Append)
        gZout.DrawString("", FontAxisBold, Brushes.Blue, 0, 3, FmtCentre)
        ' Resets again so that the open-loop labels and the grid below use plain pixel
        ' coordinates.
        gZout.ResetTransform()

        'drawing zout open loop grid line and measurement
        Dim yzOLGridCnt As Integer = Math.Ceiling(ZoutOLMax / 0.001)
        ' Converts the count of 0.001 steps into a count of 0.005 steps, rounding up. For example,
        ' ZoutOLMax = 0.012 gives 12, then Ceiling(2.4) = 3, labelled 0.000, 0.005, 0.010 and
        ' 0.015. The curve method for ZoutOL rounds to the same multiple of 5.
        yzOLGridCnt = Math.Ceiling(yzOLGridCnt / 5)

        ' YGridSpacing is reused here for the open-loop scale and is recomputed again further down
        ' for the dashed lines.
        YGridSpacing = yMaxDisp / yzOLGridCnt

        'create the y axis text levels 
        yAxis = picZoutPlot.Height - BottomMargin - 2
        For yGridCounter = 0 To yzOLGridCnt
            ' The open-loop labels are drawn at x = 5, left of the left border, in red to match
            ' the open-loop legend.
            gZout.DrawString(Format(yGridCounter * 0.005, "0.000"), FontAxis, Brushes.Red, 5, yAxis - 6)
            yAxis = yAxis - YGridSpacing
        Next

        'now draw the x grid lines 
        xGridLine = LeftMargin + XGridSpacing
        'freq ends at 1Mhz
        For xGridCounter = 0 To 1
            ' Only two interior decade lines are drawn, at one third and two thirds of the width,
            ' because the outer borders already mark the 1K and 1M ends.
            gZout.DrawLine(penDimGray, xGridLine, picZoutPlot.Height - BottomMargin, xGridLine, TopMargin)
            'move to the next x grid line
            xGridLine = xGridLine + CInt(XGridSpacing)
        Next
        ' yGridCounter is reused here as the decade index, 0 to 2.
        For yGridCounter = 0 To 2

            xGridLineStart = LeftMargin + CInt(XGridSpacing * yGridCounter)
            For xMajorCounter = 2 To 9
                ' Minor lines are placed at 2× to 9× of each decade on a log scale. For example,
                ' with a 200-pixel decade, log10(2) × 200 ≈ 60 pixels past the decade start.
                xGridLine = xGridLineStart + CInt(Math.Log10(xMajorCounter) * XGridSpacing)
                gZout.DrawLine(penLightGray, xGridLine, picZoutPlot.Height - BottomMargin, xGridLine, TopMargin)
            Next
        Next

        'write in the x axis values 
        XText = LeftMargin - 6
        ' YText puts the frequency labels 5 pixels below the bottom border.
        YText = picZoutPlot.Height - BottomMargin + 5
        For xGridCounter = 0 To 2
            ' 10 ^ xGridCounter gives 1, 10 and 100, which produce the labels 1K, 10K and 100K at
            ' each decade start. XText moves 3 pixels less than a decade each time to keep the
            ' text roughly centred.
            gZout.DrawString(CStr(10 ^ xGridCounter) + "K", FontAxis, Brushes.Black, XText, YText)
            XText = XText + XGridSpacing - 3
        Next xGridCounter
        ' After the loop, XText has reached the right border, where the last decade ends at 1M.
        gZout.DrawString("1M", FontAxis, Brushes.Black, XText, YText)
        ' The axis title is placed about 20 pixels left of the horizontal centre, half a line
        ' below the tick labels.
        gZout.DrawString("Freq (Hz)", FontAxisBold, Brushes.Black, LeftMargin + CInt(xAxis / 2) - 20, YText + 10)

        'drawing light gray ZoutPhaseGain line
        StartingYPoint = New Point(CInt(LeftMargin + 3), CInt(picZoutPlot.Height - BottomMargin))
        ' The dashed lines start and end 3 pixels inside the left and right borders.
        StartingXPoint = New Point(CInt(picZoutPlot.Width - RightMargin - 3), CInt(picZoutPlot.Height - BottomMargin))

        ' Restores the closed-loop spacing that was overwritten by the open-loop scale above.
        YGridSpacing = yMaxDisp / yGridCnt
        pointPri = New Point(StartingYPoint.X, CInt(StartingYPoint.Y - YGridSpacing))
        pointAux = New Point(StartingXPoint.X, CInt(StartingYPoint.Y - YGridSpacing))
        ' Only interior levels 1 to yGridCnt - 1 get dashed lines, because level 0 and the top
        ' level coincide with the bottom and top borders.
        For yGridCounter = 1 To yGridCnt - 1
            gZout.DrawLine(penGreenDash, pointPri, pointAux)
            'moving to the next point 
            pointPri.Y = pointPri.Y - YGridSpacing
            pointAux.Y = pointAux.Y - YGridSpacing
        Next yGridCounter

        StartingYPoint = New Point(CInt(LeftMargin + 3), CInt(picZoutPlot.Height - BottomMargin))
        StartingXPoint = New Point(CInt(picZoutPlot.Width - RightMargin - 3), CInt(picZoutPlot.Height - BottomMargin))

        ' The same procedure, using the open-loop spacing and the coral dash pattern, so each
        ' 0.005 level on the left scale gets its own dashed line.
        YGridSpacing = yMaxDisp / yzOLGridCnt
        pointPri = New Point(StartingYPoint.X, CInt(StartingYPoint.Y - YGridSpacing))
        pointAux = New Point(StartingXPoint.X, CInt(StartingYPoint.Y - YGridSpacing))
        For yGridCounter = 1 To yzOLGridCnt - 1
            gZout.DrawLine(penPIDOut, pointPri, pointAux)
            'moving to the next point 
            pointPri.Y = pointPri.Y - YGridSpacing
            pointAux.Y = pointAux.Y - YGridSpacing
        Next
        ' The pens, fonts and format created here are released. gZout is left alone because the
        ' caller supplied it.
        penGreenDash.Dispose()
        penPIDOut.Dispose()
        penLightGray.Dispose()
        penDimGray.Dispose()
        penBlack.Dispose()
        FontGrid.Dispose()
        FontAxis.Dispose()
        FontGridBold.Dispose()
        FontAxisBold.Dispose()
        FmtCentre.Dispose()
    End Sub
    ''' <summary>
    ''' Plots ZoutGain as a 2-pixel green path, using the closed-loop scale from ZoutMax. Index i of
    ''' ZoutGain is drawn at x position Wf(i).
    ''' </summary>
    Sub DrawZoutPhaseGainCurve(ByVal gZout As Graphics)
        Const marginRight = 45
        Const marginLeft = 45
        Const marginBottom = 40
        Const marginTop = 30
        Dim yAxisLength As Single
        Dim xAxisLength As Single
        Dim XSubGridSpacing As Single
        ' Wf holds 271 entries, 0 to 270. The fill loop sets indices 0 to 269, which is 3 decades
        ' × 90 points. Index 270 stays 0, and the drawing loop never reaches it.
        Dim Wf(270) As Integer
        Dim Wi As Integer
        Dim Fptx As Integer
        Dim XMajorGrid As Single
        Dim xi As Integer
        Dim Ripple As Integer
        Dim IsValidToDraw As Boolean

        yAxisLength = picZoutPlot.Height - (marginTop + marginBottom)
        xAxisLength = picZoutPlot.Width - (marginLeft + marginRight)
        XSubGridSpacing = xAxisLength / 270

        XMajorGrid = xAxisLength / 3

        Wi = 0
        For xi = 0 To 2
            ' Fptx is the pixel x of the start of decade xi, measured from the left margin.
            Fptx = CInt(marginLeft + Math.Round(XMajorGrid * xi))
            Wf(Wi) = Fptx
            Wi = Wi + 1
            For Ripple = 1 To 89
                ' Points run at 1.1× to 9.9× of the decade start in steps of 0.1. For example,
                ' Ripple = 10 gives log10(2), landing on the grid's 2× line, and Ripple = 89 gives
                ' log10(9.9) ≈ 0.996 of a decade.
                Wf(Wi) = CInt(Fptx + Math.Round(Math.Log10(1 + Ripple / 10) * XMajorGrid))
                Wi = Wi + 1
            Next
        Next

        Dim XInc As Single
        Dim ZoutGaindBstepsize As Single
        Dim yPos1 As Single
        Dim yPos2 As Single
        Dim XPos1 As Integer
        Dim XPos2 As Integer
        ' This is computed the same way as yGridCnt in DrawZoutGridLines, so the curve's top value
        ' equals the top label of the right scale.
        Dim MaxYGridCount As Integer = CInt(Math.Ceiling(ZoutMax / 0.001))
        'don't need ripple analysis, drawing continous line
        Dim penGreen As New Pen(Color.Green, 2)
        ' Pixels per ohm: the plot height divided by the full-scale value. For example, 300 pixels
        ' over 5 × 0.001 = 0.005 Ω gives 60000 pixels per ohm.
        ZoutGaindBstepsize = CSng(yAxisLength / (MaxYGridCount * 0.001))
        XInc = Wf(0)
        XPos1 = CInt(XInc)
        XInc = Wf(1)
        XPos2 = CInt(XInc)

        ' Maps a value to a pixel y measured down from the top of the plot. Continuing the
        ' example, a gain of 0.002 gives (0.005 - 0.002) × 60000 + 30 = 210.
        yPos1 = CSng(((MaxYGridCount * 0.001) - ZoutGain(0)) * ZoutGaindBstepsize + marginTop)
        yPos2 = CSng(((MaxYGridCount * 0.001) - ZoutGain(1)) * ZoutGaindBstepsize + marginTop)
        Dim BodeGraphPath As New System.Drawing.Drawing2D.GraphicsPath

        'If a point is not viable, compare the next two points.
        'Previously (YPpos < marginTop), indicated a +60db error sometimes
        IsValidToDraw = ((yPos1 > marginTop) And (yPos2 > marginTop) And (yPos1 < (picZoutPlot.Height - marginBottom)) And (yPos2 < (picZoutPlot.Height - marginBottom)))
        ' A segment is added only if both ends lie strictly inside the vertical plot bounds.
        ' Segments out of range are skipped, not clipped. Within one figure, GraphicsPath.AddLine
        ' joins each new segment to the previous end point, so a skipped stretch appears as a
        ' straight bridge.
        If IsValidToDraw Then
            BodeGraphPath.AddLine(CSng(XPos1), yPos1, CSng(XPos2), yPos2)
        End If

        'drawing the other grat
        For xi = 1 To Wf.Length - 3

            ' xi runs from 1 to 268, so the last segment joins indices 268 and 269. With the first
            ' pair added above, this covers all 270 filled positions.
            XPos1 = Wf(xi)
            XPos2 = Wf(xi + 1)
            ' The previous end point becomes this segment's start, so each sample is converted to
            ' pixels only once.
            yPos1 = yPos2
            yPos2 = CSng(((MaxYGridCount * 0.001) - ZoutGain(xi + 1)) * ZoutGaindBstepsize + marginTop)
            IsValidToDraw = ((yPos1 > marginTop) And (yPos2 > marginTop) And (yPos1 < picZoutPlot.Height - marginBottom) And (yPos2 < (picZoutPlot.Height - marginBottom)))
            If IsValidToDraw Then
                BodeGraphPath.AddLine(CSng(XPos1), yPos1, CSng(XPos2), yPos2)
            End If

        Next xi

        ' The whole path is drawn in one call, so the bridging joins described above are drawn as
        ' well.
        gZout.DrawPath(penGreen, BodeGraphPath)
        penGreen.Dispose()
        BodeGraphPath.Dispose()

    End Sub
    ''' <summary>
    ''' Plots ZoutOL as a 2-pixel red path, using the same x positions and procedure as
    ''' DrawZoutPhaseGainCurve but with the open-loop scale.
    ''' </summary>
    Sub DrawZoutLCCurve(ByVal gZout As Graphics)
        Const marginRight = 45
        Const marginLeft = 45
        Const marginBottom = 40
        Const marginTop = 30
        Dim yAxisLength As Single
        Dim xAxisLength As Single
        Dim XSubGridSpacing As Single
        Dim Wf(270) As Integer
        Dim Wi As Integer
        Dim Fptx As Integer
        Dim XMajorGrid As Single
        Dim xi As Integer
        Dim Ripple As Integer
        Dim IsValidToDraw As Boolean

        yAxisLength = picZoutPlot.Height - (marginTop + marginBottom)
        xAxisLength = picZoutPlot.Width - (marginLeft + marginRight)
        XSubGridSpacing = xAxisLength / 270

        XMajorGrid = xAxisLength / 3
        Dim Rippleed As Boolean = False

        Wi = 0
        For xi = 0 To 2
            Fptx = CInt(marginLeft + Math.Round(XMajorGrid * xi))
            Wf(Wi) = Fptx
            Wi = Wi + 1
            For Ripple = 1 To 89
                Wf(Wi) = CInt(Fptx + Math.Round(Math.Log10(1 + Ripple / 10) * XMajorGrid))
                Wi = Wi + 1
            Next
        Next

        Dim XInc As Single
        Dim ZoutGaindBstepsize As Single
        Dim yPos1 As Single
        Dim yPos2 As Single
        Dim XPos1 As Integer
        Dim XPos2 As Integer

        Dim MaxYGridCount As Integer = CInt(Math.Ceiling(ZoutOLMax / 0.001))

        ' Rounds the step count up to a multiple of 5 so the top matches the left-axis labels. For
        ' example, 12 steps become 15, a full scale of 0.015.
        MaxYGridCount = CInt(Math.Round(Math.Ceiling(MaxYGridCount / 5) * 5))
        'don't need ripple analysis, drawing continous line
        Dim penRed As New Pen(Color.Red, 2)
        ' Pixels per ohm for the open-loop scale. For example, 300 pixels over 0.015 Ω gives 20000
        ' pixels per ohm.
        ZoutGaindBstepsize = CSng(yAxisLength / (MaxYGridCount * 0.001))
        XInc = Wf(0)
        XPos1 = CInt(XInc)
        XInc = Wf(1)
        XPos2 = CInt(XInc)

        yPos1 = CSng((MaxYGridCount * 0.001 - ZoutOL(0)) * ZoutGaindBstepsize + marginTop)
        yPos2 = CSng((MaxYGridCount * 0.001 - ZoutOL(1)) * ZoutGaindBstepsize + marginTop)
        Dim BodeGraphPath As New System.Drawing.Drawing2D.GraphicsPath

        'If a point is not viable, compare the next two points.
        'Previously (YPpos < marginTop), indicated a +60db error sometimes
        IsValidToDraw = ((yPos1 > marginTop) And (yPos2 > marginTop) And (yPos1 < (picZoutPlot.Height - marginBottom)) And (yPos2 < (picZoutPlot.Height - marginBottom)))
        ' Uses the same rule as the green curve: both ends must be strictly inside the vertical
        ' bounds, otherwise the segment is left out.
        If IsValidToDraw Then
            BodeGraphPath.AddLine(CSng(XPos1), yPos1, CSng(XPos2), yPos2)
        End If

        'drawing the other grat
        For xi = 1 To Wf.Length - 3

            XPos1 = Wf(xi)
            XPos2 = Wf(xi + 1)
            ' Carries the previous end point forward so each ZoutOL sample is mapped only once.
            yPos1 = yPos2
            yPos2 = (MaxYGridCount * 0.001 - ZoutOL(xi + 1)) * ZoutGaindBstepsize + marginTop
            IsValidToDraw = ((yPos1 > marginTop) And (yPos2 > marginTop) And (yPos1 < (picZoutPlot.Height - marginBottom)) And (yPos2 < (picZoutPlot.Height - marginBottom)))
            If IsValidToDraw Then
                BodeGraphPath.AddLine(CSng(XPos1), yPos1, CSng(XPos2), yPos2)
            Else

            End If


        Next xi

        gZout.DrawPath(penRed, BodeGraphPath)
        penRed.Dispose()
        BodeGraphPath.Dispose()

    End Sub

    Private Sub trkPreset_Scroll(sender As Object, e As EventArgs) Handles trkPreset.Scroll
        ' The label shows the slider position, which is also the 1-based preset number that the
        ' save and load buttons use.
        lblPreset.Text = trkPreset.Value.ToString
    End Sub

    Private Sub btnSavePID_Click(sender As Object, e As EventArgs) Handles btnSavePID.Click
        ' The preset slot is trkPreset.Value - 1, so a slider value of 3 stores into slot 2 of
        ' PresetPIDs and PresetATAs. The PID part is taken from the form controls, not from the
        ' device.
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kp = nudKp.Value
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Ki = nudKi.Value
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kd = nudKd.Value
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole1 = nudKpole1.Value
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole2 = nudKpole2.Value

        ' The ATA fields are read live from the device registers for loop 0 or loop 1. For any
        ' other _loopNumber, only the PID values above are saved.
        Select Case _loopNumber
            Case 0
                ' Each field reads its own register: P, D and HTH come from FC registers, Lth
                ' comes from the ERR_LTH register, and DiodeBrake comes from the DIODE_BRAKE
                ' register.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_FC_P)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_FC_D)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_FC_HTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_ERR_LTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_FC_SHAPE)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_DIODE_BRAKE)
            Case 1
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_FC_P)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_FC_D)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_FC_HTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_ERR_LTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_FC_SHAPE)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_DIODE_BRAKE)
        End Select

    End Sub

    Private Sub btnLoadPID_Click(sender As Object, e As EventArgs) Handles btnLoadPID.Click
        ' Loading reverses the save. The PID controls are set from the chosen slot first, then the
        ' stored ATA values are written back to the device.
        SetValue(nudKp, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kp)
        SetValue(nudKi, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Ki)
        SetValue(nudKd, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kd)
        SetValue(nudKpole1, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole1)
        SetValue(nudKpole2, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole2)

        ' Writes go only to the register set of the current loop. For other _loopNumber values,
        ' only the PID controls change.
        Select Case _loopNumber
            Case 0
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_FC_P, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P)
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_FC_D, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D)
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_FC_HTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth)
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_ERR_LTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth)
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_FC_SHAPE, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape)
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_DIODE_BRAKE, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake)
            Case 1
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_FC_P, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P)
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_FC_D, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D)
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_FC_HTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth)
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_ERR_LTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth)
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_FC_SHAPE, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape)
                UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_DIODE_BRAKE, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake)
        End Select
    End Sub

    Private Sub btnLoadFromModelAT_Click(sender As Object, e As EventArgs) Handles btnLoadFromModelAT.Click
        ' Copies the model values into the auto-tune text boxes: Fsw divided by 1000 and loadline
        ' multiplied by 1000. The numbers are converted to text implicitly.
        txtFswAT.Text = Fsw / 1000
        txtLoadlineAT.Text = loadline * 1000
        txtNumOfPhasesAT.Text = numberOfPhases

        ' The inductor value comes from the Device model for this loop, not from a form control.
        txtLoutAT.Text = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudInductor.ToString

        Dim QuantBank1 As Single = nudBank1Quantity.Value
        Dim CESL1 As Single
        Dim REsr1 As Single
        Dim LESL1 As Single

        Dim QuantBank2 As Single = nudBank2Quantity.Value
        Dim CESL2 As Single
        Dim REsr2 As Single
        Dim LESL2 As Single

        Dim QuantBank3 As Single = nudBank3Quantity.Value
        Dim CESL3 As Single
        Dim REsr3 As Single
        Dim LESL3 As Single

        Dim QuantBank4 As Single = nudBank4Quantity.Value
        Dim CESL4 As Single
        Dim REsr4 As Single
        Dim LESL4 As Single

        ' An empty bank adds a token 1e-10 F, which is 0.0001 µF, to the total. It also skips the
        ' Else formulas, which divide by the quantity.
        If QuantBank1 = 0 Then
            CESL1 = 0.0000000001
            LESL1 = 0
            REsr1 = 0
        Else
            ' Identical parts in parallel: capacitance adds up, while ESL and ESR divide by the
            ' count. For example, 4 parts of 22 µF, 400 pH and 2 mΩ give 88e-6 F, 100e-12 H and
            ' 0.0005 Ω.
            CESL1 = CDbl(nudBank1Cap.Value) * 0.000001 * QuantBank1
            LESL1 = nudBank1ESL.Value * 0.000000000001 / QuantBank1
            REsr1 = nudBank1ESR.Value * 0.001 / QuantBank1
        End If

        If QuantBank2 = 0 Then
            CESL2 = 0.0000000001
            LESL2 = 0
            REsr2 = 0

        Else
            CESL2 = CDbl(nudBank2Cap.Value) * 0.000001 * QuantBank2
            LESL2 = nudBank2ESL.Value * 0.000000000001 / QuantBank2
            REsr2 = nudBank2ESR.Value * 0.001 / QuantBank2

        End If

        If QuantBank3 = 0 Then
            CESL3 = 0.0000000001
            LESL3 = 0
            REsr3 = 0

        Else
            CESL3 = CDbl(nudBank3Cap.Value) * 0.000001 * QuantBank3
            LESL3 = nudBank3ESL.Value * 0.000000000001 / QuantBank3
            REsr3 = nudBank3ESR.Value * 0.001 / QuantBank3

        End If

        If QuantBank4 = 0 Then
            CESL4 = 0.0000000001
            LESL4 = 0
            REsr4 = 0

        Else
            CESL4 = CDbl(nudBank4Cap.Value) * 0.000001 * QuantBank4
            LESL4 = nudBank4ESL.Value * 0.000000000001 / QuantBank4
            REsr4 = nudBank4ESR.Value * 0.001 / QuantBank4

        End If

        ' The total capacitance is converted back to µF. With the example bank and three empty
        ' banks, this gives 88 + 3 × 0.0001 = 88.0003.
        txtCoutAT.Text = (CESL1 + CESL2 + CESL3 + CESL4) * 1000000.0!

        ' The current PID settings are copied into the auto-tune controls so the tuning starts
        ' from the values now on the form.
        SetValue(nudKpAT, nudKp.Value)
        SetValue(nudKiAT, nudKi.Value)
        SetValue(nudKdAT, nudKd.Value)
        SetValue(nudKpole1AT, nudKpole1.Value)
        SetValue(nudKpole2AT, nudKpole2.Value)

    End Sub

End Class
