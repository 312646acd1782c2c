' Draws an output-impedance chart into the picZoutPlot area: a frame spanning three logarithmic
' frequency decades, labelled 1K to 1M, with a right-hand closed-loop scale in 0.001 Ω steps and a
' left-hand open-loop scale in 0.005 Ω steps. Two curves are drawn on it: ZoutGain in green and
' ZoutOL in red. DrawZoutGridLines clears the surface, so it has to run before the two curve
' methods. All three methods hard-code the same margins (45 left and right, 40 bottom, 30 top) and
' the same rounding of ZoutMax and ZoutOLMax, so that the curves line up with the grid and its
' labels. Each curve reads 270 samples, at indexes 0 to 269.
Partial Public Class MeldaraPIDUC
    Inherits System.Windows.Forms.UserControl

    Public Structure stMosfet
        Dim PartNo As String
        Dim Rds As Single
        Dim Rds10v As Single
        Dim Rg As Single
        Dim Vsp As Single
        Dim Vth As Single
        Dim Ciss As Single
        Dim Coss As Single
        Dim Qg As Single
        Dim Qgs As Single
        Dim Qrr As Single
    End Structure

    Public Structure stBode
        Dim Phase As Single
        Dim Gain As Single

    End Structure
    ''' <summary>
    ''' Clears the surface to white and draws the frame inset by the margins. It then draws both
    ''' vertical scales, the log frequency grid with its labels, and dashed horizontal lines for
    ''' each scale. Every pen, font and format it creates is disposed at the end.
    ''' </summary>
    Private Sub DrawZoutGridLines(gZout As Graphics)

        Dim maxXpoints, maxYpoints, dx As Single
        Dim X1, X2 As Integer

        Dim dY, yy, xx As Single

        Dim dashValues() As Single = {12, 6}
        Dim customDashPenGreen As New Pen(Color.Green, 1)

        customDashPenGreen.DashStyle = Drawing2D.DashStyle.Custom
        customDashPenGreen.DashPattern = dashValues

        Dim customDashPenMagenta As New Pen(Color.Coral, 1)
        Dim dahValues2() As Single = {6, 3}
        customDashPenMagenta.DashStyle = Drawing2D.DashStyle.Custom
        customDashPenMagenta.DashPattern = dahValues2

        Dim PenGrid As New Pen(Color.DarkGray, 1)
        Dim PenSubMajor As New Pen(Color.Gray, 1)
        Dim PenSubMinor As New Pen(Color.Black, 1)

        Dim vfont As New Font("Arial", 8, FontStyle.Regular)
        Dim vfont2 As New Font("Arial", 10, FontStyle.Regular)
        Dim vfontgrid As New Font("Arial", 8, FontStyle.Regular)
        Dim vfontgridTitle As New Font("Arial", 10, FontStyle.Bold)

        Dim Xoffset As Single = 45
        Dim XoffsetR As Single = 45

        Dim YoffsetB As Single = 40
        Dim YoffsetT As Single = 30

        Dim Tick As Integer
        Dim BasePoint As Point
        Dim EndpointMore As Point
        Dim drawFormat As New StringFormat

        drawFormat.Alignment = StringAlignment.Center
        drawFormat.LineAlignment = StringAlignment.Center

        'adjust 
        gZout.Clear(Color.White)

        gZout.DrawLine(PenSubMinor, Xoffset, YoffsetT, picZoutPlot.Width - XoffsetR, YoffsetT)
        gZout.DrawLine(PenSubMinor, Xoffset, picZoutPlot.Height - YoffsetB, picZoutPlot.Width - XoffsetR, picZoutPlot.Height - YoffsetB)
        gZout.DrawLine(PenSubMinor, Xoffset, picZoutPlot.Height - YoffsetB, Xoffset, YoffsetT)
        gZout.DrawLine(PenSubMinor, picZoutPlot.Width - XoffsetR, YoffsetT, picZoutPlot.Width - XoffsetR, picZoutPlot.Height - YoffsetB)

        maxYpoints = picZoutPlot.Height - (YoffsetB + YoffsetT)
        maxXpoints = picZoutPlot.Width - (Xoffset + XoffsetR)

        'Plot Zout Main Gain
        Dim ZoutTicks As Integer = Math.Ceiling(ZoutMax / 0.001)
        dY = maxYpoints / ZoutTicks
        dx = maxXpoints / 3 'Three Main Freq band

        ' Labels start 2 px above the bottom frame line and climb by dY. The extra 6 px offset in
        ' DrawString roughly centres the text on each tick.
        yy = picZoutPlot.Height - YoffsetB - 2

        For Tick = 0 To ZoutTicks
            gZout.DrawString(Format(Tick * 0.001, "0.000"), vfont2, Brushes.Green, picZoutPlot.Width - XoffsetR + 3, yy - 6)
            yy = yy - dY
        Next

        gZout.DrawString("Green : Closed Loop (Ω)", vfontgridTitle, Brushes.Green, 350, 7)
        gZout.DrawString("Red : Open Loop (Ω)", vfontgridTitle, Brushes.Red, 90, 7)

        gZout.RotateTransform(270) '-90
        gZout.TranslateTransform(9, YoffsetT + CInt(maxYpoints / 2), Drawing2D.MatrixOrder.Append)
        gZout.DrawString("", vfontgridTitle, Brushes.Green, 0, 3, drawFormat)
        ' Each rotate/translate pair is reset straight away, so the drawing that follows uses
        ' untransformed pixel coordinates again.
        gZout.ResetTransform()

        gZout.RotateTransform(90)
        gZout.TranslateTransform((picZoutPlot.Width - 10), YoffsetT + (CInt(maxYpoints / 2)), Drawing2D.MatrixOrder.Append)
        gZout.DrawString("", vfontgridTitle, Brushes.Blue, 0, 3, drawFormat)

        gZout.ResetTransform()

        'Ploy Zout OL
        Dim ZoutOLTicks As Integer = Math.Ceiling(ZoutOLMax / 0.001)
        ' Counts 5 mΩ steps rather than 1 mΩ steps. For example, ZoutOLMax 0.012 gives 12, and
        ' ceiling(12/5) gives 3, so the labels run 0.000, 0.005, 0.010, 0.015.
        ZoutOLTicks = Math.Ceiling(ZoutOLTicks / 5)

        dY = (maxYpoints / ZoutOLTicks)


        yy = picZoutPlot.Height - YoffsetB - 2

        For Tick = 0 To ZoutOLTicks
            gZout.DrawString(Format(Tick * 0.005, "0.000"), vfont2, Brushes.Red, 5, yy - 6)
            yy = yy - dY
        Next

        ' power of 10 

        ' Major freq gridline
        dx = maxXpoints / 3 'Three Main Freq band

        ' Major lines are drawn only at one third and two thirds of the width (10K and 100K). The
        ' frame's left and right edges stand for 1K and 1M.
        X2 = Xoffset + dx

        For Tick = 0 To 1
            gZout.DrawLine(PenSubMajor, X2, picZoutPlot.Height - YoffsetB, X2, YoffsetT)
            X2 += CInt(dx)
        Next

        'Sub Major
        For X1 = 0 To 2
            xx = Xoffset + CInt(dx * X1)
            For Tick = 2 To 9
                ' Within each decade, multiple n sits at log10(n) of the decade width. With dx =
                ' 300, n = 2 lands about 90 px from the decade start.
                X2 = xx + (CInt(Math.Log10(Tick) * dx))
                gZout.DrawLine(PenGrid, X2, picZoutPlot.Height - YoffsetB, X2, YoffsetT)
            Next
        Next

        'Freq ticklabel
        xx = Xoffset - 6
        yy = picZoutPlot.Height - YoffsetB + 5
        For Tick = 0 To 2
            ' 10 ^ Tick concatenated with "K" gives "1K", "10K" and "100K". Each label is shifted
            ' 3 px less than a full decade to keep the text roughly under its line.
            gZout.DrawString(10 ^ Tick & "K", vfont2, Brushes.Black, xx, yy)
            xx += dx - 3
        Next

        'reada last power 1M
        gZout.DrawString("1M", vfont2, Brushes.Black, xx, yy)
        gZout.DrawString("Freq (Hz)", vfontgridTitle, Brushes.Black, Xoffset + CInt(maxXpoints / 2) - 20, yy + 10)

        ' ZOUT CL Grid Lines
        BasePoint = New Point(Xoffset + 3, (picZoutPlot.Height - YoffsetB))
        EndpointMore = New Point(picZoutPlot.Width - XoffsetR - 3, (picZoutPlot.Height - YoffsetB))
        dY = maxYpoints / ZoutTicks
        ' The Single offsets are converted to integer Point coordinates, so each line position is
        ' rounded to a whole pixel as it steps upward.
        Dim X3 As New Point(BasePoint.X, BasePoint.Y - dY)
        Dim XX3 As New Point(EndpointMore.X, BasePoint.Y - dY)
        ' Only interior lines are drawn, because the top and bottom frame lines already mark the
        ' scale ends.
        For Tick = 1 To ZoutTicks - 1
            gZout.DrawLine(customDashPenGreen, X3, XX3)
            X3.Y = X3.Y - dY
            XX3.Y = XX3.Y - dY
        Next

        ' ZOUT OL GridLines 
        BasePoint = New Point(Xoffset + 3, (picZoutPlot.Height - YoffsetB))
        EndpointMore = New Point(picZoutPlot.Width - XoffsetR - 3, (picZoutPlot.Height - YoffsetB))
        dY = maxYpoints / ZoutOLTicks
        X3 = New Point(BasePoint.X, BasePoint.Y - dY)
        XX3 = New Point(EndpointMore.X, BasePoint.Y - dY)
        For Tick = 1 To ZoutOLTicks - 1
            gZout.DrawLine(customDashPenMagenta, X3, XX3)
            X3.Y = X3.Y - dY
            XX3.Y = XX3.Y - dY
        Next

        customDashPenGreen.Dispose()
        customDashPenMagenta.Dispose()
        PenGrid.Dispose()
        PenSubMajor.Dispose()
        PenSubMinor.Dispose()
        vfont.Dispose()
        vfont2.Dispose()
        vfontgrid.Dispose()
        vfontgridTitle.Dispose()
        drawFormat.Dispose()

    End Sub

    ''' <summary>
    ''' Plots ZoutGain as a green line against the closed-loop (right-hand) scale, mapping sample
    ''' index to a log-frequency x position through a lookup table.
    ''' </summary>
    Sub DrawZoutPhaseGainCurve(gZout As Graphics)
        Dim Xoffset As Single = 45
        Dim XoffsetR As Single = 45

        Dim YoffsetB As Single = 40
        Dim YoffsetT As Single = 30

        Dim f, i, m As Integer

        Dim YHight, XHight, dx, dy As Single
        Dim TableFreq(270) As Integer
        Dim TableX As Integer
        Dim dxFreq As Single

        ' Calculation table Freq 1K to 1M
        YHight = picZoutPlot.Height - (YoffsetT + YoffsetB)
        XHight = picZoutPlot.Width - (Xoffset + XoffsetR)
        dx = (XHight / 270)

        m = 0
        dxFreq = XHight / 3

        ' Each decade gets 90 x positions: the decade start, then 1.1 to 9.9 times it at log10(1 +
        ' i/10) of the decade width. For example, i = 89 lands at about 0.996 of the width. The
        ' three decades fill indexes 0 to 269.
        For f = 0 To 2 '3 decades
            TableX = Xoffset + Math.Round(dxFreq * f)
            TableFreq(m) = TableX
            m = m + 1
            For i = 1 To 89
                TableFreq(m) = TableX + Math.Round(Math.Log10(1 + (i / 10)) * (dxFreq))
                m = m + 1
            Next
        Next

        ' Uses the same whole-milliohm ceiling as the grid's right-hand labels, so dy is pixels
        ' per ohm over that rounded range.
        Dim ZOutMaxValue As Integer = Math.Ceiling(Me.ZoutMax / 0.001)
        dy = YHight / (ZOutMaxValue * 0.001)

        Dim x, x1, y, y1 As Single
        Dim draw As Boolean

        x = TableFreq(0)
        x1 = TableFreq(1)
        ' Inverts the value for screen coordinates. A gain equal to the rounded maximum maps to
        ' the top frame line (YoffsetT), and zero maps to the bottom line.
        y = ((ZOutMaxValue * 0.001) - Me.ZoutGain(0)) * dy + YoffsetT
        y1 = ((ZOutMaxValue * 0.001) - Me.ZoutGain(1)) * dy + YoffsetT

        Dim path As New Drawing2D.GraphicsPath

        ' A segment is kept only if both ends lie strictly inside the frame; otherwise it is
        ' dropped rather than clipped. Because all kept segments go into one open figure,
        ' GraphicsPath joins each new line to the previous end point with a straight line.
        draw = (y > YoffsetT And y1 > YoffsetT) And (y < picZoutPlot.Height - YoffsetB And y1 < picZoutPlot.Height - YoffsetB)


        If draw = True Then
            path.AddLine(x, y, x1, y1)
        End If

        ' Walks segments 1 to 268, ending at sample 269. y takes the previous y1, so each ZoutGain
        ' value is converted only once.
        For f = 1 To 268
            x = TableFreq(f)
            x1 = TableFreq(f + 1)
            y = y1
            y1 = ((ZOutMaxValue * 0.001) - Me.ZoutGain(f + 1)) * dy + YoffsetT

            draw = (y > YoffsetT And y1 > YoffsetT) And (y < picZoutPlot.Height - YoffsetB And y1 < picZoutPlot.Height - YoffsetB)
            If draw = True Then
                path.AddLine(x, y, x1, y1)
            End If
        Next

        Dim vpouzin As New Pen(Color.Green, 2)
        gZout.DrawPath(vpouzin, path)
        vpouzin.Dispose()
        path.Dispose()

    End Sub
    ''' <summary>
    ''' Plots ZoutOL in red against the open-loop (left-hand) scale. The method follows the same
    ''' table, mapping and inside-frame test as the closed-loop curve.
    ''' </summary>
    Sub DrawZoutLCCurve(gZout As Graphics)
        Dim Xoffset As Single = 45
        Dim XoffsetR As Single = 45

        Dim YoffsetB As Single = 40
        Dim YoffsetT As Single = 30

        Dim f, i, m As Integer

        Dim YHight, XHight, dx, dy As Single
        Dim TableFreq(270) As Integer
        Dim TableX As Integer
        Dim dxFreq As Single
        Dim Filled As Boolean = False
        ' Calculation table Freq 1K to 1M
        YHight = picZoutPlot.Height - (YoffsetT + YoffsetB)
        XHight = picZoutPlot.Width - (Xoffset + XoffsetR)
        dx = (XHight / 270)

        m = 0
        dxFreq = XHight / 3

        For f = 0 To 2 '3 decades
            TableX = Xoffset + Math.Round(dxFreq * f)
            TableFreq(m) = TableX
            m = m + 1
            For i = 1 To 89
                TableFreq(m) = TableX + Math.Round(Math.Log10(1 + (i / 10)) * (dxFreq))
                m = m + 1
            Next
        Next

        Dim ZOutMaxValue As Integer = Math.Ceiling(Me.ZoutOLMax / 0.001)
        ' Rounds to a multiple of 5 mΩ to match the grid's left scale. For example, 0.012 gives
        ' 12, then 15, so the top of the frame is 0.015 Ω, the same as the last label drawn by
        ' DrawZoutGridLines.
        ZOutMaxValue = Math.Ceiling(ZOutMaxValue / 5) * 5
        dy = YHight / (ZOutMaxValue * 0.001)

        Dim x, x1, y, y1 As Single
        Dim draw As Boolean

        x = TableFreq(0)
        x1 = TableFreq(1)
        y = ((ZOutMaxValue * 0.001) - Me.ZoutOL(0)) * dy + YoffsetT
        y1 = ((ZOutMaxValue * 0.001) - Me.ZoutOL(1)) * dy + YoffsetT

        Dim path As New Drawing2D.GraphicsPath

        draw = (y > YoffsetT And y1 > YoffsetT) And (y < picZoutPlot.Height - YoffsetB And y1 < picZoutPlot.Height - YoffsetB)


        If draw = True Then
            path.AddLine(x, y, x1, y1)
        End If

        For f = 1 To 268
            x = TableFreq(f)
            x1 = TableFreq(f + 1)
            y = y1
            y1 = ((ZOutMaxValue * 0.001) - Me.ZoutOL(f + 1)) * dy + YoffsetT

            draw = (y > YoffsetT And y1 > YoffsetT) And (y < picZoutPlot.Height - YoffsetB And y1 < picZoutPlot.Height - YoffsetB)
            If draw = True Then
                path.AddLine(x, y, x1, y1)
            Else

            End If
        Next

        ' PATH
        Dim vpouzin As New Pen(Color.Red, 2)
        gZout.DrawPath(vpouzin, path)
        vpouzin.Dispose()
        path.Dispose()

    End Sub


End Class
