' Draws a two-scale plot onto a Graphics for picZoutPlot: three equal log-frequency decades
' across, and two linear vertical scales. The closed-loop scale is on the right in 0.001 steps and
' the open-loop scale is on the left in 0.005 steps. DrawZoutGridLines clears the surface, so it
' must run before DrawZoutPhaseGainCurve and DrawZoutLCCurve, which draw over it. All three use
' the same fixed margins and recompute the same full-scale values, so each curve lands on its
' labelled divisions. The curves read 270 samples from ZoutGain or ZoutOL, spread over 90
' log-spaced points per decade.
Imports System.Drawing.Drawing2D

Partial Public Class BaxterPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Draws the frame, both value scales, the legend and the log frequency grid. It disposes each
    ''' pen, font and format it creates before returning.
    ''' </summary>
    Private Sub DrawZoutGridLines(ByVal gZout As Graphics)
        Dim iCount As Integer
        Dim iCount2 As Integer
        Dim sngLeftMargin As Single
        Dim sngRightMargin As Single
        Dim sngTopMargin As Single
        Dim sngBottomMargin As Single
        Dim sngWidth As Single
        Dim sngHeight As Single
        Dim sngDeltaY As Single
        Dim sngDeltaX As Single
        Dim sngOctave As Single
        Dim iOffset As Integer
        Dim iBaseOffset As Integer
        Dim iZoutCount As Integer
        Dim iZoutOLCount As Integer
        Dim sngBottomEdge As Single
        Dim sngLeftEdge As Single
        Dim pt1 As Point
        Dim pt2 As Point
        Dim pt3 As Point
        Dim pt4 As Point

        ' These four margins are repeated in both curve methods and must stay equal there, or the
        ' curves no longer line up with the frame.
        sngLeftMargin = 45
        sngRightMargin = 45
        sngTopMargin = 30
        sngBottomMargin = 40


        'pens for each pattern
        Dim PenZoutG As Pen
        Dim dashValuesZoutG(1) As Single
        dashValuesZoutG(0) = 12
        dashValuesZoutG(1) = 6
        PenZoutG = New Pen(Color.Green, 1)
        PenZoutG.DashStyle = DashStyle.Custom
        PenZoutG.DashPattern = dashValuesZoutG

        Dim PenZoutL As Pen
        Dim dashValuesZoutL(1) As Single
        dashValuesZoutL(0) = 6
        dashValuesZoutL(1) = 3
        PenZoutL = New Pen(Color.Coral, 1)
        PenZoutL.DashStyle = DashStyle.Custom
        PenZoutL.DashPattern = dashValuesZoutL

        Dim PenMinor As New Pen(Color.DarkGray, 1)
        Dim PenMajor As New Pen(Color.Gray, 1)
        Dim PenAxis As New Pen(Color.Black, 1)

        Dim FntPats As New Font("Arial", 8, FontStyle.Regular)
        Dim FntGrid As New Font("Arial", 10, FontStyle.Regular)
        Dim FntPhase As New Font("Arial", 8, FontStyle.Regular)
        Dim FntBode As New Font("Arial", 10, FontStyle.Bold)

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        gZout.Clear(Color.White)

        'draw top axis
        gZout.DrawLine(PenAxis, sngLeftMargin, sngTopMargin, picZoutPlot.Width - sngRightMargin, sngTopMargin)
        'draw bottom axis
        gZout.DrawLine(PenAxis, sngLeftMargin, picZoutPlot.Height - sngBottomMargin, picZoutPlot.Width - sngRightMargin, picZoutPlot.Height - sngBottomMargin)
        'draw left axis
        gZout.DrawLine(PenAxis, sngLeftMargin, picZoutPlot.Height - sngBottomMargin, sngLeftMargin, sngTopMargin)
        'draw right axis
        gZout.DrawLine(PenAxis, picZoutPlot.Width - sngRightMargin, sngTopMargin, picZoutPlot.Width - sngRightMargin, picZoutPlot.Height - sngBottomMargin)

        'calculate width and height
        sngHeight = picZoutPlot.Height - (sngBottomMargin + sngTopMargin)
        sngWidth = picZoutPlot.Width - (sngLeftMargin + sngRightMargin)

        'Closed Loop Params
        iZoutCount = System.Math.Ceiling(ZoutMax / 0.001)
        ' The closed-loop full scale is counted in 0.001 steps and rounded up. For example,
        ' ZoutMax 0.0042 gives 5 divisions labelled 0.000 to 0.005, and with a 300-pixel plot
        ' height each division is 60 pixels.
        sngDeltaY = sngHeight / iZoutCount   'height division for grid

        sngOctave = sngWidth / 3   'horizontal division for grid
        ' Labels start 2 pixels above the bottom frame line and climb one division per pass. The
        ' -6 passed to DrawString raises the text so it sits near its gridline.
        sngBottomEdge = picZoutPlot.Height - sngBottomMargin - 2

        For iCount = 0 To iZoutCount
            gZout.DrawString(Format(iCount * 0.001, "0.000"), FntGrid, Brushes.Green, picZoutPlot.Width - sngRightMargin + 3, sngBottomEdge - 6)
            sngBottomEdge = sngBottomEdge - sngDeltaY
        Next


        ' The legend uses fixed pixel positions and does not move when the control is resized.
        gZout.DrawString("Green : Closed Loop (Ω)", FntBode, Brushes.Green, 350, 7)
        gZout.DrawString("Red : Open Loop (Ω)", FntBode, Brushes.Red, 90, 7)

        'Zout Apps
        gZout.RotateTransform(270)
        ' The rotation is applied first and the translation is appended after it, so text is
        ' turned and then moved to mid-height. ResetTransform restores the identity so later
        ' drawing is not rotated.
        gZout.TranslateTransform(9, sngTopMargin + CInt(sngHeight / 2), Drawing2D.MatrixOrder.Append)
        gZout.DrawString("", FntBode, Brushes.Green, 0, 3, sf)
        gZout.ResetTransform()


        gZout.RotateTransform(90)
        gZout.TranslateTransform(picZoutPlot.Width - 10, sngTopMargin + CInt(sngHeight / 2), Drawing2D.MatrixOrder.Append)
        gZout.DrawString("", FntBode, Brushes.Blue, 0, 3, sf)
        gZout.ResetTransform()


        'Open Loop Params
        iZoutOLCount = System.Math.Ceiling(ZoutOLMax / 0.001)
        ' The open-loop scale counts 0.005 steps. For example, ZoutOLMax 0.0123 gives 13
        ' thousandths, and Ceiling(13/5) gives 3 divisions labelled 0.000, 0.005, 0.010 and 0.015.
        ' The Double results of Ceiling are narrowed to Integer on assignment.
        iZoutOLCount = System.Math.Ceiling(iZoutOLCount / 5)
        sngDeltaY = sngHeight / iZoutOLCount   'height division for grid
        sngBottomEdge = picZoutPlot.Height - sngBottomMargin - 2

        For iCount = 0 To iZoutOLCount

            gZout.DrawString(Format(iCount * 0.005, "0.000"), FntGrid, Brushes.Red, 5, sngBottomEdge - 6)
            sngBottomEdge = sngBottomEdge - sngDeltaY

        Next


        ' The width is split into three equal decades. Major lines are drawn only at one and two
        ' thirds, because the frame sides mark the outer ends.
        sngDeltaX = sngWidth / 3   'horizontal division for grid

        iOffset = sngLeftMargin + sngDeltaX
        'draw major grids
        For iCount = 0 To 1
            gZout.DrawLine(PenMajor, iOffset, picZoutPlot.Height - sngBottomMargin, iOffset, sngTopMargin)

            iOffset = iOffset + CInt(sngDeltaX)
        Next

        'draw minor grids
        For iCount = 0 To 2
            iBaseOffset = (sngLeftMargin + CInt(sngDeltaX * iCount))
            For iCount2 = 2 To 9
                ' Minor lines fall at log10(n) of a decade for n from 2 to 9. With a 300-pixel
                ' decade, n=2 sits about 90 pixels in and n=5 about 210.
                iOffset = iBaseOffset + CInt(System.Math.Log10(iCount2) * (sngDeltaX))
                gZout.DrawLine(PenMinor, iOffset, picZoutPlot.Height - sngBottomMargin, iOffset, sngTopMargin)
            Next iCount2

        Next iCount

        'draw X labels
        sngLeftEdge = sngLeftMargin - 6
        sngBottomEdge = picZoutPlot.Height - sngBottomMargin + 5


        For iCount = 0 To 2
            ' This writes 1K, 10K and 100K from 10^iCount. Each step moves 3 pixels less than a
            ' decade, which leaves the final position for the 1M label at the right frame.
            gZout.DrawString(10 ^ iCount & "K", FntGrid, Brushes.Black, sngLeftEdge, sngBottomEdge) : sngLeftEdge = sngLeftEdge + sngOctave - 3
        Next iCount
        gZout.DrawString("1M", FntGrid, Brushes.Black, sngLeftEdge, sngBottomEdge)

        gZout.DrawString("Freq (Hz)", FntBode, Brushes.Black, sngLeftMargin + CInt(sngWidth / 2) - 20, sngBottomEdge + 10)

        'Zout Gridlines
        pt1 = New Point(sngLeftMargin + 3, picZoutPlot.Height - sngBottomMargin)
        ' Dashed horizontal lines are drawn only at interior divisions, 1 to count-1, inset 3
        ' pixels from each side. The frame lines already mark zero and full scale.
        pt2 = New Point(picZoutPlot.Width - sngRightMargin - 3, picZoutPlot.Height - sngBottomMargin)
        sngDeltaY = sngHeight / iZoutCount
        pt3 = New Point(pt1.X, pt1.Y - sngDeltaY)
        pt4 = New Point(pt2.X, pt1.Y - sngDeltaY)

        For iCount = 1 To iZoutCount - 1
            gZout.DrawLine(PenZoutG, pt3, pt4)
            ' Point.Y is an Integer, so each step of the Single division is rounded to a whole
            ' pixel on assignment.
            pt3.Y = pt3.Y - sngDeltaY
            pt4.Y = pt4.Y - sngDeltaY
        Next

        pt1 = New Point(sngLeftMargin + 3, picZoutPlot.Height - sngBottomMargin)
        pt2 = New Point(picZoutPlot.Width - sngRightMargin - 3, picZoutPlot.Height - sngBottomMargin)
        ' The open-loop dashes use the coarser 0.005 division count, so they line up with the red
        ' labels on the left.
        sngDeltaY = sngHeight / iZoutOLCount
        pt3 = New Point(pt1.X, pt1.Y - sngDeltaY)
        pt4 = New Point(pt2.X, pt1.Y - sngDeltaY)

        For iCount = 1 To iZoutOLCount - 1
            gZout.DrawLine(PenZoutL, pt3, pt4)
            pt3.Y = pt3.Y - sngDeltaY
            pt4.Y = pt4.Y - sngDeltaY
        Next

        PenZoutG.Dispose()
        PenZoutL.Dispose()
        PenMinor.Dispose()
        PenMajor.Dispose()
        PenAxis.Dispose()
        FntPats.Dispose()
        FntGrid.Dispose()
        FntPhase.Dispose()
        FntBode.Dispose()
        sf.Dispose()

    End Sub

    ''' <summary>
    ''' Plots ZoutGain as a 2-pixel green path against the closed-loop scale. It must be called
    ''' after DrawZoutGridLines, which clears the surface.
    ''' </summary>
    Public Sub DrawZoutPhaseGainCurve(ByVal gZout As Graphics)
        Dim sngLeftMargin As Single
        Dim sngRightMargin As Single
        Dim sngTopMargin As Single
        Dim sngBottomMargin As Single
        Dim sngHeight As Single
        Dim sngWidth As Single
        Dim sngDeltaX As Single
        Dim sngAngleDeltaY As Single
        Dim iIndex As Integer
        Dim iCount As Integer
        Dim iCount2 As Integer
        Dim bValid As Boolean
        Dim sngScale As Single
        Dim FSin1 As Single
        Dim FSin2 As Single
        Dim FCos1 As Single
        Dim FCos2 As Single
        Dim gp As GraphicsPath

        sngLeftMargin = 45
        sngRightMargin = 45
        sngTopMargin = 30
        sngBottomMargin = 40

        sngHeight = picZoutPlot.Height - (sngBottomMargin + sngTopMargin)
        sngWidth = picZoutPlot.Width - (sngLeftMargin + sngRightMargin)

        sngDeltaX = sngWidth / 270   'horizontal division for grid (270 for values)

        ' iData holds the x pixel of each sample. Three decades of 90 points fill indices 0 to
        ' 269, and index 270 is never assigned or read.
        Dim iData(270) As Integer
        Dim iDataOffset As Integer

        sngAngleDeltaY = sngWidth / 3
        iIndex = 0
        For iCount = 0 To 2
            iDataOffset = sngLeftMargin + (System.Math.Round(sngAngleDeltaY * iCount))
            iData(iIndex) = iDataOffset
            iIndex = iIndex + 1
            For iCount2 = 1 To 89
                ' After the decade start, the 89 points sit at log10(1 + k/10), that is 1.1 to 9.9
                ' times the start frequency. For example, with a 300-pixel decade, k=10 lands
                ' about 90 pixels in.
                iData(iIndex) = iDataOffset + (System.Math.Round(System.Math.Log10(1 + iCount2 / 10) * sngAngleDeltaY))
                iIndex = iIndex + 1

            Next iCount2
        Next iCount

        Dim iZoutVal As Integer

        iZoutVal = System.Math.Ceiling(ZoutMax / 0.001)

        ' The scale maps full scale to the top margin and zero to the bottom frame line. For
        ' example, with a height of 300 and ZoutMax 0.0042, full scale is 0.005 and sngScale is
        ' 60000. A value of 0.002 then gives y = 0.003*60000+30 = 210.
        sngScale = sngHeight / (iZoutVal * 0.001)
        ' FSin1 and FCos1 hold the x of a segment's start and end, and FSin2 and FCos2 hold its y
        ' values.
        FSin1 = iData(0)
        FCos1 = iData(1)
        FSin2 = (((iZoutVal * 0.001) - ZoutGain(0)) * sngScale) + sngTopMargin
        FCos2 = (((iZoutVal * 0.001) - ZoutGain(1)) * sngScale) + sngTopMargin


        gp = New GraphicsPath()
        ' A segment is added only when both of its ends lie strictly between the top and bottom
        ' frame lines. Values exactly at zero or full scale, or beyond them, are left out.
        bValid = FSin2 > (sngTopMargin) And FCos2 > (sngTopMargin) And FSin2 < picZoutPlot.Height - sngBottomMargin And FCos2 < picZoutPlot.Height - sngBottomMargin
        If bValid Then gp.AddLine(FSin1, FSin2, FCos1, FCos2)
        ' Each pass reuses the previous end y as the new start, so only one new sample is scaled.
        ' The last pass reads index 269, so the source array needs at least 270 entries.
        For iCount = 1 To 268
            FSin1 = iData(iCount)
            FCos1 = iData(iCount + 1)
            FSin2 = FCos2
            FCos2 = (((iZoutVal * 0.001) - ZoutGain(iCount + 1)) * sngScale) + sngTopMargin
            'if data value over picturebox area then do not draw line
            bValid = FSin2 > (sngTopMargin) And FCos2 > (sngTopMargin) And FSin2 < picZoutPlot.Height - sngBottomMargin And FCos2 < picZoutPlot.Height - sngBottomMargin

            If bValid Then gp.AddLine(FSin1, FSin2, FCos1, FCos2)
        Next iCount

        Dim PenG As Pen
        PenG = New Pen(Color.Green, 2)
        gZout.DrawPath(PenG, gp)
        PenG.Dispose()
        gp.Dispose()

    End Sub
    ''' <summary>
    ''' Plots ZoutOL as a 2-pixel red path against the open-loop scale, in the same way as the
    ''' closed-loop curve. It also must follow DrawZoutGridLines.
    ''' </summary>
    Public Sub DrawZoutLCCurve(ByVal gZout As Graphics)
        Dim sngLeftMargin As Single
        Dim sngRightMargin As Single
        Dim sngTopMargin As Single
        Dim sngBottomMargin As Single
        Dim sngHeight As Single
        Dim sngWidth As Single
        Dim sngDeltaX As Single
        Dim sngAngleDeltaY As Single
        Dim iIndex As Integer
        Dim iCount As Integer
        Dim iCount2 As Integer
        Dim bValid As Boolean
        Dim sngScale As Single
        Dim FSin1 As Single
        Dim FSin2 As Single
        Dim FCos1 As Single
        Dim FCos2 As Single
        Dim gp As GraphicsPath

        Dim bOverMag As Boolean

        sngLeftMargin = 45
        sngRightMargin = 45
        sngTopMargin = 30
        sngBottomMargin = 40

        sngHeight = picZoutPlot.Height - (sngBottomMargin + sngTopMargin)
        sngWidth = picZoutPlot.Width - (sngLeftMargin + sngRightMargin)

        sngDeltaX = sngWidth / 270   'horizontal division for grid (270 for values)

        Dim iData(270) As Integer
        Dim iDataOffset As Integer

        sngAngleDeltaY = sngWidth / 3
        bOverMag = False
        iIndex = 0
        For iCount = 0 To 2
            iDataOffset = sngLeftMargin + (System.Math.Round(sngAngleDeltaY * iCount))
            iData(iIndex) = iDataOffset
            iIndex = iIndex + 1
            For iCount2 = 1 To 89
                iData(iIndex) = iDataOffset + (System.Math.Round(System.Math.Log10(1 + iCount2 / 10) * sngAngleDeltaY))
                iIndex = iIndex + 1

            Next iCount2
        Next iCount

        Dim iZoutVal As Integer

        iZoutVal = System.Math.Ceiling(ZoutOLMax / 0.001)
        ' Full scale is rounded up to a multiple of 0.005 so it matches the left labels. For
        ' example, ZoutOLMax 0.0123 gives 13, then Ceiling(2.6)*5 gives 15, so 0.015 maps to the
        ' top margin.
        iZoutVal = System.Math.Ceiling(iZoutVal / 5) * 5

        sngScale = sngHeight / (iZoutVal * 0.001)
        FSin1 = iData(0)
        FCos1 = iData(1)
        FSin2 = (((iZoutVal * 0.001) - ZoutOL(0)) * sngScale) + sngTopMargin
        FCos2 = (((iZoutVal * 0.001) - ZoutOL(1)) * sngScale) + sngTopMargin

        gp = New GraphicsPath()
        bValid = FSin2 > (sngTopMargin) And FCos2 > (sngTopMargin) And FSin2 < picZoutPlot.Height - sngBottomMargin And FCos2 < picZoutPlot.Height - sngBottomMargin
        If bValid Then gp.AddLine(FSin1, FSin2, FCos1, FCos2)
        For iCount = 1 To 268
            FSin1 = iData(iCount)
            FCos1 = iData(iCount + 1)
            FSin2 = FCos2
            FCos2 = (((iZoutVal * 0.001) - ZoutOL(iCount + 1)) * sngScale) + sngTopMargin
            'if data value over picturebox area then do not draw line
            bValid = FSin2 > (sngTopMargin) And FCos2 > (sngTopMargin) And FSin2 < picZoutPlot.Height - sngBottomMargin And FCos2 < picZoutPlot.Height - sngBottomMargin

            If bValid Then
                gp.AddLine(FSin1, FSin2, FCos1, FCos2)
            Else

            End If
        Next iCount

        Dim PenG As Pen
        PenG = New Pen(Color.Red, 2)
        gZout.DrawPath(PenG, gp)
        PenG.Dispose()
        gp.Dispose()

    End Sub

    ''' <summary>
    ''' This is a value type, so assigning it copies both Phase and Gain.
    ''' </summary>
    Public Structure stBode
        Public Phase As Single
        Public Gain As Single
    End Structure
    ''' <summary>
    ''' This groups a string part number with Single figures. As a Structure it is copied field by
    ''' field on assignment.
    ''' </summary>
    Public Structure stMosfet
        Public PartNo As String
        Public Rds As Single
        Public Rds10v As Single
        Public Rg As Single
        Public Vsp As Single
        Public Vth As Single
        Public Ciss As Single
        Public Coss As Single
        Public Qg As Single
        Public Qgs As Single
        Public Qrr As Single
    End Structure


End Class
