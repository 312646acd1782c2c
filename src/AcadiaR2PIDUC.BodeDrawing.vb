' Paints a Bode plot onto picBodePlot. The Paint handler first draws the frame, labels and grid,
' then overlays a gain curve from bodeGain and a phase curve from bodePhase. Both drawing methods
' compute the same plot rectangle from identical margins (35 left, 40 right, 35 bottom, 20 top),
' so the curves line up with the grid only while those constants match. The x axis is logarithmic
' over three decades, 1K to 1M, each a third of the width. Gain spans -50 to +50 dB and phase -180
' to +180 deg over the same height.
Imports System.Drawing.Drawing2D
Partial Public Class AcadiaR2PIDUC
    Inherits System.Windows.Forms.UserControl

#Region " Bode Plots "

    Private Sub picBodePlot_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBodePlot.Paint
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        DrawGridLines(e.Graphics)
        ' The grid must be drawn before the curves because DrawGridLines clears the whole surface.
        DrawPhaseGainCurve(e.Graphics)
    End Sub
    Private Sub DrawGridLines(ByVal gBode As Drawing.Graphics)
        Dim left As Single = 35
        Dim right As Single = 40
        Dim bottom As Single = 35
        Dim top As Single = 20
        Dim plotH, plotW, subX As Single
        Dim pw As Single() = {3, 3}

        Dim penFine As New Drawing.Pen(Color.DimGray, 1)
        With penFine
            .DashStyle = Drawing2D.DashStyle.Custom
            .DashPattern = pw
        End With
        Dim penRed As New Drawing.Pen(Color.Red, 1)
        With penRed
            .DashStyle = Drawing2D.DashStyle.Custom
            .DashPattern = pw
        End With
        Dim penFine2 As New Drawing.Pen(Color.DarkGray, 1)
        Dim penFineX As New Drawing.Pen(Color.Gray, 1)
        Dim penAxis As New Drawing.Pen(Color.Black, 1)
        Dim makrer As Integer
        Dim fontLbl As New Drawing.Font("Arial", 8, FontStyle.Regular)
        Dim fontLbl2 As New Drawing.Font("Arial", 8, FontStyle.Regular)
        Dim fontTitl As New Drawing.Font("Arial", 9, FontStyle.Bold)
        Dim lblPosX, lblPosY, lblPosX2 As Integer
        Dim subW As Integer
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' Clearing to white wipes the previous frame, so nothing from an earlier paint survives.
        gBode.Clear(Color.White)
        gBode.DrawLine(penAxis, left, top, picBodePlot.Width - right, top)
        gBode.DrawLine(penAxis, left, picBodePlot.Height - bottom, picBodePlot.Width - right, picBodePlot.Height - bottom)
        gBode.DrawLine(penAxis, left, picBodePlot.Height - bottom, left, top)
        gBode.DrawLine(penAxis, picBodePlot.Width - right, top, picBodePlot.Width - right, picBodePlot.Height - bottom)

        plotH = picBodePlot.Height - (bottom + top)
        plotW = picBodePlot.Width - (left + right)
        ' Row spacing is rounded to whole pixels. For example, a height of 255 gives plotH 200 and
        ' makrer 20. Rounding can let the top label drift a few pixels from the top frame line.
        makrer = plotH / 10
        subW = plotW / 3
        lblPosY = picBodePlot.Height - bottom

        ' Eleven gain labels, -50 to 50 dB, are drawn from the bottom edge upward. Negative values
        ' start further left to leave room for the minus sign.
        For subY = -5 To 5
            If subY < 0 Then
                gBode.DrawString(subY * 10, fontLbl, Drawing.Brushes.Green, 13, lblPosY - 6)
            Else
                gBode.DrawString(subY * 10, fontLbl, Drawing.Brushes.Green, 17, lblPosY - 6)
            End If
            lblPosY -= makrer
        Next

        ' Draw a title in bold font at the top of the plot.
        gBode.DrawString("Bode Plot", fontTitl, Brushes.Black, left + CInt(plotW / 2) - 30, 3)

        ' Draw Y1-axes label.
        gBode.RotateTransform(270)
        ' The rotation is applied first and the translation is appended after it, so the text
        ' turns 270 degrees and then moves to x 9 at mid-height. The centred StringFormat keeps it
        ' centred on that point.
        gBode.TranslateTransform(9, top + CInt(plotH / 2), MatrixOrder.Append)
        gBode.DrawString("Gain (dB)", fontLbl, Brushes.Green, 0, 0, sf)
        ' The transform is reset so that later drawing is not rotated.
        gBode.ResetTransform()  ' Reset the transformation.

        ' Draw Y2-axes label.
        gBode.RotateTransform(90)
        gBode.TranslateTransform(picBodePlot.Width - 10, top + CInt(plotH / 2), MatrixOrder.Append)
        gBode.DrawString("Phase (deg)", fontLbl, Brushes.Magenta, 0, 0, sf)
        gBode.ResetTransform() ' Reset the transformation.

        lblPosY = picBodePlot.Height - bottom
        For subY = -5 To 5
            ' Phase labels share the gain rows in 36-degree steps, so each grid row stands for
            ' both 10 dB and 36 deg.
            gBode.DrawString(subY * 36, fontLbl, Drawing.Brushes.Magenta, picBodePlot.Width - right + 3, lblPosY - 6)
            lblPosY -= makrer
        Next

        ' Solid lines at one third and two thirds of the width mark the decade boundaries.
        subX = plotW / 3
        lblPosX = left + subX
        For subI = 0 To 1
            gBode.DrawLine(penFineX, lblPosX, picBodePlot.Height - bottom, lblPosX, top)
            lblPosX += CInt(subX)
        Next
        For i As Integer = 0 To 2
            lblPosX2 = left + CInt(subX * i)

            For j = 2 To 9
                ' Minor lines sit at log10(j) of a decade. With subX 100, j=2 lands 30 px in and
                ' j=5 lands 70 px in.
                lblPosX = lblPosX2 + CInt(Math.Log10(j) * subX)
                gBode.DrawLine(penFine2, lblPosX, picBodePlot.Height - bottom, lblPosX, top)
            Next
        Next

        lblPosX = left - 6
        lblPosY = picBodePlot.Height - bottom + 5
        For subI = 0 To 2   'Hz
            gBode.DrawString(10 ^ subI & "K", fontLbl, Brushes.Black, lblPosX, lblPosY)
            ' Each step is three pixels short of a decade so the labels stay roughly centred on
            ' their lines. 1M is drawn after the loop at the right edge.
            lblPosX += subW - 3
        Next subI
        gBode.DrawString("1M", fontLbl, Brushes.Black, lblPosX, lblPosY)
        ' Draw X-axis label.
        gBode.DrawString("Freq (Hz)", fontLbl2, Brushes.Black, left + CInt(plotW / 2) - 20, lblPosY + 10)

        Dim start1 As New Point(left + 3, picBodePlot.Height - bottom)
        Dim end1 As New Point(picBodePlot.Width - right - 3, picBodePlot.Height - bottom)
        Dim start2 As New Point(start1.X, start1.Y - makrer)
        Dim end2 As New Point(end1.X, start1.Y - makrer)
        ' Nine dashed rows are drawn between the frame edges. Row 5 is the middle, 0 dB and 0 deg,
        ' and is drawn in red.
        For i As Integer = 1 To 9
            If i = 5 Then
                gBode.DrawLine(penRed, start2, end2)
            Else
                gBode.DrawLine(penFine, start2, end2)
            End If
            start2.Y -= makrer
            end2.Y -= makrer
        Next
        penFine.Dispose()
        penRed.Dispose()
        penFine2.Dispose()
        penFineX.Dispose()
        penAxis.Dispose()
        fontLbl.Dispose()
        fontLbl2.Dispose()
        fontTitl.Dispose()
        sf.Dispose()
    End Sub ' DrawGridLines

    Public Sub DrawPhaseGainCurve(ByVal gBode As Drawing.Graphics)
        Dim left As Single = 35
        Dim right As Single = 40
        Dim bottom As Single = 35
        Dim top As Single = 20
        Dim plotH As Single = picBodePlot.Height - (top + bottom)
        Dim plotW As Single = picBodePlot.Width - (left + right)
        Dim dX As Single = plotW / 270
        ' The array has 271 elements, but only indices 0 to 269 are filled.
        Dim points(270) As Integer

        Dim sy As Single
        Dim x1, y1, x2, y2 As Single
        Dim subW As Single = plotW / 3
        Dim k, i, lblPosX As Integer

        k = 0
        For subI = 0 To 2   'Hz
            lblPosX = left + Math.Round(subW * subI)
            points(k) = lblPosX
            k += 1
            For j = 1 To 89
                ' Each decade holds 90 x positions, at 1.0 to 9.9 times its start in 0.1 steps.
                ' Index k equals 90 times the decade plus j, so bodeGain and bodePhase must follow
                ' the same layout. With subW 100, j=10 gives log10(2), about 30 px.
                points(k) = lblPosX + Math.Round(Math.Log10(1 + (j / 10)) * subW)
                k += 1
            Next
        Next

        'GAIN
        sy = plotH / 100 ' top to -50dB
        x1 = points(0)
        x2 = points(1)
        ' Gain 50 maps to the top line and -50 to the bottom line.
        y1 = ((50 - bodeGain(0)) * sy) + top
        y2 = ((50 - bodeGain(1)) * sy) + top
        Dim pth As New GraphicsPath()
        ' A segment is added only when both ends lie strictly inside the frame vertically.
        If y1 > top And y2 > top And y1 < picBodePlot.Height - bottom And y2 < picBodePlot.Height - bottom Then
            pth.AddLine(x1, y1, x2, y2)
        End If
        ' The loop stops at 268 so that i+1 reaches 269, the last filled point. y1 reuses the
        ' previous y2, so each value is computed once.
        For i = 1 To 268
            x1 = points(i)     ' val: 0 - 90
            x2 = points(i + 1)
            y1 = y2
            y2 = ((50 - bodeGain(i + 1)) * sy) + top
            If y1 > top And y2 > top And y1 < picBodePlot.Height - bottom And y2 < picBodePlot.Height - bottom Then
                pth.AddLine(x1, y1, x2, y2)
            End If
        Next

        ' Draw green line
        Dim penGain As New Drawing.Pen(Color.Green, 2)
        gBode.DrawPath(penGain, pth)
        penGain.Dispose()

        ' PHASE
        sy = plotH / 360 ' 180 deg to -180 deg
        x1 = points(0)
        x2 = points(1)
        y1 = ((180 - bodePhase(0)) * sy) + top
        y2 = ((180 - bodePhase(1)) * sy) + top
        ' The gain path is disposed before a new one replaces it.
        pth.Dispose()
        pth = New GraphicsPath()
        ' Phase segments are tested only against the top line; no bottom bound is checked here.
        If y1 > top And y2 > top Then
            pth.AddLine(x1, y1, x2, y2)
        End If
        For i = 1 To 268
            x1 = points(i)     ' val: 0 - 90
            x2 = points(i + 1)
            y1 = y2
            y2 = ((180 - bodePhase(i + 1)) * sy) + top
            If y1 > top And y2 > top Then
                pth.AddLine(x1, y1, x2, y2)
            End If
        Next

        ' Draw magenta dashed line
        Dim dn As Single() = {6, 2}
        Dim penMagenta As New Drawing.Pen(Color.Magenta, 2)
        With penMagenta
            .DashStyle = Drawing2D.DashStyle.Custom
            .DashPattern = dn
        End With
        gBode.DrawPath(penMagenta, pth)
        penMagenta.Dispose()
        pth.Dispose()
    End Sub

#End Region
End Class
