' Draws Bode gain and phase curves into the picBodePlot area, builds the parallel
' high-side/low-side switch parameter tables behind two combo boxes, keeps the two combo
' selections paired, and paints the output-impedance plot. DrawPhaseGainCurve reads the bodeGain
' and bodePhase arrays at 270 log-spaced x positions and turns each into a clipped path.
' InitializeMosfet fills hsMosfet, lsMosfet and both combo lists at the same index, so a combo's
' SelectedIndex addresses both arrays. The selection handlers treat indices below mosfetCount as
' discrete parts and the rest as integrated stages, and force the other combo to the same index
' when a stage is involved.
Imports System.Drawing.Drawing2D
Partial Public Class AcadiaPIDUC
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Maps sample n of bodeGain and bodePhase to pixel x(n) on a three-decade log axis, then joins
    ''' neighbouring samples with straight segments. Gain is drawn first as a solid green line, then
    ''' phase as a dashed magenta line over it. Only samples 0 through 269 are read, so both arrays
    ''' need at least 270 entries.
    ''' </summary>
    Public Sub DrawPhaseGainCurve(ByVal gBode As Graphics)
        Dim PGMargin As Single, PGMarginEx As Single
        Dim PGMarginB As Single
        Dim PGMarginT As Single
        Dim PGHeight As Single, PGWidth As Single
        Dim StepScale As Single
        ' Margins are left 35, right 40, bottom 35 and top 20 pixels. The curves live in the
        ' rectangle they leave inside picBodePlot.
        PGMargin = 35

        PGMarginEx = 40
        PGMarginB = 35
        PGMarginT = 20
        PGHeight = picBodePlot.Height - (PGMarginT + PGMarginB)
        PGWidth = picBodePlot.Width - (PGMargin + PGMarginEx)
        StepScale = PGWidth / 270

        Dim i As Integer, j As Integer
        Dim x(270) As Integer
        Dim closeX As Integer
        Dim plotStep As Single
        ' Each of the three decades gets an equal third of the inner width.
        plotStep = PGWidth / 3
        Dim k As Integer
        i = 0
        ' Each decade j starts at closeX and then gets points at log10(1.1) through log10(9.9) of
        ' a decade. For example, with PGWidth 300, plotStep is 100 and the second decade starts at
        ' 135; its k=10 point (value 2.0) lands at 135 + Round(0.301*100) = 165.
        For j = 0 To 2
            closeX = PGMargin + Math.Round(plotStep * j)
            x(i) = closeX
            i += 1
            ' With the start point, each decade holds 90 points, so indices 0 to 269 are filled.
            ' x(270) keeps its default 0 and is never read by the loops below.
            For k = 1 To 89
                x(i) = closeX + Math.Round(Math.Log10(1 + k / 10) * plotStep)
                i += 1
            Next
        Next

        ' Gain maps +50 to the top margin and -50 to the bottom edge of the plot area. For
        ' example, with PGHeight 200, yScale is 2, so a gain of 20 gives (50-20)*2+20 = 80 pixels.
        Dim yScale As Single = PGHeight / 100
        Dim Ax1 As Single, Ay1 As Single, Ax2 As Single, Ay2 As Single
        Ax1 = x(0)
        Ax2 = x(1)
        Ay1 = (50 - bodeGain(0)) * yScale + PGMarginT
        Ay2 = (50 - bodeGain(1)) * yScale + PGMarginT
        Dim bodeGainCurve As New Drawing2D.GraphicsPath
        ' A segment is added only when both of its ends lie strictly between the top and bottom
        ' margins. Segments outside that band, or touching it, are left out of the path instead of
        ' being clamped.
        If Ay1 > PGMarginT And Ay2 > PGMarginT And Ay1 < picBodePlot.Height - PGMarginB And Ay2 < picBodePlot.Height - PGMarginB Then bodeGainCurve.AddLine(Ax1, Ay1, Ax2, Ay2)

        'Draw Gain
        For j = 1 To 268
            ' Covers the segments from 1-2 up to 268-269. Ay1 takes the previous end point's y, so
            ' each sample's y is worked out only once.
            Ax1 = x(j)
            Ax2 = x(j + 1)
            Ay1 = Ay2
            Ay2 = (50 - bodeGain(j + 1)) * yScale + PGMarginT
            If Ay1 > PGMarginT And Ay2 > PGMarginT And Ay1 < picBodePlot.Height - PGMarginB And Ay2 < picBodePlot.Height - PGMarginB Then bodeGainCurve.AddLine(Ax1, Ay1, Ax2, Ay2)
        Next

        ' The pen and the path are disposed right after drawing because a new one is made on every
        ' call.
        Dim GainPen As New Pen(Color.Green, 2)
        gBode.DrawPath(GainPen, bodeGainCurve)
        GainPen.Dispose()
        bodeGainCurve.Dispose()
        'Draw phase
        yScale = PGHeight / 360

        Ax1 = x(0)
        Ax2 = x(1)
        ' Phase uses 360 degrees over the full height, with +180 at the top and -180 at the
        ' bottom. For example, with PGHeight 180, yScale is 0.5, so -90 degrees gives
        ' (180+90)*0.5+20 = 155 pixels.
        Ay1 = (180 - bodePhase(0)) * yScale + PGMarginT
        Ay2 = (180 - bodePhase(1)) * yScale + PGMarginT
        Dim bodePhaseCurve As New Drawing2D.GraphicsPath
        If Ay1 > PGMarginT And Ay2 > PGMarginT And Ay1 < picBodePlot.Height - PGMarginB And Ay2 < picBodePlot.Height - PGMarginB Then bodePhaseCurve.AddLine(Ax1, Ay1, Ax2, Ay2)


        ' Uses the same x table, sample range and band test as the gain loop, so the two curves
        ' line up point for point.
        For j = 1 To 268
            Ax1 = x(j)
            Ax2 = x(j + 1)
            Ay1 = Ay2
            Ay2 = (180 - bodePhase(j + 1)) * yScale + PGMarginT
            If Ay1 > PGMarginT And Ay2 > PGMarginT And Ay1 < picBodePlot.Height - PGMarginB And Ay2 < picBodePlot.Height - PGMarginB Then bodePhaseCurve.AddLine(Ax1, Ay1, Ax2, Ay2)
        Next


        ' DashPattern lengths are multiples of the pen width. With width 2 this draws 12-pixel
        ' dashes with 4-pixel gaps.
        Dim dashValues As Single() = {6, 2}
        Dim phasePen As New Pen(Color.Magenta, 2)
        phasePen.DashStyle = DashStyle.Custom
        phasePen.DashPattern = dashValues
        gBode.DrawPath(phasePen, bodePhaseCurve)
        phasePen.Dispose()
        bodePhaseCurve.Dispose()

    End Sub

    ''' <summary>
    ''' Clears both combo boxes, then adds each part once to each list. It fills hsMosfet(i) and
    ''' lsMosfet(i) at the index matching that combo entry. The value it returns is the number of
    ''' entries written. Both arrays must already be sized for every index used here, up to 19.
    ''' </summary>
    Private Function InitializeMosfet() As Integer
        cboHsMosfet.Items.Clear()
        cboLsMosfet.Items.Clear()
        Dim i As Integer
        i = 0
        ' The display text shown in the combo can differ from PartNo. The combos show text, while
        ' later code reads the record through the shared index.
        cboHsMosfet.Items.Add("IRF6810_25V")
        hsMosfet(i).PartNo = "IRF6810"
        hsMosfet(i).Rds = 5.6
        hsMosfet(i).Rds10v = 4
        hsMosfet(i).Rg = 0.4
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 2.4
        hsMosfet(i).Ciss = 1038
        hsMosfet(i).Coss = 325
        hsMosfet(i).Qgs = 2.58
        hsMosfet(i).Qg = 7.4
        hsMosfet(i).Qrr = 12

        ' For the entries at indices 0 through 6, the low-side record is an exact copy of the
        ' high-side one.
        cboLsMosfet.Items.Add("IRF6810_25V")
        lsMosfet(i).PartNo = "IRF6810"
        lsMosfet(i).Rds = 5.6
        lsMosfet(i).Rds10v = 4
        lsMosfet(i).Rg = 0.4
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 2.4
        lsMosfet(i).Ciss = 1038
        lsMosfet(i).Coss = 325
        lsMosfet(i).Qgs = 2.58
        lsMosfet(i).Qg = 7.4
        lsMosfet(i).Qrr = 12
        ' Each i += 1 moves to the next slot in both arrays, so combo order and array order stay
        ' the same.
        i += 1
        cboHsMosfet.Items.Add("IRF6811_25V")
        hsMosfet(i).PartNo = "IRF6811"
        hsMosfet(i).Rds = 4.1
        hsMosfet(i).Rds10v = 2.8
        hsMosfet(i).Rg = 0.4
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 2.6
        hsMosfet(i).Ciss = 1590
        hsMosfet(i).Coss = 460
        hsMosfet(i).Qgs = 3.6
        hsMosfet(i).Qg = 11
        hsMosfet(i).Qrr = 23
        cboLsMosfet.Items.Add("IRF6811_25V")
        lsMosfet(i).PartNo = "IRF6811"
        lsMosfet(i).Rds = 4.1
        lsMosfet(i).Rds10v = 2.8
        lsMosfet(i).Rg = 0.4
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 2.6
        lsMosfet(i).Ciss = 1590
        lsMosfet(i).Coss = 460
        lsMosfet(i).Qgs = 3.6
        lsMosfet(i).Qg = 11
        lsMosfet(i).Qrr = 23
        i += 1
        cboHsMosfet.Items.Add("IRFH8311_30V")
        hsMosfet(i).PartNo = "IRFH8311"
        hsMosfet(i).Rds = 3.2
        hsMosfet(i).Rds10v = 2.1
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.8
        hsMosfet(i).Vsp = 3
        hsMosfet(i).Ciss = 4960
        hsMosfet(i).Coss = 1065
        hsMosfet(i).Qgs = 13.6
        hsMosfet(i).Qg = 30
        hsMosfet(i).Qrr = 47
        cboLsMosfet.Items.Add("IRFH8311_30V")
        lsMosfet(i).PartNo = "IRFH8311"
        lsMosfet(i).Rds = 3.2
        lsMosfet(i).Rds10v = 2.1
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.8
        lsMosfet(i).Vsp = 3
        lsMosfet(i).Ciss = 4960
        lsMosfet(i).Coss = 1065
        lsMosfet(i).Qgs = 13.6
        lsMosfet(i).Qg = 30
        lsMosfet(i).Qrr = 47
        i += 1
        cboHsMosfet.Items.Add("IRFH8316_30V")
        hsMosfet(i).PartNo = "IRFH8316"
        hsMosfet(i).Rds = 3.4
        hsMosfet(i).Rds10v = 2.4
        hsMosfet(i).Rg = 1.1
        hsMosfet(i).Vth = 1.7
        hsMosfet(i).Vsp = 2.5
        hsMosfet(i).Ciss = 3610
        hsMosfet(i).Coss = 740
        hsMosfet(i).Qgs = 9.7
        hsMosfet(i).Qg = 59
        hsMosfet(i).Qrr = 18
        cboLsMosfet.Items.Add("IRFH8316_30V")
        lsMosfet(i).PartNo = "IRFH8316"
        lsMosfet(i).Rds = 3.4
        lsMosfet(i).Rds10v = 2.4
        lsMosfet(i).Rg = 1.1
        lsMosfet(i).Vth = 1.7
        lsMosfet(i).Vsp = 2.5
        lsMosfet(i).Ciss = 3610
        lsMosfet(i).Coss = 740
        lsMosfet(i).Qgs = 9.7
        lsMosfet(i).Qg = 59
        lsMosfet(i).Qrr = 18
        i += 1
        cboHsMosfet.Items.Add("IRFH8318_30V")
        hsMosfet(i).PartNo = "IRFH8318"
        hsMosfet(i).Rds = 4.6
        hsMosfet(i).Rds10v = 3.1
        hsMosfet(i).Rg = 1.7
        hsMosfet(i).Vth = 1.8
        hsMosfet(i).Vsp = 3
        hsMosfet(i).Ciss = 3180
        hsMosfet(i).Coss = 700
        hsMosfet(i).Qgs = 8.1
        hsMosfet(i).Qg = 19
        hsMosfet(i).Qrr = 35
        cboLsMosfet.Items.Add("IRFH8318_30V")
        lsMosfet(i).PartNo = "IRFH8318"
        lsMosfet(i).Rds = 4.6
        lsMosfet(i).Rds10v = 3.1
        lsMosfet(i).Rg = 1.7
        lsMosfet(i).Vth = 1.8
        lsMosfet(i).Vsp = 3
        lsMosfet(i).Ciss = 3180
        lsMosfet(i).Coss = 700
        lsMosfet(i).Qgs = 8.1
        lsMosfet(i).Qg = 19
        lsMosfet(i).Qrr = 35
        i += 1
        cboHsMosfet.Items.Add("IRFH8321_30V")
        hsMosfet(i).PartNo = "IRFH8321"
        hsMosfet(i).Rds = 6.8
        hsMosfet(i).Rds10v = 4.9
        hsMosfet(i).Rg = 0.9
        hsMosfet(i).Vth = 1.7
        hsMosfet(i).Vsp = 2.5
        hsMosfet(i).Ciss = 2600
        hsMosfet(i).Coss = 530
        hsMosfet(i).Qgs = 6.9
        hsMosfet(i).Qg = 19.4
        hsMosfet(i).Qrr = 20
        cboLsMosfet.Items.Add("IRFH8321_30V")
        lsMosfet(i).PartNo = "IRFH8321"
        lsMosfet(i).Rds = 6.8
        lsMosfet(i).Rds10v = 4.9
        lsMosfet(i).Rg = 0.9
        lsMosfet(i).Vth = 1.7
        lsMosfet(i).Vsp = 2.5
        lsMosfet(i).Ciss = 2600
        lsMosfet(i).Coss = 530
        lsMosfet(i).Qgs = 6.9
        lsMosfet(i).Qg = 19.4
        lsMosfet(i).Qrr = 20
        i += 1
        cboHsMosfet.Items.Add("IRFH8330_30V")
        hsMosfet(i).PartNo = "IRFH8330"
        hsMosfet(i).Rds = 9.9
        hsMosfet(i).Rds10v = 6.6
        hsMosfet(i).Rg = 1.8
        hsMosfet(i).Vth = 1.8
        hsMosfet(i).Vsp = 3.1
        hsMosfet(i).Ciss = 1450
        hsMosfet(i).Coss = 250
        hsMosfet(i).Qgs = 4.3
        hsMosfet(i).Qg = 9.3
        hsMosfet(i).Qrr = 23
        cboLsMosfet.Items.Add("IRFH8330_30V")
        lsMosfet(i).PartNo = "IRFH8330"
        lsMosfet(i).Rds = 9.9
        lsMosfet(i).Rds10v = 6.6
        lsMosfet(i).Rg = 1.8
        lsMosfet(i).Vth = 1.8
        lsMosfet(i).Vsp = 3.1
        lsMosfet(i).Ciss = 1450
        lsMosfet(i).Coss = 250
        lsMosfet(i).Qgs = 4.3
        lsMosfet(i).Qg = 9.3
        lsMosfet(i).Qrr = 23
        i += 1
        ' From index 7 on, each entry has its own high-side and low-side values. Its PartNo is
        ' also appended to powIRstages.
        cboHsMosfet.Items.Add("IR3548")
        hsMosfet(i).PartNo = "IR3548"
        hsMosfet(i).Rds = 4.04
        hsMosfet(i).Rds10v = 3.46
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1360
        hsMosfet(i).Coss = 400
        hsMosfet(i).Qgs = 2.9
        hsMosfet(i).Qg = 9.7
        hsMosfet(i).Qrr = 10
        cboLsMosfet.Items.Add("IR3548")
        lsMosfet(i).PartNo = "IR3548"
        lsMosfet(i).Rds = 1.72
        lsMosfet(i).Rds10v = 1.41
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3120
        lsMosfet(i).Coss = 970
        lsMosfet(i).Qgs = 7
        lsMosfet(i).Qg = 22
        lsMosfet(i).Qrr = 46
        ' powIRstages gets the high-side PartNo string, including any suffix stored there.
        powIRstages.Add(hsMosfet(i).PartNo)
        i += 1

        cboHsMosfet.Items.Add("IR3550_60A")
        hsMosfet(i).PartNo = "IR3550"
        hsMosfet(i).Rds = 3.02
        hsMosfet(i).Rds10v = 2.57
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1723
        hsMosfet(i).Coss = 486
        hsMosfet(i).Qgs = 12
        hsMosfet(i).Qg = 12
        hsMosfet(i).Qrr = 14
        cboLsMosfet.Items.Add("IR3550_60A")
        lsMosfet(i).PartNo = "IR3550"
        lsMosfet(i).Rds = 1.17
        lsMosfet(i).Rds10v = 0.98
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 4855
        lsMosfet(i).Coss = 1513
        lsMosfet(i).Qgs = 32
        lsMosfet(i).Qg = 32
        lsMosfet(i).Qrr = 37
        powIRstages.Add(hsMosfet(i).PartNo)
        i += 1

        cboHsMosfet.Items.Add("IR3551_50A")
        hsMosfet(i).PartNo = "IR3551"
        hsMosfet(i).Rds = 4.04
        hsMosfet(i).Rds10v = 3.46
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1360
        hsMosfet(i).Coss = 400
        hsMosfet(i).Qgs = 9.7
        hsMosfet(i).Qg = 9.7
        hsMosfet(i).Qrr = 10
        cboLsMosfet.Items.Add("IR3551_50A")
        lsMosfet(i).PartNo = "IR3551"
        lsMosfet(i).Rds = 1.33
        lsMosfet(i).Rds10v = 1.12
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3957
        lsMosfet(i).Coss = 1250
        lsMosfet(i).Qgs = 28
        lsMosfet(i).Qg = 28
        lsMosfet(i).Qrr = 36
        powIRstages.Add(hsMosfet(i).PartNo)
        i += 1
        cboHsMosfet.Items.Add("IR3553_40A")
        hsMosfet(i).PartNo = "IR3553"
        hsMosfet(i).Rds = 7.33
        hsMosfet(i).Rds10v = 7
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 633
        hsMosfet(i).Coss = 185
        hsMosfet(i).Qgs = 4.3
        hsMosfet(i).Qg = 4.3
        hsMosfet(i).Qrr = 5.6
        cboLsMosfet.Items.Add("IR3553_40A")
        lsMosfet(i).PartNo = "IR3553"
        lsMosfet(i).Rds = 1.82
        lsMosfet(i).Rds10v = 1.49
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3120
        lsMosfet(i).Coss = 970
        lsMosfet(i).Qgs = 22
        lsMosfet(i).Qg = 22
        lsMosfet(i).Qrr = 46
        powIRstages.Add(hsMosfet(i).PartNo)
        i += 1

        cboHsMosfet.Items.Add("IR3555_60A")
        hsMosfet(i).PartNo = "IR3555_60A"
        hsMosfet(i).Rds = 2.83
        hsMosfet(i).Rds10v = 2.38
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1690
        hsMosfet(i).Coss = 485
        hsMosfet(i).Qgs = 3.5
        hsMosfet(i).Qg = 12
        hsMosfet(i).Qrr = 14
        cboLsMosfet.Items.Add("IR3555_60A")
        lsMosfet(i).PartNo = "IR3555_60A"
        lsMosfet(i).Rds = 0.87
        lsMosfet(i).Rds10v = 0.75
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 5140
        lsMosfet(i).Coss = 1570
        lsMosfet(i).Qgs = 11.5
        lsMosfet(i).Qg = 38
        lsMosfet(i).Qrr = 43
        powIRstages.Add(hsMosfet(i).PartNo)
        i += 1

        cboHsMosfet.Items.Add("IR3555A_60A")
        hsMosfet(i).PartNo = "IR3555A_60A"
        hsMosfet(i).Rds = 2.83
        hsMosfet(i).Rds10v = 2.38
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1690
        hsMosfet(i).Coss = 485
        hsMosfet(i).Qgs = 3.5
        hsMosfet(i).Qg = 12
        hsMosfet(i).Qrr = 14
        cboLsMosfet.Items.Add("IR3555A_60A")
        lsMosfet(i).PartNo = "IR3555A_60A"
        lsMosfet(i).Rds = 0.87
        lsMosfet(i).Rds10v = 0.75
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 5140
        lsMosfet(i).Coss = 1570
        lsMosfet(i).Qgs = 11.5
        lsMosfet(i).Qg = 38
        lsMosfet(i).Qrr = 43
        powIRstages.Add(hsMosfet(i).PartNo)
        i += 1

        cboHsMosfet.Items.Add("IR3556_60A")
        hsMosfet(i).PartNo = "IR3556_60A"
        hsMosfet(i).Rds = 3.6
        hsMosfet(i).Rds10v = 3
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1375
        hsMosfet(i).Coss = 392
        hsMosfet(i).Qgs = 3.9
        hsMosfet(i).Qg = 11
        hsMosfet(i).Qrr = 6.5
        cboLsMosfet.Items.Add("IR3556_60A")
        lsMosfet(i).PartNo = "IR3556_60A"
        lsMosfet(i).Rds = 1.01
        lsMosfet(i).Rds10v = 0.9
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 4031
        lsMosfet(i).Coss = 1248
        lsMosfet(i).Qgs = 9.3
        lsMosfet(i).Qg = 29
        lsMosfet(i).Qrr = 27
        powIRstages.Add(hsMosfet(i).PartNo)
        i += 1

        cboHsMosfet.Items.Add("IR3557_60A")
        hsMosfet(i).PartNo = "IR3557_60A"
        hsMosfet(i).Rds = 3.6
        hsMosfet(i).Rds10v = 3
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1375
        hsMosfet(i).Coss = 392
        hsMosfet(i).Qgs = 3.9
        hsMosfet(i).Qg = 11
        hsMosfet(i).Qrr = 6.5
        cboLsMosfet.Items.Add("IR3557_60A")
        lsMosfet(i).PartNo = "IR3557_60A"
        lsMosfet(i).Rds = 1.35
        lsMosfet(i).Rds10v = 1.2
        lsMosfet(i).Rg = 0.43
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3140
        lsMosfet(i).Coss = 990
        lsMosfet(i).Qgs = 7.7
        lsMosfet(i).Qg = 25
        lsMosfet(i).Qrr = 21
        powIRstages.Add(hsMosfet(i).PartNo)

        i += 1
        cboHsMosfet.Items.Add("IR3558_45A")
        hsMosfet(i).PartNo = "IR3558"
        hsMosfet(i).Rds = 4.04
        hsMosfet(i).Rds10v = 3.46
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1360
        hsMosfet(i).Coss = 400
        hsMosfet(i).Qgs = 9.7
        hsMosfet(i).Qg = 9.7
        hsMosfet(i).Qrr = 10
        cboLsMosfet.Items.Add("IR3558_45A")
        lsMosfet(i).PartNo = "IR3558"
        lsMosfet(i).Rds = 1.82
        lsMosfet(i).Rds10v = 1.49
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3120
        lsMosfet(i).Coss = 970
        lsMosfet(i).Qgs = 22
        lsMosfet(i).Qg = 22
        lsMosfet(i).Qrr = 46
        powIRstages.Add(hsMosfet(i).PartNo)
        i += 1


        cboHsMosfet.Items.Add("IR3575_60A")
        hsMosfet(i).PartNo = "IR3575_60A"
        hsMosfet(i).Rds = 3.02
        hsMosfet(i).Rds10v = 2.57
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1723
        hsMosfet(i).Coss = 486
        hsMosfet(i).Qgs = 12
        hsMosfet(i).Qg = 12
        hsMosfet(i).Qrr = 14
        cboLsMosfet.Items.Add("IR3575_60A")
        lsMosfet(i).PartNo = "IR3575_60A"
        lsMosfet(i).Rds = 1.17
        lsMosfet(i).Rds10v = 0.98
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 4855
        lsMosfet(i).Coss = 1513
        lsMosfet(i).Qgs = 32
        lsMosfet(i).Qg = 32
        lsMosfet(i).Qrr = 37
        powIRstages.Add(hsMosfet(i).PartNo)
        i += 1

        cboHsMosfet.Items.Add("IR3578_60A")
        hsMosfet(i).PartNo = "IR3578_60A"
        hsMosfet(i).Rds = 3.4
        hsMosfet(i).Rds10v = 2.9
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1377
        hsMosfet(i).Coss = 400
        hsMosfet(i).Qgs = 3.2
        hsMosfet(i).Qg = 11
        hsMosfet(i).Qrr = 9.2
        cboLsMosfet.Items.Add("IR3578_60A")
        lsMosfet(i).PartNo = "IR3578_60A"
        lsMosfet(i).Rds = 0.99
        lsMosfet(i).Rds10v = 0.86
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3932
        lsMosfet(i).Coss = 1248
        lsMosfet(i).Qgs = 8.1
        lsMosfet(i).Qg = 30
        lsMosfet(i).Qrr = 27
        powIRstages.Add(hsMosfet(i).PartNo)
        i += 1


        cboHsMosfet.Items.Add("IR3579_60A")
        hsMosfet(i).PartNo = "IR3579_60A"
        hsMosfet(i).Rds = 2.83
        hsMosfet(i).Rds10v = 2.38
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1710
        hsMosfet(i).Coss = 490
        hsMosfet(i).Qgs = 4.4
        hsMosfet(i).Qg = 14
        hsMosfet(i).Qrr = 15
        cboLsMosfet.Items.Add("IR3579_60A")
        lsMosfet(i).PartNo = "IR3579_60A"
        lsMosfet(i).Rds = 0.87
        lsMosfet(i).Rds10v = 0.75
        lsMosfet(i).Rg = 0.7
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 4770
        lsMosfet(i).Coss = 1490
        lsMosfet(i).Qgs = 11.8
        lsMosfet(i).Qg = 37
        lsMosfet(i).Qrr = 40
        powIRstages.Add(hsMosfet(i).PartNo)

        i += 1

        cboHsMosfet.Items.Add("IR3579A_60A")
        hsMosfet(i).PartNo = "IR3579A_60A"
        hsMosfet(i).Rds = 2.83
        hsMosfet(i).Rds10v = 2.38
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1710
        hsMosfet(i).Coss = 490
        hsMosfet(i).Qgs = 4.4
        hsMosfet(i).Qg = 14
        hsMosfet(i).Qrr = 15
        cboLsMosfet.Items.Add("IR3579A_60A")
        lsMosfet(i).PartNo = "IR3579A_60A"
        lsMosfet(i).Rds = 0.87
        lsMosfet(i).Rds10v = 0.75
        lsMosfet(i).Rg = 0.7
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 4770
        lsMosfet(i).Coss = 1490
        lsMosfet(i).Qgs = 11.8
        lsMosfet(i).Qg = 37
        lsMosfet(i).Qrr = 40
        powIRstages.Add(hsMosfet(i).PartNo)
        'end of powirstages

        i += 1
        ' The last i += 1 turns the final index, 19, into a count of 20.
        Return i
    End Function
    ''' <summary>
    ''' Runs only on a committed user choice, not on a programmatic SelectedIndex change. Setting
    ''' the other combo here therefore does not fire its handler back and cause a loop.
    ''' </summary>
    Private Sub cboHsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHsMosfet.SelectionChangeCommitted
        ' Indices below mosfetCount count as separate parts. Any index at or above it counts as an
        ' integrated stage, which covers both sides at once.
        If cboHsMosfet.SelectedIndex < mosfetCount Then  'discrete MOSFET
            lblHsMosfet.Text = "HS MOSFET"
            ' A separate high-side part cannot pair with a stage on the low side. The low side is
            ' moved to the same index and its label is reset.
            If cboLsMosfet.SelectedIndex >= mosfetCount Then
                cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
                lblLsMosfet.Text = "LS MOSFET"
            End If
        Else 'IR PowIRstages
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            ' A stage fills both roles, so the low-side combo is forced to the same entry and both
            ' labels show the stage wording.
            cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the high-side handler with the roles swapped. This keeps the rule that a stage is
    ''' always selected in both combos at once.
    ''' </summary>
    Private Sub cboLsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLsMosfet.SelectionChangeCommitted
        If cboLsMosfet.SelectedIndex < mosfetCount Then
            lblLsMosfet.Text = "LS MOSFET"
            ' Picking a separate low-side part while the high side shows a stage moves the high
            ' side to the same index and restores its label.
            If cboHsMosfet.SelectedIndex >= mosfetCount Then
                cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
                lblHsMosfet.Text = "HS MOSFET"
            End If
        Else
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
        End If
    End Sub
    ''' <summary>
    ''' Redraws the impedance plot on each paint. The order is grid, then impedance curves, then the
    ''' LC curve, so each later layer is drawn over the earlier ones.
    ''' </summary>
    Private Sub picZoutPlot_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picZoutPlot.Paint
        MyBase.OnPaint(e)
        ' Anti-aliasing is set before any drawing, so it applies to all three layers.
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        DrawZoutGridLines(e.Graphics)
        DrawZoutPhaseGainCurve(e.Graphics)
        DrawZoutLCCurve(e.Graphics)
    End Sub
End Class
