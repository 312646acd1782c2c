' Draws the Bode gain and phase curves from the shared bodeGain and bodePhase arrays, fills the
' high-side and low-side MOSFET parameter tables with their combo boxes, and keeps the two combo
' boxes in step. InitializeMosfet adds one item to each combo and fills hsMosfet and lsMosfet at
' the same index for every part, so a combo's SelectedIndex can be used directly as an array
' index. Parts from IR3548 onward also have their high-side PartNo appended to powIRstages. The
' two SelectionChangeCommitted handlers compare the selected index with mosfetCount: at or above
' it, both combos are forced onto the same entry and both labels read PowIRstage. Below it, each
' side may differ, but a side left on a stage entry is pulled to the other side's index.
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Public Class EvsanorPIDUC
    Inherits System.Windows.Forms.UserControl

    Private Const MAXLOADLINEVALUE As Single = 2.1

#Region "Make display"
    ''' <summary>
    ''' Plots 270 gain and 270 phase samples, indices 0 to 269, onto the caller's Graphics. The
    ''' geometry comes from picBodePlot's Width and Height, not from the Graphics, so the Graphics
    ''' must belong to a surface of that size for the curves to fit the grid.
    ''' </summary>
    Public Sub DrawPhaseGainCurve(ByVal gBode As Graphics)
        ' marginX0 is the left inset and marginX1 the right. marginY1 is added to every y as the
        ' top inset; marginY0 is the bottom inset used in the lower visibility bound.
        Dim marginX0 As Single = 35
        Dim marginX1 As Single = 40
        Dim marginY0 As Single = 35
        Dim marginY1 As Single = 20

        Dim axeY As Single = picBodePlot.Height - (marginY1 + marginY0) 'axe for Y
        Dim axeX As Single = picBodePlot.Width - (marginX0 + marginX1)  'axe for X
        Dim pasX As Single = axeX / 270                                 'Width step
        ' Only indices 0 to 269 are filled, three decades of 90 points each, and the drawing loops
        ' read no index above 269.
        Dim x(270) As Integer
        Dim ind, i, j, xc As Integer
        Dim yGain, yPhase, py, px, y0, x0, stepX, pasY As Single
        Dim ptFrom As Point
        Dim ptTo As Point
        Dim dashes() As Single = New Single() {6, 2}
        Dim bodePotGain As GraphicsPath, bodePotPhase As GraphicsPath
        Dim penCurve As Pen
        'Grid for frequency
        ind = 0
        ' The frequency axis spans three decades of equal width, so stepX is the pixel width of
        ' one decade.
        stepX = axeX / 3

        For j = 0 To 2
            ' Start of decade j. For example, with axeX = 270, stepX is 90 and decade 1 starts at
            ' 35 + 90 = 125.
            xc = marginX0 + Round(stepX * j)
            x(ind) = xc
            ind += 1
            ' The 89 further points in a decade sit at log10 of 1.1, 1.2 … 9.9 times the decade
            ' width, giving a logarithmic axis. For example, i = 10 gives log10(2) ≈ 0.301, and
            ' 0.301 × 90 rounds to 27, so in decade 1 the point lands at 125 + 27 = 152.
            For i = 1 To 89
                ' Math.Round on a Single uses banker's rounding, and the result is stored as an
                ' Integer pixel column.
                x(ind) = xc + Round(Log10(1 + (i / 10)) * stepX)
                ind += 1
            Next
        Next

        ' Gain spans 100 units over the plot height with 50 at the top edge, 0 in the middle and
        ' −50 at the bottom. For example, with axeY = 200, pasY is 2 and a gain of 20 maps to (50
        ' − 20) × 2 + 20 = 80.
        pasY = axeY / 100                               'Height step      
        'Gain data
        'Draw curve in transparent if out 
        x0 = x(0) : y0 = ((50 - bodeGain(0)) * pasY) + marginY1
        px = x(1) : py = ((50 - bodeGain(1)) * pasY) + marginY1
        bodePotGain = New GraphicsPath()
        ' The first segment, from sample 0 to sample 1, is added only when both endpoints lie
        ' strictly between the top margin and the bottom margin line.
        If y0 > marginY1 And py > marginY1 And y0 < (picBodePlot.Height - marginY0) And py < (picBodePlot.Height - marginY0) Then

            bodePotGain.AddLine(x0, y0, px, py)
        End If
        ' Each step reuses the previous py as the new y0, so every sample's y is computed once.
        ' Running i up to 268 makes the last segment end at sample 269.
        For i = 1 To 268
            x0 = x(i) : y0 = py
            px = x(i + 1) : py = ((50 - bodeGain(i + 1)) * pasY) + marginY1
            ' The same strict band test as for the first segment: both ends must be inside the
            ' vertical plot area.
            If y0 > marginY1 And py > marginY1 And y0 < (picBodePlot.Height - marginY0) And py < (picBodePlot.Height - marginY0) Then

                bodePotGain.AddLine(x0, y0, px, py)
            End If
        Next
        ' The pen and the path are disposed right after drawing because a new pen and path are
        ' built for the phase curve.
        penCurve = New Pen(Color.Green, 2)
        gBode.DrawPath(penCurve, bodePotGain)
        penCurve.Dispose()
        bodePotGain.Dispose()


        ' Phase spans 360 degrees over the plot height with +180 at the top, 0 in the middle and
        ' −180 at the bottom. For example, with axeY = 360, pasY is 1 and −90 degrees maps to 270
        ' + 20 = 290.
        pasY = axeY / 360                               'Height step       
        'Phase data
        'Draw curve in transparent if out 
        x0 = x(0) : y0 = ((180 - bodePhase(0)) * pasY) + marginY1
        px = x(1) : py = ((180 - bodePhase(1)) * pasY) + marginY1
        bodePotPhase = New GraphicsPath()
        ' Unlike the gain test, only the top bound is checked for phase segments.
        If y0 > marginY1 And py > marginY1 Then
            bodePotPhase.AddLine(x0, y0, px, py)
        End If
        ' Same carried-forward traversal as the gain loop, covering samples 1 to 269.
        For i = 1 To 268
            x0 = x(i) : y0 = py
            px = x(i + 1) : py = ((180 - bodePhase(i + 1)) * pasY) + marginY1
            If y0 > marginY1 And py > marginY1 Then
                bodePotPhase.AddLine(x0, y0, px, py)
            End If
        Next
        'show phase with magenta dashed line
        penCurve = New Pen(Color.Magenta, 2)
        ' A Custom dash style is needed for DashPattern to apply. The {6, 2} entries are multiples
        ' of the pen width, so with width 2 the dashes are 12 pixels long with 4-pixel gaps.
        penCurve.DashStyle = Drawing2D.DashStyle.Custom
        penCurve.DashPattern = dashes
        gBode.DrawPath(penCurve, bodePotPhase)
        penCurve.Dispose()
        bodePotPhase.Dispose()
    End Sub
#End Region
#Region "Mosfet selection"

    ''' <summary>
    ''' Clears both combo boxes and rebuilds them in parallel with hsMosfet and lsMosfet. idx
    ''' advances once per part, after both sides are written, so item i in each combo describes
    ''' array slot i. The return value is the number of parts written, 20 here, and both arrays must
    ''' already be large enough to hold them. powIRstages is not cleared here.
    ''' </summary>
    Private Function InitializeMosfet() As Integer
        Dim idx As Integer = 0
        ' Initialize mosfet lists
        cboHsMosfet.Items.Clear()
        cboLsMosfet.Items.Clear()
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IRF6810_25V")
        ' For the discrete parts, the high-side record is an exact copy of the low-side record.
        With hsMosfet(idx)
            .PartNo = "IRF6810"
            .Rds = 5.6
            .Rds10v = 4.0
            .Rg = 0.4
            .Vth = 1.6
            .Vsp = 2.4
            .Ciss = 1038
            .Coss = 325
            .Qgs = 2.58
            .Qg = 7.4
            .Qrr = 12
        End With
        'LS Mosfet 
        cboLsMosfet.Items.Add("IRF6810_25V")
        With lsMosfet(idx)
            .PartNo = "IRF6810"
            .Rds = 5.6
            .Rds10v = 4.0
            .Rg = 0.4
            .Vth = 1.6
            .Vsp = 2.4
            .Ciss = 1038
            .Coss = 325
            .Qgs = 2.58
            .Qg = 7.4
            .Qrr = 12
        End With
        ' Incrementing only after both sides are filled keeps the high-side and low-side indices
        ' equal for the next part.
        idx += 1

        ' HS Mosfet 
        cboHsMosfet.Items.Add("IRF6811_25V")
        With hsMosfet(idx)
            .PartNo = "IRF6811"
            .Rds = 4.1
            .Rds10v = 2.8
            .Rg = 0.4
            .Vth = 1.6
            .Vsp = 2.6
            .Ciss = 1590
            .Coss = 460
            .Qgs = 3.6
            .Qg = 11
            .Qrr = 23
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IRF6811_25V")
        With lsMosfet(idx)
            .PartNo = "IRF6811"
            .Rds = 4.1
            .Rds10v = 2.8
            .Rg = 0.4
            .Vth = 1.6
            .Vsp = 2.6
            .Ciss = 1590
            .Coss = 460
            .Qgs = 3.6
            .Qg = 11
            .Qrr = 23
        End With
        idx += 1

        ' Mosfet IRFH8311_30V 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IRFH8311_30V")
        With hsMosfet(idx)
            .PartNo = "IRFH8311"
            .Rds = 3.2
            ' For this part, Rds10v takes the value of the MAXLOADLINEVALUE constant rather than a
            ' literal.
            .Rds10v = MAXLOADLINEVALUE
            .Rg = 0.6
            .Vth = 1.8
            .Vsp = 3.0
            .Ciss = 4960
            .Coss = 1065
            .Qgs = 13.6
            .Qg = 30
            .Qrr = 47
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IRFH8311_30V")
        With lsMosfet(idx)
            .PartNo = "IRFH8311"
            .Rds = 3.2
            .Rds10v = MAXLOADLINEVALUE
            .Rg = 0.6
            .Vth = 1.8
            .Vsp = 3.0
            .Ciss = 4960
            .Coss = 1065
            .Qgs = 13.6
            .Qg = 30
            .Qrr = 47
        End With
        idx += 1

        ' Mosfet IRFH8316_30V 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IRFH8316_30V")
        With hsMosfet(idx)
            .PartNo = "IRFH8316"
            .Rds = 3.4
            .Rds10v = 2.4
            .Rg = 1.1
            .Vth = 1.7
            .Vsp = 2.5
            .Ciss = 3610
            .Coss = 740
            .Qgs = 9.7
            .Qg = 59
            .Qrr = 18
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IRFH8316_30V")
        With lsMosfet(idx)
            .PartNo = "IRFH8316"
            .Rds = 3.4
            .Rds10v = 2.4
            .Rg = 1.1
            .Vth = 1.7
            .Vsp = 2.5
            .Ciss = 3610
            .Coss = 740
            .Qgs = 9.7
            .Qg = 59
            .Qrr = 18
        End With
        idx += 1

        ' Mosfet IRFH8318_30V 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IRFH8318_30V")
        With hsMosfet(idx)
            .PartNo = "IRFH8318"
            .Rds = 4.6
            .Rds10v = 3.1
            .Rg = 1.7
            .Vth = 1.8
            .Vsp = 3.0
            .Ciss = 3180
            .Coss = 700
            .Qgs = 8.1
            .Qg = 19
            .Qrr = 35
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IRFH8318_30V")
        With lsMosfet(idx)
            .PartNo = "IRFH8318"
            .Rds = 4.6
            .Rds10v = 3.1
            .Rg = 1.7
            .Vth = 1.8
            .Vsp = 3.0
            .Ciss = 3180
            .Coss = 700
            .Qgs = 8.1
            .Qg = 19
            .Qrr = 35
        End With
        idx += 1

        ' Mosfet IRFH8321_30V 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IRFH8321_30V")
        With hsMosfet(idx)
            .PartNo = "IRFH8321"
            .Rds = 6.8
            .Rds10v = 4.9
            .Rg = 0.9
            .Vth = 1.7
            .Vsp = 2.5
            .Ciss = 2600
            .Coss = 530
            .Qgs = 6.9
            .Qg = 19.4
            .Qrr = 20
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IRFH8321_30V")
        With lsMosfet(idx)
            .PartNo = "IRFH8321"
            .Rds = 6.8
            .Rds10v = 4.9
            .Rg = 0.9
            .Vth = 1.7
            .Vsp = 2.5
            .Ciss = 2600
            .Coss = 530
            .Qgs = 6.9
            .Qg = 19.4
            .Qrr = 20
        End With
        idx += 1

        ' Mosfet IRFH8330_30V 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IRFH8330_30V")
        With hsMosfet(idx)
            .PartNo = "IRFH8330"
            .Rds = 9.9
            .Rds10v = 6.6
            .Rg = 1.8
            .Vth = 1.8
            .Vsp = 3.1
            .Ciss = 1450
            .Coss = 250
            .Qgs = 4.3
            .Qg = 9.3
            .Qrr = 23
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IRFH8330_30V")
        With lsMosfet(idx)
            .PartNo = "IRFH8330"
            .Rds = 9.9
            .Rds10v = 6.6
            .Rg = 1.8
            .Vth = 1.8
            .Vsp = 3.1
            .Ciss = 1450
            .Coss = 250
            .Qgs = 4.3
            .Qg = 9.3
            .Qrr = 23
        End With
        idx += 1

        'PowIRstage
        ' Mosfet IR3548 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3548")
        With hsMosfet(idx)
            .PartNo = "IR3548"
            .Rds = 4.04
            .Rds10v = 3.46
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1360
            .Coss = 400
            .Qgs = 2.9
            .Qg = 9.7
            .Qrr = 10
        End With

        'LS Mosfet 

        cboLsMosfet.Items.Add("IR3548")
        ' The low-side record of a stage has its own Rds, capacitances and charges, so it cannot
        ' be derived from the high-side record.
        With lsMosfet(idx)
            .PartNo = "IR3548"
            .Rds = 1.72
            .Rds10v = 1.41
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 3120
            .Coss = 970
            .Qgs = 7
            .Qg = 22
            .Qrr = 46
        End With

        ' The high-side PartNo is stored, not the combo text. For several entries, such as IR3550
        ' listed as IR3550_60A, these differ, while from IR3555_60A onward the suffix is part of
        ' PartNo as well.
        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' Mosfet IR3550_60A 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3550_60A")
        With hsMosfet(idx)
            ' PartNo here omits the _60A suffix shown in the combo item.
            .PartNo = "IR3550"
            .Rds = 3.02
            .Rds10v = 2.57
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1723
            .Coss = 486
            .Qgs = 12
            .Qg = 12
            .Qrr = 14
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3550_60A")
        With lsMosfet(idx)
            .PartNo = "IR3550"
            .Rds = 1.17
            .Rds10v = 0.98
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 4855
            .Coss = 1513
            .Qgs = 32
            .Qg = 32
            .Qrr = 37
        End With

        ' powIRstages gains one string per stage entry, in the same order as the combo items from
        ' IR3548 onward.
        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1
        'IR3551_50A
        cboHsMosfet.Items.Add("IR3551_50A")
        With hsMosfet(idx)
            .PartNo = "IR3551"
            .Rds = 4.04
            .Rds10v = 3.46
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1360
            .Coss = 400
            .Qgs = 9.7
            .Qg = 9.7
            .Qrr = 10
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3551_50A")
        With lsMosfet(idx)
            .PartNo = "IR3551"
            .Rds = 1.33
            .Rds10v = 1.12
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 3957
            .Coss = 1250
            .Qgs = 28
            .Qg = 28
            .Qrr = 36
        End With

        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' Mosfet IR3553_40A 
        cboHsMosfet.Items.Add("IR3553_40A")
        With hsMosfet(idx)
            .PartNo = "IR3553"
            .Rds = 7.33
            .Rds10v = 7
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 633
            .Coss = 185
            .Qgs = 4.3
            .Qg = 4.3
            .Qrr = 5.6
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3553_40A")
        With lsMosfet(idx)
            .PartNo = "IR3553"
            .Rds = 1.82
            .Rds10v = 1.49
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 3120
            .Coss = 970
            .Qgs = 22
            .Qg = 22
            .Qrr = 46
        End With

        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' Mosfet IR3555_60A 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3555_60A")
        With hsMosfet(idx)
            ' From this entry onward, PartNo keeps the current suffix and matches the combo text
            ' exactly.
            .PartNo = "IR3555_60A"
            .Rds = 2.83
            .Rds10v = 2.38
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1690
            .Coss = 485
            .Qgs = 3.5
            .Qg = 12
            .Qrr = 14
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3555_60A")
        With lsMosfet(idx)
            .PartNo = "IR3555_60A"
            .Rds = 0.87
            .Rds10v = 0.75
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 5140
            .Coss = 1570
            .Qgs = 11.5
            .Qg = 38
            .Qrr = 43
        End With

        ' The IR3555 and IR3555A entries carry identical parameters and differ only in name.
        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' Mosfet IR3555A_60A
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3555A_60A")
        With hsMosfet(idx)
            .PartNo = "IR3555A_60A"
            .Rds = 2.83
            .Rds10v = 2.38
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1690
            .Coss = 485
            .Qgs = 3.5
            .Qg = 12
            .Qrr = 14
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3555A_60A")
        With lsMosfet(idx)
            .PartNo = "IR3555A_60A"
            .Rds = 0.87
            .Rds10v = 0.75
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 5140
            .Coss = 1570
            .Qgs = 11.5
            .Qg = 38
            .Qrr = 43
        End With

        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' Mosfet IR3556_60A 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3556_60A")
        With hsMosfet(idx)
            .PartNo = "IR3556_60A"
            .Rds = 3.6
            .Rds10v = 3.0
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1375
            .Coss = 392
            .Qgs = 3.9
            .Qg = 11
            .Qrr = 6.5
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3556_60A")
        With lsMosfet(idx)
            .PartNo = "IR3556_60A"
            .Rds = 1.01
            .Rds10v = 0.9
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 4031
            .Coss = 1248
            .Qgs = 9.3
            .Qg = 29
            .Qrr = 27
        End With

        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1
        ' Mosfet IR3557_60A 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3557_60A")
        With hsMosfet(idx)
            .PartNo = "IR3557_60A"
            .Rds = 3.6
            .Rds10v = 3.0
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1375
            .Coss = 392
            .Qgs = 3.9
            .Qg = 11
            .Qrr = 6.5
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3557_60A")
        ' For this part, the low-side Rg of 0.43 differs from the high-side 0.6, unlike the other
        ' stage entries shown.
        With lsMosfet(idx)
            .PartNo = "IR3557_60A"
            .Rds = 1.35
            .Rds10v = 1.2
            .Rg = 0.43
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 3140
            .Coss = 990
            .Qgs = 7.7
            .Qg = 25
            .Qrr = 21
        End With

        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' Mosfet IR3558_45A
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3558_45A")
        With hsMosfet(idx)
            .PartNo = "IR3558"
            .Rds = 4.04
            .Rds10v = 3.46
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1360
            .Coss = 400
            .Qgs = 9.7
            .Qg = 9.7
            .Qrr = 10
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3558_45A")
        With lsMosfet(idx)
            .PartNo = "IR3558"
            .Rds = 1.82
            .Rds10v = 1.49
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 3120
            .Coss = 970
            .Qgs = 22
            .Qg = 22
            .Qrr = 46
        End With

        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' Mosfet IR3575_60A 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3575_60A")
        With hsMosfet(idx)
            .PartNo = "IR3575_60A"
            .Rds = 3.02
            .Rds10v = 2.57
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1723
            .Coss = 486
            .Qgs = 12
            .Qg = 12
            .Qrr = 14
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3575_60A")
        With lsMosfet(idx)
            .PartNo = "IR3575_60A"
            .Rds = 1.17
            .Rds10v = 0.98
            .Rg = 0.5
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 4855
            .Coss = 1513
            .Qgs = 32
            .Qg = 32
            .Qrr = 37
        End With

        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' Mosfet IR3578_60A 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3578_60A")
        With hsMosfet(idx)
            .PartNo = "IR3578_60A"
            .Rds = 3.4
            .Rds10v = 2.9
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1377
            .Coss = 400
            .Qgs = 3.2
            .Qg = 11
            .Qrr = 9.2
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3578_60A")
        With lsMosfet(idx)
            .PartNo = "IR3578_60A"
            .Rds = 0.99
            .Rds10v = 0.86
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 3932
            .Coss = 1248
            .Qgs = 8.1
            .Qg = 30
            .Qrr = 27
        End With

        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' Mosfet IR3579_60A 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3579_60A")
        With hsMosfet(idx)
            .PartNo = "IR3579_60A"
            .Rds = 2.83
            .Rds10v = 2.38
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1710
            .Coss = 490
            .Qgs = 4.4
            .Qg = 14
            .Qrr = 15
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3579_60A")
        With lsMosfet(idx)
            .PartNo = "IR3579_60A"
            .Rds = 0.87
            .Rds10v = 0.75
            .Rg = 0.7
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 4770
            .Coss = 1490
            .Qgs = 11.8
            .Qg = 37
            .Qrr = 40
        End With

        ' The IR3579 and IR3579A entries carry identical parameters and differ only in name.
        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' Mosfet IR3579A_60A 
        ' HS Mosfet 
        cboHsMosfet.Items.Add("IR3579A_60A")
        With hsMosfet(idx)
            .PartNo = "IR3579A_60A"
            .Rds = 2.83
            .Rds10v = 2.38
            .Rg = 0.6
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 1710
            .Coss = 490
            .Qgs = 4.4
            .Qg = 14
            .Qrr = 15
        End With

        'LS Mosfet 
        cboLsMosfet.Items.Add("IR3579A_60A")
        With lsMosfet(idx)
            .PartNo = "IR3579A_60A"
            .Rds = 0.87
            .Rds10v = 0.75
            .Rg = 0.7
            .Vth = 1.6
            .Vsp = 3.7
            .Ciss = 4770
            .Coss = 1490
            .Qgs = 11.8
            .Qg = 37
            .Qrr = 40
        End With

        powIRstages.Add(hsMosfet(idx).PartNo)
        idx += 1

        ' idx now equals the number of items added to each combo box and the number of filled
        ' slots in each array.
        Return idx
    End Function

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user choice, so setting cboLsMosfet.SelectedIndex
    ''' below does not re-enter the low-side handler. An index below mosfetCount is handled as a
    ''' separate high-side part; a SelectedIndex of −1 also takes that branch.
    ''' </summary>
    Private Sub cboHsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHsMosfet.SelectionChangeCommitted
        If cboHsMosfet.SelectedIndex < mosfetCount Then
            lblHsMosfet.Text = "HS MOSFET"
            ' A low-side combo left on a stage entry is moved to the same index as the new
            ' high-side part, so a discrete high side is never paired with an integrated stage.
            If cboLsMosfet.SelectedIndex >= mosfetCount Then
                cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
                lblLsMosfet.Text = "LS MOSFET"
            End If
        Else
            ' A stage covers both switches, so both labels change and the low side is locked to
            ' the same entry. For example, choosing index 9 on the high side also sets the low
            ' side to 9.
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex

        End If

    End Sub

    ''' <summary>
    ''' Mirror of the high-side handler with the roles swapped. It also runs only on user commits,
    ''' so the assignment to cboHsMosfet does not trigger the other handler.
    ''' </summary>
    Private Sub cboLsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLsMosfet.SelectionChangeCommitted
        If cboLsMosfet.SelectedIndex < mosfetCount Then
            lblLsMosfet.Text = "LS MOSFET"
            ' A high-side combo left on a stage entry is moved to the same index as the new
            ' low-side part.
            If cboHsMosfet.SelectedIndex >= mosfetCount Then
                cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
                lblHsMosfet.Text = "HS MOSFET"
            End If

        Else
            ' Choosing a stage on the low side locks the high side to the same index and relabels
            ' both combos.
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex

        End If

    End Sub

#End Region

    Private Sub picZout_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The anti-alias setting affects only drawing done later on this Graphics during the same
        ' paint pass.
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias ' set render quality 
    End Sub

#Region "Preset"
    ''' <summary>
    ''' Mirrors the track bar position as text. Scroll fires on mouse and keyboard moves, so setting
    ''' trkPreset.Value in code does not update the label by itself.
    ''' </summary>
    Private Sub trkPreset_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkPreset.Scroll
        lblPreset.Text = trkPreset.Value.ToString

    End Sub

#End Region

End Class
