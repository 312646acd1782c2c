' Draws Bode gain and phase curves inside the margins of picBodePlot, fills the high-side and
' low-side MOSFET tables and their combo boxes, keeps the two MOSFET selections consistent, and
' paints picZoutPlot. DrawPhaseGainCurve maps 270 samples each from bodeGain and bodePhase onto a
' three-decade logarithmic x axis and strokes them as one solid and one dashed path.
' InitializeMosfet writes every part at the same index in hsMosfet, lsMosfet, cboHsMosfet and
' cboLsMosfet, so a combo's SelectedIndex is the array index used to read part data. The selection
' handlers rely on that shared index: indices below mosfetCount count as separate MOSFETs, and
' higher ones as PowIRstage entries that must be chosen as a pair.
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class AcadieR0PIDUC
    Inherits System.Windows.Forms.UserControl

#Region "variable declaration"

#End Region

#Region "constant declaration"

#End Region

    ''' <summary>
    ''' Builds a pixel x position for each of 270 log-spaced samples, then converts bodeGain and
    ''' bodePhase values to y pixels. Each curve becomes one GraphicsPath of short segments between
    ''' neighbouring samples. A segment is dropped when either end falls outside the allowed
    ''' vertical band. Both bodeGain and bodePhase must hold at least 270 entries, indices 0 to 269,
    ''' or the loops below run past their ends.
    ''' </summary>
    Public Sub DrawPhaseGainCurve(ByVal gBode As Graphics)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim bTmp As Boolean
        ' Pixel margins kept clear around the plot area; the curves are placed and clipped against
        ' these same values.
        Dim nLeftPos As Single = 35
        Dim nRightPos As Single = 40
        Dim nBottomPos As Single = 35
        Dim nTopPos As Single = 20
        ' Usable plot height and width once the margins are taken off; every y scale and the
        ' decade width come from these.
        Dim nYmax As Single = picBodePlot.Height - (nTopPos + nBottomPos)
        Dim nXmax As Single = picBodePlot.Width - (nLeftPos + nRightPos)
        Dim XmaxDec As Single = nXmax / 270
        ' Declared with 271 slots, but the loop below fills only indices 0 to 269, and only those
        ' are read when drawing.
        Dim PixValue(270) As Integer
        Dim j0 As Integer
        ' The width is split evenly into three decades, so each value below is one decade's pixel
        ' width.
        Dim nXpos2decades As Single = nXmax / 3
        k = 0
        i = 0
        Do
            ' Each decade starts at the left margin plus a whole number of decade widths, rounded
            ' to whole pixels.
            j0 = nLeftPos + Round(nXpos2decades * i)
            PixValue(k) = j0
            k = k + 1
            For j = 1 To 89
                ' Places multipliers 1.1 to 9.9 of the decade start at log10 of that multiplier
                ' times the decade width. Example with a 100 px decade: j=10 gives
                ' log10(2.0)≈0.301, so 30 px; j=89 gives log10(9.9)≈0.996, which rounds to 100 px
                ' and lands on the next decade's start. Each pass of the outer loop adds 90
                ' samples, so k ends at 270.
                PixValue(k) = j0 + Round(Log10(1 + (j / 10)) * nXpos2decades)
                k = k + 1
            Next
            i = i + 1
        Loop While i < 3

        'draw bode gain curve
        Dim nYratio As Single = nYmax / 100
        Dim pt1X As Single
        Dim pt2X As Single
        Dim pt1Y As Single
        Dim pt2Y As Single

        pt1X = PixValue(0)
        pt2X = PixValue(1)
        ' Example with nYmax 200 (ratio 2): a gain of 10 gives (50-10)*2+20 = 100 px. A gain of
        ' exactly 50 gives y = nTopPos, which fails the strict test below, so that segment is not
        ' drawn.
        pt1Y = ((50.0F - bodeGain(0)) * nYratio) + nTopPos
        pt2Y = ((50.0F - bodeGain(1)) * nYratio) + nTopPos
        Dim axPath As New GraphicsPath

        ' Keeps a segment only when both ends lie strictly between the top and bottom margins.
        ' Out-of-range gains therefore leave gaps rather than being drawn over the margins.
        bTmp = pt1Y > nTopPos And pt2Y > nTopPos And pt1Y < picBodePlot.Height - nBottomPos And pt2Y < picBodePlot.Height - nBottomPos
        If bTmp Then axPath.AddLine(pt1X, pt1Y, pt2X, pt2Y)
        ' Segments run from sample i to i+1 for i up to 268, so the last sample read is 269. pt1Y
        ' reuses the previous pt2Y, so each gain is converted once.
        For i = 1 To 268
            pt1X = PixValue(i)
            pt2X = PixValue(i + 1)
            pt1Y = pt2Y
            pt2Y = ((50.0F - bodeGain(i + 1)) * nYratio) + nTopPos
            bTmp = pt1Y > nTopPos And pt2Y > nTopPos And pt1Y < picBodePlot.Height - nBottomPos And pt2Y < picBodePlot.Height - nBottomPos
            If bTmp Then axPath.AddLine(pt1X, pt1Y, pt2X, pt2Y)
        Next
        ' The pen and the path are disposed straight after drawing, because a new path is created
        ' for the phase curve below.
        Dim axPen1 As New Pen(Color.Green, 2)
        gBode.DrawPath(axPen1, axPath)
        axPen1.Dispose()
        axPath.Dispose()

        'draw bode Phase curve
        nYratio = nYmax / 360

        pt1X = PixValue(0)
        pt2X = PixValue(1)
        ' Example with nYmax 360 (ratio 1): a phase of -90 gives (180+90)*1+20 = 290 px.
        pt1Y = ((180.0F - bodePhase(0)) * nYratio) + nTopPos
        pt2Y = ((180.0F - bodePhase(1)) * nYratio) + nTopPos
        axPath = New GraphicsPath

        ' The phase test only checks that both ends lie below the top margin. Unlike the gain
        ' curve, nothing here limits how far down a segment may reach.
        If pt1Y > nTopPos And pt2Y > nTopPos Then axPath.AddLine(pt1X, pt1Y, pt2X, pt2Y)
        For i = 1 To 268
            pt1X = PixValue(i)
            pt2X = PixValue(i + 1)
            pt1Y = pt2Y
            pt2Y = ((180.0F - bodePhase(i + 1)) * nYratio) + nTopPos
            If pt1Y > nTopPos And pt2Y > nTopPos Then axPath.AddLine(pt1X, pt1Y, pt2X, pt2Y)
        Next
        ' DashPattern values are multiples of the pen width. With width 2 this gives 12 px dashes
        ' and 4 px gaps, so the phase curve is set apart from the solid gain curve.
        Dim dash(1) As Single
        dash(0) = 6.0
        dash(1) = 2.0
        Dim axPen2 As New Pen(Color.Magenta, 2)
        axPen2.DashStyle = Drawing2D.DashStyle.Custom
        axPen2.DashPattern = dash
        gBode.DrawPath(axPen2, axPath)
        axPen2.Dispose()
        axPath.Dispose()
    End Sub

    ''' <summary>
    ''' Clears both combo boxes, then adds each part to them in the same order as its hsMosfet and
    ''' lsMosfet entries. The returned value is the number of entries written, 20 here. The hsMosfet
    ''' and lsMosfet arrays must already hold at least that many slots. powIRstages is appended to
    ''' and never cleared here, so each call adds its part numbers again.
    ''' </summary>
    Private Function InitializeMosfet() As Integer
        ' Clearing first keeps each combo index in line with the array slot rewritten at the same
        ' count.
        cboHsMosfet.Items.Clear()
        cboLsMosfet.Items.Clear()

        ' count is the shared index into the combo items and both arrays; it is raised before each
        ' new part.
        Dim count As Integer = 0

        ' The combo text can differ from PartNo, here by a voltage suffix. Lookups must go by
        ' SelectedIndex, not by the displayed text.
        cboHsMosfet.Items.Add("IRF6810_25V")

        ' For the first seven entries, indices 0 to 6, the high-side and low-side records hold
        ' identical values.
        hsMosfet(count).PartNo = "IRF6810"
        hsMosfet(count).Rds = 5.6
        hsMosfet(count).Rds10v = 4.0
        hsMosfet(count).Rg = 0.4
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 2.4
        hsMosfet(count).Ciss = 1038.0
        hsMosfet(count).Coss = 325.0
        hsMosfet(count).Qgs = 2.58
        hsMosfet(count).Qg = 7.4
        hsMosfet(count).Qrr = 12.0

        cboLsMosfet.Items.Add("IRF6810_25V")

        lsMosfet(count).PartNo = "IRF6810"
        lsMosfet(count).Rds = 5.6
        lsMosfet(count).Rds10v = 4.0
        lsMosfet(count).Rg = 0.4
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 2.4
        lsMosfet(count).Ciss = 1038.0
        lsMosfet(count).Coss = 325.0
        lsMosfet(count).Qgs = 2.58
        lsMosfet(count).Qg = 7.4
        lsMosfet(count).Qrr = 12.0

        count += 1
        cboHsMosfet.Items.Add("IRF6811_25V")

        hsMosfet(count).PartNo = "IRF6811"
        hsMosfet(count).Rds = 4.1
        hsMosfet(count).Rds10v = 2.8
        hsMosfet(count).Rg = 0.4
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 2.6
        hsMosfet(count).Ciss = 1590
        hsMosfet(count).Coss = 460
        hsMosfet(count).Qgs = 3.6
        hsMosfet(count).Qg = 11.0
        hsMosfet(count).Qrr = 23.0

        cboLsMosfet.Items.Add("IRF6811_25V")

        lsMosfet(count).PartNo = "IRF6811"
        lsMosfet(count).Rds = 4.1
        lsMosfet(count).Rds10v = 2.8
        lsMosfet(count).Rg = 0.4
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 2.6
        lsMosfet(count).Ciss = 1590
        lsMosfet(count).Coss = 460
        lsMosfet(count).Qgs = 3.6
        lsMosfet(count).Qg = 11.0
        lsMosfet(count).Qrr = 23.0

        count += 1
        cboHsMosfet.Items.Add("IRFH8311_30V")

        hsMosfet(count).PartNo = "IRFH8311"
        hsMosfet(count).Rds = 3.2
        hsMosfet(count).Rds10v = 2.1
        hsMosfet(count).Rg = 0.6
        hsMosfet(count).Vth = 1.8
        hsMosfet(count).Vsp = 3.0
        hsMosfet(count).Ciss = 4960
        hsMosfet(count).Coss = 1065
        hsMosfet(count).Qgs = 13.6
        hsMosfet(count).Qg = 30.0
        hsMosfet(count).Qrr = 47.0

        cboLsMosfet.Items.Add("IRFH8311_30V")

        lsMosfet(count).PartNo = "IRFH8311"
        lsMosfet(count).Rds = 3.2
        lsMosfet(count).Rds10v = 2.1
        lsMosfet(count).Rg = 0.6
        lsMosfet(count).Vth = 1.8
        lsMosfet(count).Vsp = 3.0
        lsMosfet(count).Ciss = 4960
        lsMosfet(count).Coss = 1065
        lsMosfet(count).Qgs = 13.6
        lsMosfet(count).Qg = 30.0
        lsMosfet(count).Qrr = 47.0

        count += 1
        cboHsMosfet.Items.Add("IRFH8316_30V")

        hsMosfet(count).PartNo = "IRFH8316"
        hsMosfet(count).Rds = 3.4
        hsMosfet(count).Rds10v = 2.4
        hsMosfet(count).Rg = 1.1
        hsMosfet(count).Vth = 1.7
        hsMosfet(count).Vsp = 2.5
        hsMosfet(count).Ciss = 3610
        hsMosfet(count).Coss = 740
        hsMosfet(count).Qgs = 9.7
        hsMosfet(count).Qg = 59
        hsMosfet(count).Qrr = 18

        cboLsMosfet.Items.Add("IRFH8316_30V")

        lsMosfet(count).PartNo = "IRFH8316"
        lsMosfet(count).Rds = 3.4
        lsMosfet(count).Rds10v = 2.4
        lsMosfet(count).Rg = 1.1
        lsMosfet(count).Vth = 1.7
        lsMosfet(count).Vsp = 2.5
        lsMosfet(count).Ciss = 3610
        lsMosfet(count).Coss = 740
        lsMosfet(count).Qgs = 9.7
        lsMosfet(count).Qg = 59
        lsMosfet(count).Qrr = 18

        count += 1
        cboHsMosfet.Items.Add("IRFH8318_30V")
        hsMosfet(count).PartNo = "IRFH8318"
        hsMosfet(count).Rds = 4.6
        hsMosfet(count).Rds10v = 3.1
        hsMosfet(count).Rg = 1.7
        hsMosfet(count).Vth = 1.8
        hsMosfet(count).Vsp = 3.0
        hsMosfet(count).Ciss = 3180
        hsMosfet(count).Coss = 700
        hsMosfet(count).Qgs = 8.1
        hsMosfet(count).Qg = 19
        hsMosfet(count).Qrr = 35

        cboLsMosfet.Items.Add("IRFH8318_30V")
        lsMosfet(count).PartNo = "IRFH8318"
        lsMosfet(count).Rds = 4.6
        lsMosfet(count).Rds10v = 3.1
        lsMosfet(count).Rg = 1.7
        lsMosfet(count).Vth = 1.8
        lsMosfet(count).Vsp = 3.0
        lsMosfet(count).Ciss = 3180
        lsMosfet(count).Coss = 700
        lsMosfet(count).Qgs = 8.1
        lsMosfet(count).Qg = 19
        lsMosfet(count).Qrr = 35

        count += 1
        cboHsMosfet.Items.Add("IRFH8321_30V")
        hsMosfet(count).PartNo = "IRFH8321"
        hsMosfet(count).Rds = 6.8
        hsMosfet(count).Rds10v = 4.9
        hsMosfet(count).Rg = 0.9
        hsMosfet(count).Vth = 1.7
        hsMosfet(count).Vsp = 2.5
        hsMosfet(count).Ciss = 2600
        hsMosfet(count).Coss = 530
        hsMosfet(count).Qgs = 6.9
        hsMosfet(count).Qg = 19.4
        hsMosfet(count).Qrr = 20

        cboLsMosfet.Items.Add("IRFH8321_30V")
        lsMosfet(count).PartNo = "IRFH8321"
        lsMosfet(count).Rds = 6.8
        lsMosfet(count).Rds10v = 4.9
        lsMosfet(count).Rg = 0.9
        lsMosfet(count).Vth = 1.7
        lsMosfet(count).Vsp = 2.5
        lsMosfet(count).Ciss = 2600
        lsMosfet(count).Coss = 530
        lsMosfet(count).Qgs = 6.9
        lsMosfet(count).Qg = 19.4
        lsMosfet(count).Qrr = 20

        count += 1
        cboHsMosfet.Items.Add("IRFH8330_30V")
        hsMosfet(count).PartNo = "IRFH8330"
        hsMosfet(count).Rds = 9.9
        hsMosfet(count).Rds10v = 6.6
        hsMosfet(count).Rg = 1.8
        hsMosfet(count).Vth = 1.8
        hsMosfet(count).Vsp = 3.1
        hsMosfet(count).Ciss = 1450
        hsMosfet(count).Coss = 250
        hsMosfet(count).Qgs = 4.3
        hsMosfet(count).Qg = 9.3
        hsMosfet(count).Qrr = 23

        cboLsMosfet.Items.Add("IRFH8330_30V")
        lsMosfet(count).PartNo = "IRFH8330"
        lsMosfet(count).Rds = 9.9
        lsMosfet(count).Rds10v = 6.6
        lsMosfet(count).Rg = 1.8
        lsMosfet(count).Vth = 1.8
        lsMosfet(count).Vsp = 3.1
        lsMosfet(count).Ciss = 1450
        lsMosfet(count).Coss = 250
        lsMosfet(count).Qgs = 4.3
        lsMosfet(count).Qg = 9.3
        lsMosfet(count).Qrr = 23

        count += 1
        ' From this entry on, the high-side and low-side records differ, and each PartNo is also
        ' added to powIRstages.
        cboHsMosfet.Items.Add("IR3548")
        hsMosfet(count).PartNo = "IR3548"
        hsMosfet(count).Rds = 4.04
        hsMosfet(count).Rds10v = 3.46
        hsMosfet(count).Rg = 0.5
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1360
        hsMosfet(count).Coss = 400
        hsMosfet(count).Qgs = 2.9
        hsMosfet(count).Qg = 9.7
        hsMosfet(count).Qrr = 10

        cboLsMosfet.Items.Add("IR3548")
        lsMosfet(count).PartNo = "IR3548"
        lsMosfet(count).Rds = 1.72
        lsMosfet(count).Rds10v = 1.41
        lsMosfet(count).Rg = 0.5
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 3120
        lsMosfet(count).Coss = 970
        lsMosfet(count).Qgs = 7
        lsMosfet(count).Qg = 22
        lsMosfet(count).Qrr = 46

        ' Only the high-side PartNo is recorded; in every entry the low-side PartNo is the same
        ' string.
        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3550_60A")
        hsMosfet(count).PartNo = "IR3550"
        hsMosfet(count).Rds = 3.02
        hsMosfet(count).Rds10v = 2.57
        hsMosfet(count).Rg = 0.5
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1723
        hsMosfet(count).Coss = 486
        hsMosfet(count).Qgs = 12.0
        hsMosfet(count).Qg = 12.0
        hsMosfet(count).Qrr = 14

        cboLsMosfet.Items.Add("IR3550_60A")
        lsMosfet(count).PartNo = "IR3550"
        lsMosfet(count).Rds = 1.17
        lsMosfet(count).Rds10v = 0.98
        lsMosfet(count).Rg = 0.5
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 4855
        lsMosfet(count).Coss = 1513
        lsMosfet(count).Qgs = 32
        lsMosfet(count).Qg = 32
        lsMosfet(count).Qrr = 37

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3551_50A")
        hsMosfet(count).PartNo = "IR3551"
        hsMosfet(count).Rds = 4.04
        hsMosfet(count).Rds10v = 3.46
        hsMosfet(count).Rg = 0.5
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1360
        hsMosfet(count).Coss = 400
        hsMosfet(count).Qgs = 9.7
        hsMosfet(count).Qg = 9.7
        hsMosfet(count).Qrr = 10

        cboLsMosfet.Items.Add("IR3551_50A")
        lsMosfet(count).PartNo = "IR3551"
        lsMosfet(count).Rds = 1.33
        lsMosfet(count).Rds10v = 1.12
        lsMosfet(count).Rg = 0.5
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 3957
        lsMosfet(count).Coss = 1250
        lsMosfet(count).Qgs = 28
        lsMosfet(count).Qg = 28
        lsMosfet(count).Qrr = 36

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3553_40A")
        hsMosfet(count).PartNo = "IR3553"
        hsMosfet(count).Rds = 7.33
        hsMosfet(count).Rds10v = 7.0
        hsMosfet(count).Rg = 0.5
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 633
        hsMosfet(count).Coss = 185
        hsMosfet(count).Qgs = 4.3
        hsMosfet(count).Qg = 4.3
        hsMosfet(count).Qrr = 5.6

        cboLsMosfet.Items.Add("IR3553_40A")
        lsMosfet(count).PartNo = "IR3553"
        lsMosfet(count).Rds = 1.82
        lsMosfet(count).Rds10v = 1.49
        lsMosfet(count).Rg = 0.5
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 3120
        lsMosfet(count).Coss = 970
        lsMosfet(count).Qgs = 22
        lsMosfet(count).Qg = 22
        lsMosfet(count).Qrr = 46

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3555_60A")
        ' Here PartNo keeps the current suffix from the combo text, while IR3548 to IR3553 and
        ' IR3558 drop it.
        hsMosfet(count).PartNo = "IR3555_60A"
        hsMosfet(count).Rds = 2.83
        hsMosfet(count).Rds10v = 2.38
        hsMosfet(count).Rg = 0.6
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1690
        hsMosfet(count).Coss = 485
        hsMosfet(count).Qgs = 3.5
        hsMosfet(count).Qg = 12.0
        hsMosfet(count).Qrr = 14

        cboLsMosfet.Items.Add("IR3555_60A")
        lsMosfet(count).PartNo = "IR3555_60A"
        lsMosfet(count).Rds = 0.87
        lsMosfet(count).Rds10v = 0.75
        lsMosfet(count).Rg = 0.6
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 5140
        lsMosfet(count).Coss = 1570
        lsMosfet(count).Qgs = 11.5
        lsMosfet(count).Qg = 38
        lsMosfet(count).Qrr = 43

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3555A_60A")
        hsMosfet(count).PartNo = "IR3555A_60A"
        hsMosfet(count).Rds = 2.83
        hsMosfet(count).Rds10v = 2.38
        hsMosfet(count).Rg = 0.6
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1690
        hsMosfet(count).Coss = 485
        hsMosfet(count).Qgs = 3.5
        hsMosfet(count).Qg = 12.0
        hsMosfet(count).Qrr = 14

        cboLsMosfet.Items.Add("IR3555A_60A")
        lsMosfet(count).PartNo = "IR3555A_60A"
        lsMosfet(count).Rds = 0.87
        lsMosfet(count).Rds10v = 0.75
        lsMosfet(count).Rg = 0.6
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 5140
        lsMosfet(count).Coss = 1570
        lsMosfet(count).Qgs = 11.5
        lsMosfet(count).Qg = 38
        lsMosfet(count).Qrr = 43

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3556_60A")
        hsMosfet(count).PartNo = "IR3556_60A"
        hsMosfet(count).Rds = 3.6
        hsMosfet(count).Rds10v = 3.0
        hsMosfet(count).Rg = 0.6
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1375
        hsMosfet(count).Coss = 392
        hsMosfet(count).Qgs = 3.9
        hsMosfet(count).Qg = 11.0
        hsMosfet(count).Qrr = 6.5

        cboLsMosfet.Items.Add("IR3556_60A")
        lsMosfet(count).PartNo = "IR3556_60A"
        lsMosfet(count).Rds = 1.01
        lsMosfet(count).Rds10v = 0.9
        lsMosfet(count).Rg = 0.6
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 4031
        lsMosfet(count).Coss = 1248
        lsMosfet(count).Qgs = 9.3
        lsMosfet(count).Qg = 29
        lsMosfet(count).Qrr = 27

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3557_60A")
        hsMosfet(count).PartNo = "IR3557_60A"
        hsMosfet(count).Rds = 3.6
        hsMosfet(count).Rds10v = 3.0
        hsMosfet(count).Rg = 0.6
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1375
        hsMosfet(count).Coss = 392
        hsMosfet(count).Qgs = 3.9
        hsMosfet(count).Qg = 11.0
        hsMosfet(count).Qrr = 6.5

        cboLsMosfet.Items.Add("IR3557_60A")
        lsMosfet(count).PartNo = "IR3557_60A"
        lsMosfet(count).Rds = 1.35
        lsMosfet(count).Rds10v = 1.2
        lsMosfet(count).Rg = 0.43
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 3140
        lsMosfet(count).Coss = 990
        lsMosfet(count).Qgs = 7.7
        lsMosfet(count).Qg = 25
        lsMosfet(count).Qrr = 21

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3558_45A")
        hsMosfet(count).PartNo = "IR3558"
        hsMosfet(count).Rds = 4.04
        hsMosfet(count).Rds10v = 3.46
        hsMosfet(count).Rg = 0.5
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1360
        hsMosfet(count).Coss = 400
        hsMosfet(count).Qgs = 9.7
        hsMosfet(count).Qg = 9.7
        hsMosfet(count).Qrr = 10

        cboLsMosfet.Items.Add("IR3558_45A")
        lsMosfet(count).PartNo = "IR3558"
        lsMosfet(count).Rds = 1.82
        lsMosfet(count).Rds10v = 1.49
        lsMosfet(count).Rg = 0.5
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 3120
        lsMosfet(count).Coss = 970
        lsMosfet(count).Qgs = 22
        lsMosfet(count).Qg = 22
        lsMosfet(count).Qrr = 46

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3575_60A")
        hsMosfet(count).PartNo = "IR3575_60A"
        hsMosfet(count).Rds = 3.02
        hsMosfet(count).Rds10v = 2.57
        hsMosfet(count).Rg = 0.5
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1723
        hsMosfet(count).Coss = 486
        hsMosfet(count).Qgs = 12.0
        hsMosfet(count).Qg = 12.0
        hsMosfet(count).Qrr = 14

        cboLsMosfet.Items.Add("IR3575_60A")
        lsMosfet(count).PartNo = "IR3575_60A"
        lsMosfet(count).Rds = 1.17
        lsMosfet(count).Rds10v = 0.98
        lsMosfet(count).Rg = 0.5
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 4855
        lsMosfet(count).Coss = 1513
        lsMosfet(count).Qgs = 32
        lsMosfet(count).Qg = 32
        lsMosfet(count).Qrr = 37

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3578_60A")
        hsMosfet(count).PartNo = "IR3578_60A"
        hsMosfet(count).Rds = 3.4
        hsMosfet(count).Rds10v = 2.9
        hsMosfet(count).Rg = 0.6
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1377
        hsMosfet(count).Coss = 400
        hsMosfet(count).Qgs = 3.2
        hsMosfet(count).Qg = 11.0
        hsMosfet(count).Qrr = 9.2

        cboLsMosfet.Items.Add("IR3578_60A")
        lsMosfet(count).PartNo = "IR3578_60A"
        lsMosfet(count).Rds = 0.99
        lsMosfet(count).Rds10v = 0.86
        lsMosfet(count).Rg = 0.6
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 3932
        lsMosfet(count).Coss = 1248
        lsMosfet(count).Qgs = 8.1
        lsMosfet(count).Qg = 30
        lsMosfet(count).Qrr = 27

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3579_60A")
        hsMosfet(count).PartNo = "IR3579_60A"
        hsMosfet(count).Rds = 2.83
        hsMosfet(count).Rds10v = 2.38
        hsMosfet(count).Rg = 0.6
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1710
        hsMosfet(count).Coss = 490
        hsMosfet(count).Qgs = 4.4
        hsMosfet(count).Qg = 14.0
        hsMosfet(count).Qrr = 15

        cboLsMosfet.Items.Add("IR3579_60A")
        lsMosfet(count).PartNo = "IR3579_60A"
        lsMosfet(count).Rds = 0.87
        lsMosfet(count).Rds10v = 0.75
        lsMosfet(count).Rg = 0.7
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 4770
        lsMosfet(count).Coss = 1490
        lsMosfet(count).Qgs = 11.8
        lsMosfet(count).Qg = 37
        lsMosfet(count).Qrr = 40

        powIRstages.Add(hsMosfet(count).PartNo)

        count += 1
        cboHsMosfet.Items.Add("IR3579A_60A")
        hsMosfet(count).PartNo = "IR3579A_60A"
        hsMosfet(count).Rds = 2.83
        hsMosfet(count).Rds10v = 2.38
        hsMosfet(count).Rg = 0.6
        hsMosfet(count).Vth = 1.6
        hsMosfet(count).Vsp = 3.7
        hsMosfet(count).Ciss = 1710
        hsMosfet(count).Coss = 490
        hsMosfet(count).Qgs = 4.4
        hsMosfet(count).Qg = 14.0
        hsMosfet(count).Qrr = 15

        cboLsMosfet.Items.Add("IR3579A_60A")
        lsMosfet(count).PartNo = "IR3579A_60A"
        lsMosfet(count).Rds = 0.87
        lsMosfet(count).Rds10v = 0.75
        lsMosfet(count).Rg = 0.7
        lsMosfet(count).Vth = 1.6
        lsMosfet(count).Vsp = 3.7
        lsMosfet(count).Ciss = 4770
        lsMosfet(count).Coss = 1490
        lsMosfet(count).Qgs = 11.8
        lsMosfet(count).Qg = 37
        lsMosfet(count).Qrr = 40

        powIRstages.Add(hsMosfet(count).PartNo)

        ' count points at the last filled slot, so adding 1 turns it into the number of parts.
        Return count + 1
    End Function

    ''' <summary>
    ''' Runs on SelectionChangeCommitted, which WinForms raises only for a user's choice. Setting
    ''' cboLsMosfet.SelectedIndex here therefore does not start the low-side handler, and the two
    ''' handlers cannot call each other in a loop.
    ''' </summary>
    Private Sub cboHsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHsMosfet.SelectionChangeCommitted
        ' An index below mosfetCount counts as a separate MOSFET. An index of -1, meaning nothing
        ' is selected, also passes this test.
        If Me.cboHsMosfet.SelectedIndex < mosfetCount Then
            lblHsMosfet.Text = "HS MOSFET"
            ' If the low side still shows a PowIRstage, it is moved to the same index as the high
            ' side so that a stage is never paired with a separate high-side part. If the low side
            ' already holds a separate MOSFET, it is left as it is.
            If Not cboLsMosfet.SelectedIndex < mosfetCount Then
                cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
                lblLsMosfet.Text = "LS MOSFET"
            End If
        Else
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            ' A PowIRstage gives both the high-side and low-side data at one index, so the low
            ' side is forced to match. Example: picking index 10 on the high side sets the low
            ' side to 10 as well.
            cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the high-side handler with the roles swapped, and also raised only by user
    ''' choices.
    ''' </summary>
    Private Sub cboLsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLsMosfet.SelectionChangeCommitted
        If Me.cboLsMosfet.SelectedIndex < mosfetCount Then
            lblLsMosfet.Text = "LS MOSFET"
            ' Moves the high side off a PowIRstage to the low side's new index, so the two
            ' selections never mix a stage with a separate part.
            If Not cboHsMosfet.SelectedIndex < mosfetCount Then
                cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
                lblHsMosfet.Text = "HS MOSFET"
            End If

        Else
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            ' Selecting a PowIRstage on the low side pulls the high side to the same index, so
            ' both sides read one stage's records.
            cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Redraws picZoutPlot every time it paints, using the Graphics supplied with the event.
    ''' </summary>
    Private Sub picZoutPlot_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picZoutPlot.Paint
        MyBase.OnPaint(e)
        ' Anti-aliasing is set before any drawing, so the grid and all curves below use it.
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The grid is drawn first, so the curves that follow are painted over it and are not
        ' hidden by grid lines.
        DrawZoutGridLines(e.Graphics)
        DrawZoutPhaseGainCurve(e.Graphics)
        DrawZoutLCCurve(e.Graphics)
    End Sub

End Class
