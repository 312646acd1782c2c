' Renders a Bode plot onto a Graphics surface sized to picBodePlot. DrawGridLines clears the
' surface to white and draws the border, a three-decade logarithmic frequency grid, gain labels
' from -50 to 50 dB on the left and phase labels from -180 to 180 degrees on the right.
' DrawPhaseGainCurve then overlays a solid green gain curve and a dashed magenta phase curve from
' the bodeGain and bodePhase arrays, reading indices 0 to 269, which is 90 points per decade.
' Because DrawGridLines clears the surface, it has to run first or the curves are erased. Both
' methods hard-code the same margins and vertical scales, so changing one without the other
' misaligns curves and grid.
Partial Public Class KatahdinPID
    Inherits System.Windows.Forms.Form

    '--stability, bode gain/phase plot
    'http://ctms.engin.umich.edu/CTMS/index.php?aux=Home
    '--drawing custom dashed gridlines
    'http://stackoverflow.com/questions/4910012/drawing-a-dashed-line-using-the-system-drawing-objects

    Private Sub DrawGridLines(ByVal gBode As Graphics)
        Const noMajorHlines As Integer = 10
        Dim leftIndent As Single = 35, rightIndent As Single = 40, topIndent As Single = 20
        Dim bottomIndent As Single = 35, vHgt As Single, hWdth As Single
        Dim majorMinorSpacing As Single
        Dim dashValues() As Single = {3, 3}
        Dim graphPen As New System.Drawing.Pen(Color.DimGray, 1), redPen As New System.Drawing.Pen(Color.Red, 1)
        graphPen.DashStyle = Drawing.Drawing2D.DashStyle.Custom
        graphPen.DashPattern = dashValues
        redPen.DashStyle = Drawing.Drawing2D.DashStyle.Custom
        redPen.DashPattern = dashValues
        Dim darkPen As New System.Drawing.Pen(Color.DarkGray, 1)
        Dim greyPen As New System.Drawing.Pen(Color.Gray, 1)
        Dim blackPen As New System.Drawing.Pen(Color.Black, 1)
        Dim vSpacing As Integer, hSpacing As Integer, curXpt As Integer, yCurlocation As Integer
        Dim axisFont As New Font("Arial", 8, FontStyle.Regular)
        Dim fontSize11 As New Font("Arial", 8, FontStyle.Regular)
        Dim fontSize13bold As New Font("Arial", 9, FontStyle.Bold)
        Dim i As Integer, j As Integer, xIndx As Integer
        Dim xCurlocation As Integer, majorLineX As Integer
        Dim s As New StringFormat()
        s.Alignment = StringAlignment.Center
        s.LineAlignment = StringAlignment.Center

        gBode.Clear(Color.White)
        'draws border
        gBode.DrawLine(blackPen, leftIndent, topIndent, picBodePlot.Width - rightIndent, topIndent)
        gBode.DrawLine(blackPen, leftIndent, picBodePlot.Height - bottomIndent, picBodePlot.Width - rightIndent, picBodePlot.Height - bottomIndent)
        gBode.DrawLine(blackPen, leftIndent, picBodePlot.Height - bottomIndent, leftIndent, topIndent)
        gBode.DrawLine(blackPen, picBodePlot.Width - rightIndent, topIndent, picBodePlot.Width - rightIndent, picBodePlot.Height - bottomIndent)
        'computes spacing between various grid lines
        vHgt = picBodePlot.Height - (bottomIndent + topIndent)
        hWdth = picBodePlot.Width - (leftIndent + rightIndent)
        ' Ten divisions of the plot height, rounded to whole pixels; for example, a 235-pixel-high
        ' control gives vHgt 180 and vSpacing 18.
        vSpacing = CInt(vHgt / noMajorHlines)
        ' One decade's width, used here only to step the x-axis labels.
        hSpacing = CInt(hWdth / 3)
        yCurlocation = picBodePlot.Height - bottomIndent
        'draws left-hand axis labels
        For i = -noMajorHlines \ 2 To noMajorHlines \ 2
            If i < 0 Then
                ' Negative labels start 4 px further left to make room for the minus sign.
                gBode.DrawString((i * 10), axisFont, Brushes.Green, 13, yCurlocation - 6)
            Else
                gBode.DrawString((i * 10), axisFont, Brushes.Green, 17, yCurlocation - 6)
            End If
            yCurlocation -= vSpacing
        Next
        'adds graph name
        gBode.DrawString("Bode Plot", fontSize13bold, Brushes.Black, leftIndent + CInt(hWdth / 2) - 30, 3)
        'adds rotated left-axis label
        gBode.RotateTransform(270)
        ' The rotation turns the text to read upward, and the appended translation then moves the
        ' rotated origin to x 9 at mid-height, where the centred StringFormat places the label;
        ' without Append the offset would be applied in rotated coordinates.
        gBode.TranslateTransform(9, topIndent + CInt(vHgt / 2), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Gain (dB)", axisFont, Brushes.Green, 0, 0, s)
        ' Reset so that later drawing is not rotated.
        gBode.ResetTransform()

        'adds rotated rt-hand-axis label
        gBode.RotateTransform(90)
        ' Same technique rotated 90 degrees, so the phase label reads downward along the right
        ' edge.
        gBode.TranslateTransform(picBodePlot.Width - 10, topIndent + CInt(vHgt / 2), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Phase (deg)", axisFont, Brushes.Magenta, 0, 0, s)
        gBode.ResetTransform()
        yCurlocation = picBodePlot.Height - bottomIndent
        For i = -noMajorHlines \ 2 To noMajorHlines \ 2
            ' 360 \ 10 = 36, so labels run from -180 to 180 in 36-degree steps, matching the scale
            ' DrawPhaseGainCurve uses for phase.
            gBode.DrawString((i * (360 \ noMajorHlines)), axisFont, Brushes.Magenta, picBodePlot.Width - rightIndent + 3, yCurlocation - 6)
            yCurlocation -= vSpacing
        Next

        'draws major vertical gridlines
        majorMinorSpacing = hWdth / 3
        ' The border already marks the outer decade edges, so only the two inner boundaries at 1/3
        ' and 2/3 of the width are drawn.
        xCurlocation = CInt(leftIndent + majorMinorSpacing)
        For xIndx = 0 To 1
            gBode.DrawLine(greyPen, xCurlocation, picBodePlot.Height - bottomIndent, xCurlocation, topIndent)
            xCurlocation += CInt(majorMinorSpacing)
        Next

        'draws log spaced intermediate minor vert. lines (minor log lines)
        For xIndx = 0 To 2
            majorLineX = CInt(leftIndent + CInt(majorMinorSpacing * xIndx))
            For j = 2 To 9
                ' Each minor line sits log10(j) of a decade past the decade start; with 100 px per
                ' decade, j=2 lands 30 px and j=5 lands 70 px to the right.
                xCurlocation = majorLineX + CInt(Math.Log10(j) * majorMinorSpacing)
                gBode.DrawLine(darkPen, xCurlocation, picBodePlot.Height - bottomIndent, xCurlocation, topIndent)
            Next
        Next

        curXpt = CInt(leftIndent - 6)
        yCurlocation = CInt(picBodePlot.Height - bottomIndent + 5)

        'draws and labels the x-axis
        For xIndx = 0 To 3
            ' Labels 1K, 10K, 100K and 1000K mark the four decade boundaries; the -6 start and the
            ' hSpacing-3 step nudge the text left to sit roughly under each line.
            gBode.DrawString(10 ^ xIndx & "K", axisFont, Brushes.Black, curXpt, yCurlocation)
            curXpt += hSpacing - 3
        Next
        gBode.DrawString("Freq (Hz)", fontSize11, Brushes.Black, leftIndent + CInt(hWdth / 2) - 20, yCurlocation + 10)

        'draws horizontal grid lines
        Dim starboardbottom, portboardbottom As Point, starboardTop, portboardTop As Point
        starboardbottom = New Point(leftIndent + 3, picBodePlot.Height - bottomIndent)
        portboardbottom = New Point(picBodePlot.Width - rightIndent - 3, picBodePlot.Height - bottomIndent)
        ' The first line starts one division above the bottom border, and the loop draws the nine
        ' inner lines, since the border supplies the outer two.
        starboardTop = New Point(starboardbottom.X, starboardbottom.Y - (vSpacing))
        portboardTop = New Point(portboardbottom.X, starboardbottom.Y - (vSpacing))

        For i = 1 To 9
            ' i=5 is the middle line, level with the 0 dB and 0 degree labels.
            If i = 5 Then
                gBode.DrawLine(redPen, starboardTop, portboardTop)
            Else
                gBode.DrawLine(graphPen, starboardTop, portboardTop)
            End If
            starboardTop.Y -= vSpacing
            portboardTop.Y -= vSpacing
        Next
        ' Every pen, font and the StringFormat are created per call and disposed here; the
        ' Graphics passed in is not disposed.
        graphPen.Dispose()
        redPen.Dispose()
        darkPen.Dispose()
        greyPen.Dispose()
        blackPen.Dispose()
        axisFont.Dispose()
        fontSize11.Dispose()
        fontSize13bold.Dispose()
        s.Dispose()
    End Sub
    Public Sub DrawPhaseGainCurve(ByVal gBode As Graphics)
        Dim i As Integer, j As Integer, k As Integer
        Dim leftIndent As Single = 35, rightIndent As Single = 40, topIndent As Single = 20
        Dim bottomIndent As Single = 35
        Dim vHgt As Single = picBodePlot.Height - (topIndent + bottomIndent)
        Dim hWdth As Single = picBodePlot.Width - (leftIndent + rightIndent)
        Dim pixelsPerIncr As Single = hWdth / 270
        ' 271 slots are declared, but only indices 0 to 269 are filled and read.
        Dim vertPixLoc(270) As Integer, rawPixLoc As Integer
        Dim pxPerMajorVDiv As Single = hWdth / 3
        Dim xPx1 As Single, xPx2 As Single, yPx1 As Single, yPx2 As Single
        Dim pixelsPerYunit As Single
        Dim phaseCurve As Drawing2D.GraphicsPath, gainCurve As Drawing2D.GraphicsPath
        Dim graphPen As Pen

        'sets up array that holds the screen pixel location for each data point (for logarithmic axis)
        k = 0
        For i = 0 To 2
            rawPixLoc = leftIndent + Math.Round(pxPerMajorVDiv * i)
            vertPixLoc(k) = rawPixLoc
            k += 1
            For j = 1 To 89
                ' j from 1 to 89 stands for 1.1 to 9.9 times the decade start in 0.1 steps; with
                ' 100 px per decade, j=10 (twice the start) lands at round(log10(2)*100) = 30 px,
                ' on the minor gridline for 2.
                vertPixLoc(k) = rawPixLoc + Math.Round(Math.Log10(1 + j / 10) * pxPerMajorVDiv)
                k += 1
            Next
        Next

        'create and draws the GAIN FUNC curve (green)
        pixelsPerYunit = vHgt / 100
        xPx1 = vertPixLoc(0)
        xPx2 = vertPixLoc(1)
        yPx1 = (50 - bodeGain(0)) * pixelsPerYunit + topIndent
        yPx2 = (50 - bodeGain(1)) * pixelsPerYunit + topIndent
        gainCurve = New Drawing2D.GraphicsPath
        Dim safeToDraw As Boolean
        ' A segment is added only if both ends lie strictly between the top and bottom borders, so
        ' values at or beyond ±50 dB are not drawn over the margins. The path is one open figure,
        ' so GDI+ joins a segment added after skipped ones to the last added point.
        safeToDraw = (yPx1 > topIndent And yPx2 > topIndent) And (yPx1 < picBodePlot.Height - bottomIndent And yPx2 < picBodePlot.Height - bottomIndent)
        If safeToDraw Then gainCurve.AddLine(xPx1, yPx1, xPx2, yPx2)
        ' These segments continue from index 1 up to index 269; yPx1 reuses the previous end so
        ' that each value is converted only once.
        For i = 1 To 268
            xPx1 = vertPixLoc(i)
            xPx2 = vertPixLoc(i + 1)
            yPx1 = yPx2
            yPx2 = (50 - bodeGain(i + 1)) * pixelsPerYunit + topIndent
            safeToDraw = (yPx1 > topIndent And yPx2 > topIndent) And (yPx1 < picBodePlot.Height - bottomIndent And yPx2 < picBodePlot.Height - bottomIndent)
            If safeToDraw Then gainCurve.AddLine(xPx1, yPx1, xPx2, yPx2)
        Next
        graphPen = New Pen(Color.Green, 2)
        gBode.DrawPath(graphPen, gainCurve)
        graphPen.Dispose()
        gainCurve.Dispose()

        'create and draw the PHASE FUNC curve (magenta)
        pixelsPerYunit = vHgt / 360
        xPx1 = vertPixLoc(0)
        xPx2 = vertPixLoc(1)
        yPx1 = (180 - bodePhase(0)) * pixelsPerYunit + topIndent
        yPx2 = (180 - bodePhase(1)) * pixelsPerYunit + topIndent
        phaseCurve = New Drawing2D.GraphicsPath
        If (yPx1 > topIndent And yPx2 > topIndent) And (yPx1 < picBodePlot.Height - bottomIndent And yPx2 < picBodePlot.Height - bottomIndent) Then phaseCurve.AddLine(xPx1, yPx1, xPx2, yPx2)
        For i = 1 To 268
            xPx1 = vertPixLoc(i)
            xPx2 = vertPixLoc(i + 1)
            yPx1 = yPx2
            yPx2 = (180 - bodePhase(i + 1)) * pixelsPerYunit + topIndent
            If (yPx1 > topIndent And yPx2 > topIndent) And (yPx1 < picBodePlot.Height - bottomIndent And yPx2 < picBodePlot.Height - bottomIndent) Then phaseCurve.AddLine(xPx1, yPx1, xPx2, yPx2)
        Next
        ' A 6-on, 2-off dash pattern sets the phase curve apart from the solid gain curve.
        Dim dashValues() As Single = {6, 2}
        graphPen = New Pen(Color.Magenta, 2)
        graphPen.DashStyle = Drawing.Drawing2D.DashStyle.Custom
        graphPen.DashPattern = dashValues
        gBode.DrawPath(graphPen, phaseCurve)
        graphPen.Dispose()
        phaseCurve.Dispose()
    End Sub

End Class
