' Draws the gain and phase traces of a Bode plot, loads a fixed table of switching-device
' parameters, keeps the high-side and low-side device pickers consistent, and paints the Zout
' plot. DrawPhaseGainCurve reads the bodeGain and bodePhase arrays, places their first 270 samples
' on three logarithmic decades sized to picBodePlot, and strokes both traces onto the Graphics it
' is given. InitializeMosfet fills hsMosfet, lsMosfet, cboHsMosfet and cboLsMosfet in lockstep, so
' a combo index is also the array index of that part's data, and it appends each power-stage part
' number to powIRstages. The two SelectionChangeCommitted handlers rely on that shared index and
' use mosfetCount as the boundary between discrete parts and power stages, so InitializeMosfet
' must run before a user can pick from either box.
Partial Public Class AcadiaR1PIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Every position is computed from picBodePlot's Height and Width, not from gBode, so the
    ''' caller must pass a Graphics whose surface matches picBodePlot's size or the traces land at
    ''' the wrong scale. bodeGain and bodePhase must each hold at least 270 values, because the
    ''' loops read indices 0 to 269.
    ''' </summary>
    Sub DrawPhaseGainCurve(ByVal gBode As Graphics)

        '-----------------------------------------------
        '           DRAW PHASE AND GAIN CURVE FOR ZOUT
        '-----------------------------------------------
        '---------------------------------   
        'Define drawing area margins
        '---------------------------------
        Const LEFT_MARGIN As Single = 35.0
        Const RIGHT_MARGIN As Single = 40.0
        ' The plot box is the picture box minus these four margins, and a trace point is kept only
        ' when it lies strictly between the top margin and the picture height minus the bottom
        ' margin.
        Const TOP_MARGIN As Single = 20.0
        Const BOTTOM_MARGIN As Single = 35.0

        '-------------------------------
        'DEfine phasePlotBox dimension
        '-------------------------------
        Dim plotHeight As Single = _
        picBodePlot.Height - (TOP_MARGIN + BOTTOM_MARGIN)
        ' Example: a 375 by 255 picture box gives plotWidth 375 - 75 = 300 and plotHeight 255 - 55
        ' = 200, and the examples below use these numbers.
        Dim plotWidth As Single = _
        picBodePlot.Width - (LEFT_MARGIN + RIGHT_MARGIN)

        Dim stepWidth As Single = plotWidth / 270.0

        ' plotVert maps a sample index to its x pixel. It has 271 slots, but the decade loop fills
        ' indices 0 through 269 and the drawing loops read no further than 269.
        Dim plotVert() As Integer
        ReDim plotVert(0 To 270)
        Dim iPoint As Integer 'contains vertical position
        '-----------------------------------------------
        ' STOKE FREQUENCIES ON PHASE AND GAIN PLOT
        '----------------------------------------------
        Dim vertStep As Single = plotWidth / 3.0
        Dim iVert As Integer
        Dim xi As Integer
        Dim j As Integer

        'Stoke frequencies vertical position in pixels
        j = 0
        ' Each pass fills one decade with 90 points: the decade start, then 89 logarithmically
        ' spaced points. Three passes fill 270 entries, and the decades sit side by side, each
        ' vertStep pixels wide.
        For iVert = 0 To 2
            xi = LEFT_MARGIN + Math.Round(vertStep * iVert)
            plotVert(j) = xi 'vert pixel 
            j += 1
            For k As Integer = 1 To 89
                ' Within a decade the offset is log10(1 + k/10) of the decade width. With vertStep
                ' 100, k = 10 lands 30 pixels in (log10 2 ≈ 0.301), and k = 89 gives 99.56, which
                ' rounds to 100, the same pixel as the next decade's start. k stops at 89 because
                ' k = 90 would give log10 10 = 1, and that point is written as the next pass's
                ' first entry.
                plotVert(j) = xi + Math.Round(Math.Log10(1 + (k / 10)) * vertStep)
                j += 1
            Next
        Next

        ' The gain scale spans 100 units over the plot height, with 50 at the top edge and -50 at
        ' the bottom edge.
        Dim vertUnitSize As Single = (plotHeight / 100)
        Dim pltPhaseVert As Single = plotVert(0)
        Dim nxtPlTvert As Single = plotVert(1)

        Dim plotPhaseHoriz As Single
        Dim nxtPlotPhaseHoriz As Single
        Dim plotGainHoriz As Single
        Dim nxtPlotGainHoriz As Single
        ' A value of 50 maps to the top margin and -50 maps to the top margin plus plotHeight.
        ' With plotHeight 200, the unit size is 2, so a gain of 0 gives (50 - 0) * 2 + 20 = 120,
        ' the vertical middle of the box.
        plotGainHoriz = ((50 - bodeGain(0)) * vertUnitSize) + TOP_MARGIN
        nxtPlotGainHoriz = ((50 - bodeGain(1)) * vertUnitSize) + TOP_MARGIN

        '-----------------------------------------------
        ''''''''''''''''''''''''''''''''''''''''''''''''
        '           STOKE MAGNITUDE CURVE
        ''''''''''''''''''''''''''''''''''''''''''''''''
        '-----------------------------------------------
        Dim gainPath As New Drawing2D.GraphicsPath

        'Draw the gain gTrace  
        If plotGainHoriz > TOP_MARGIN And nxtPlotGainHoriz > TOP_MARGIN _
        And plotGainHoriz < (picBodePlot.Height - BOTTOM_MARGIN) _
        And nxtPlotGainHoriz < (picBodePlot.Height - BOTTOM_MARGIN) Then
            ' A segment is added only when both of its ends are strictly inside the box, so a
            ' value at or beyond ±50 drops the segments that touch that sample instead of drawing
            ' over the margins.
            gainPath.AddLine(pltPhaseVert, plotGainHoriz, _
            nxtPlTvert, nxtPlotGainHoriz)
        End If

        ' The segment from sample 0 to 1 was handled above. This loop adds segments j to j + 1 for
        ' j from 1 to 268, so the last segment ends at sample 269 and 269 segments cover samples 0
        ' to 269.
        For j = 1 To 268
            pltPhaseVert = plotVert(j)
            nxtPlTvert = plotVert(j + 1)
            ' The end of the previous segment becomes the start of this one, so each sample's y is
            ' computed only once.
            plotGainHoriz = nxtPlotGainHoriz
            nxtPlotGainHoriz = ((50 - bodeGain(j + 1)) * vertUnitSize) + TOP_MARGIN

            If plotGainHoriz > TOP_MARGIN And nxtPlotGainHoriz > TOP_MARGIN _
            And plotGainHoriz < (picBodePlot.Height - BOTTOM_MARGIN) _
            And nxtPlotGainHoriz < (picBodePlot.Height - BOTTOM_MARGIN) Then
                gainPath.AddLine(pltPhaseVert, plotGainHoriz, _
                nxtPlTvert, nxtPlotGainHoriz)
            End If

        Next
        ' The gain trace uses a 2-pixel solid green pen. The pen and path are disposed right after
        ' drawing because they hold GDI+ resources and are rebuilt on each call.
        Dim gainTrace As New Pen(Color.Green, 2)
        gBode.DrawPath(gainTrace, gainPath)
        gainTrace.Dispose()
        gainPath.Dispose()

        '-----------------------------------------------
        ''''''''''''''''''''''''''''''''''''''''''''''''
        '           STOKE PHASE CURVE
        ''''''''''''''''''''''''''''''''''''''''''''''''
        '-----------------------------------------------
        vertUnitSize = (plotHeight / 360)
        pltPhaseVert = plotVert(0)
        nxtPlTvert = plotVert(1)
        ' Phase uses 360 units over the same height, so 180 maps to the top edge, 0 to the middle
        ' and -180 to the bottom. With plotHeight 200, a phase of -90 gives (180 + 90) * 200/360 +
        ' 20 = 170.
        plotPhaseHoriz = ((180 - bodePhase(0)) * vertUnitSize) + TOP_MARGIN
        nxtPlotPhaseHoriz = ((180 - bodePhase(1)) * vertUnitSize) + TOP_MARGIN

        Dim phasePath As New Drawing2D.GraphicsPath

        'DRAW FIRST LINE
        If plotPhaseHoriz > TOP_MARGIN And nxtPlotPhaseHoriz > TOP_MARGIN _
        And plotPhaseHoriz < (picBodePlot.Height - BOTTOM_MARGIN) _
        And nxtPlotPhaseHoriz < (picBodePlot.Height - BOTTOM_MARGIN) Then
            ' This is the same strictly-inside test used for the gain trace, so phase values at or
            ' beyond ±180 are left out.
            phasePath.AddLine(pltPhaseVert, plotPhaseHoriz, _
            nxtPlTvert, nxtPlotPhaseHoriz)
        End If

        ' This is the same walk as the gain loop: each segment's end carries over as the next
        ' start, and the walk ends at sample 269.
        For j = 1 To 268
            pltPhaseVert = plotVert(j)
            nxtPlTvert = plotVert(j + 1)
            plotPhaseHoriz = nxtPlotPhaseHoriz
            nxtPlotPhaseHoriz = ((180 - bodePhase(j + 1)) * vertUnitSize) + TOP_MARGIN
            If plotPhaseHoriz > TOP_MARGIN And nxtPlotPhaseHoriz > TOP_MARGIN _
            And plotPhaseHoriz < (picBodePlot.Height - BOTTOM_MARGIN) _
            And nxtPlotPhaseHoriz < (picBodePlot.Height - BOTTOM_MARGIN) Then
                phasePath.AddLine(pltPhaseVert, plotPhaseHoriz, _
                nxtPlTvert, nxtPlotPhaseHoriz)
            End If
        Next

        ' GDI+ scales DashPattern lengths by the pen width, so {6, 2} with a 2-pixel pen gives
        ' 12-pixel dashes and 4-pixel gaps. This sets the phase trace apart from the solid gain
        ' trace.
        Dim dashVals As Single() = New Single() {6, 2}
        Dim phoseTrace As New Pen(Color.Magenta, 2)
        phoseTrace.DashStyle = Drawing2D.DashStyle.Custom
        phoseTrace.DashPattern = dashVals
        gBode.DrawPath(phoseTrace, phasePath)
        phoseTrace.Dispose()
        phasePath.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the part table and returns the number of entries loaded, which is one past the last
    ''' index used. Both boxes are cleared first, so a repeated call does not duplicate combo items.
    ''' hsMosfet and lsMosfet are written by index and never grown, so each must already hold at
    ''' least as many elements as are loaded here, currently 20.
    ''' </summary>
    Private Function InitializeMosfet() As Integer
        cboHsMosfet.Items.Clear()
        cboLsMosfet.Items.Clear()
        Dim i As Integer = 0
        ' Each combo item is added just before the array entry at the same index, which keeps the
        ' item index equal to the array index. Inserting or removing an entry must change both
        ' combo boxes and both arrays together.
        cboHsMosfet.Items.Add("IRF6810_25V")
        ' PartNo is stored without the suffix shown in the combo text, so combo text and PartNo
        ' are different strings.
        hsMosfet(i).PartNo = "IRF6810"
        hsMosfet(i).Rds = 5.6
        hsMosfet(i).Rds10v = 4.0
        hsMosfet(i).Rg = 0.4
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 2.4
        hsMosfet(i).Ciss = 1038
        hsMosfet(i).Coss = 325
        hsMosfet(i).Qgs = 2.58
        hsMosfet(i).Qg = 7.4
        hsMosfet(i).Qrr = 12
        '
        cboLsMosfet.Items.Add("IRF6810_25V")
        lsMosfet(i).PartNo = "IRF6810"
        lsMosfet(i).Rds = 5.6
        lsMosfet(i).Rds10v = 4.0
        lsMosfet(i).Rg = 0.4
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 2.4
        lsMosfet(i).Ciss = 1038
        lsMosfet(i).Coss = 325
        lsMosfet(i).Qgs = 2.58
        lsMosfet(i).Qg = 7.4
        lsMosfet(i).Qrr = 12

        ' i moves to the next shared index. Entries 0 to 6 are discrete parts, and their high-side
        ' and low-side values are identical.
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
        '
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
        hsMosfet(i).Vsp = 3.0
        hsMosfet(i).Ciss = 4960
        hsMosfet(i).Coss = 1065
        hsMosfet(i).Qgs = 13.6
        hsMosfet(i).Qg = 30
        hsMosfet(i).Qrr = 47
        '
        cboLsMosfet.Items.Add("IRFH8311_30V")
        lsMosfet(i).PartNo = "IRFH8311"
        lsMosfet(i).Rds = 3.2
        lsMosfet(i).Rds10v = 2.1
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.8
        lsMosfet(i).Vsp = 3.0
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
        '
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
        hsMosfet(i).Vsp = 3.0
        hsMosfet(i).Ciss = 3180
        hsMosfet(i).Coss = 700
        hsMosfet(i).Qgs = 8.1
        hsMosfet(i).Qg = 19
        hsMosfet(i).Qrr = 35
        '
        cboLsMosfet.Items.Add("IRFH8318_30V")
        lsMosfet(i).PartNo = "IRFH8318"
        lsMosfet(i).Rds = 4.6
        lsMosfet(i).Rds10v = 3.1
        lsMosfet(i).Rg = 1.7
        lsMosfet(i).Vth = 1.8
        lsMosfet(i).Vsp = 3.0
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
        '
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
        '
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

        '********************************************
        '
        '           POWERSTAGE SECTION
        '
        '*********************************************

        i += 1
        ' From index 7 onward, each entry is a power stage with different high-side and low-side
        ' values. After both sides are filled, the high-side PartNo is appended to powIRstages, so
        ' powIRstages lists these parts in table order.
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
        '
        cboLsMosfet.Items.Add("IR3548")
        lsMosfet(i).PartNo = "IR3548"
        lsMosfet(i).Rds = 1.72
        lsMosfet(i).Rds10v = 1.41
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3120
        lsMosfet(i).Coss = 970
        lsMosfet(i).Qgs = 7.0
        lsMosfet(i).Qg = 22
        lsMosfet(i).Qrr = 46
        '-------------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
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
        '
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
        '---------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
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
        hsMosfet(i).Qrr = 10.0
        '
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
        lsMosfet(i).Qrr = 36.0
        '---------     
        powIRstages.Add(hsMosfet(i).PartNo)
        '
        i += 1
        cboHsMosfet.Items.Add("IR3553_40A")
        hsMosfet(i).PartNo = "IR3553"
        hsMosfet(i).Rds = 7.33
        hsMosfet(i).Rds10v = 7.0
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 633
        hsMosfet(i).Coss = 185
        hsMosfet(i).Qgs = 4.3
        hsMosfet(i).Qg = 4.3
        hsMosfet(i).Qrr = 5.6
        '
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
        '----------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
        i += 1
        cboHsMosfet.Items.Add("IR3555_60A")
        ' From here on, some PartNo values keep the combo text's suffix, such as "IR3555_60A",
        ' while earlier stages such as "IR3550" drop it. Code that matches on PartNo must use
        ' these exact strings.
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
        '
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
        '---------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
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
        '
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
        '---------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
        i += 1
        cboHsMosfet.Items.Add("IR3556_60A")
        hsMosfet(i).PartNo = "IR3556_60A"
        hsMosfet(i).Rds = 3.6
        hsMosfet(i).Rds10v = 3.0
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1375
        hsMosfet(i).Coss = 392
        hsMosfet(i).Qgs = 3.9
        hsMosfet(i).Qg = 11
        hsMosfet(i).Qrr = 6.5
        '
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
        '---------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
        i += 1
        cboHsMosfet.Items.Add("IR3557_60A")
        hsMosfet(i).PartNo = "IR3557_60A"
        hsMosfet(i).Rds = 3.6
        hsMosfet(i).Rds10v = 3.0
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1375
        hsMosfet(i).Coss = 392
        hsMosfet(i).Qgs = 3.9
        hsMosfet(i).Qg = 11
        hsMosfet(i).Qrr = 6.5
        '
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
        '---------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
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
        '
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
        '---------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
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
        '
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
        '----------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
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
        '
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
        '----------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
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
        '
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
        '---------
        powIRstages.Add(hsMosfet(i).PartNo)
        '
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
        '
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
        '---------
        powIRstages.Add(hsMosfet(i).PartNo)

        ' With 7 discrete parts at indices 0 to 6 and 13 power stages at indices 7 to 19, i ends
        ' at 19 and the function returns 20.
        Return i + 1
    End Function

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user selection. Setting the other box's
    ''' SelectedIndex in code therefore does not call the other handler back, and the two handlers
    ''' cannot trigger each other in a loop.
    ''' </summary>
    Private Sub cboHsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHsMosfet.SelectionChangeCommitted
        ' Indices below mosfetCount are treated as discrete parts and the rest as power stages.
        ' This matches the table only if mosfetCount equals the number of discrete entries, which
        ' is 7 with the current table.
        If cboHsMosfet.SelectedIndex < mosfetCount Then
            lblHsMosfet.Text = "HS MOSFET"
            ' If the low side is still on a power stage, it is moved to the same discrete part as
            ' the high side so both sides are discrete. A low side that is already discrete is
            ' left as the user chose.
            If cboLsMosfet.SelectedIndex >= mosfetCount Then
                cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
                lblLsMosfet.Text = "LS MOSFET"
            End If
        Else
            ' A power stage holds both its high-side and low-side data at one index, so both boxes
            ' are forced to that index. For example, picking "IR3550_60A" at index 8 also selects
            ' index 8 on the low side, and both labels then read "PowIRstage".
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the high-side handler with the two boxes' roles swapped, so the same pairing rules
    ''' hold whichever box the user changes.
    ''' </summary>
    Private Sub cboLsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLsMosfet.SelectionChangeCommitted
        If cboLsMosfet.SelectedIndex < mosfetCount Then
            lblLsMosfet.Text = "LS MOSFET"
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
    ''' The three helpers draw onto the same Graphics in turn, so later drawings paint over earlier
    ''' ones, and changing the call order changes what ends up on top.
    ''' </summary>
    Private Sub picZoutPlot_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picZoutPlot.Paint
        MyBase.OnPaint(e)
        ' Anti-aliasing is set on this paint's Graphics before any drawing, so it applies to all
        ' three helpers.
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        DrawZoutGridLines(e.Graphics)
        DrawZoutPhaseGainCurve(e.Graphics)
        DrawZoutLCCurve(e.Graphics)
    End Sub

End Class
