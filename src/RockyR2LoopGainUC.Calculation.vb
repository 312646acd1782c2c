Imports System.Numerics
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class RockyR2LoopGainUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' One page of the loop gain tool for switcher loopIndex (0 to 3 = A to D, registers L0 to L3).
    ''' </summary>
    Public Sub New(ByVal loopIndex As Integer)
        InitializeComponent()
        ' The stored loop index selects this page's L0 to L3 registers in RefreshData and its loop
        ' settings in RestoreSettings.
        Me.loopIndex = loopIndex
        ' The kp and ki tables differ only in shift. The same code gives a ki 2^12 times smaller
        ' than its kp.
        kpDictionary = BuildGainTable(-9)
        kidictionary = BuildGainTable(-21)
        For Each nud As NumericUpDown In {nudUserKp, nudUserKi, nudRecKp, nudRecKi}
            ' A limit of 63 keeps every user and recommended code inside the 64-entry gain tables,
            ' which CalculateValuesNoLoad indexes directly with these values.
            nud.Maximum = 63
        Next
    End Sub

    ''' <summary>
    ''' The gain of each 6-bit code, Value = (4 + code[1:0]) * 2^(code[5:2] + shift), shift -9 for
    ''' kp and -21 for ki (register description).
    ''' </summary>
    Friend Shared Function BuildGainTable(ByVal shift As Integer) As Single()
        Dim table(63) As Single
        For code As Integer = 0 To 63
            ' Code 45 (binary 101101) has code And 3 = 1 and code >> 2 = 11, giving 5 * 2^(11 - 9)
            ' = 20 for kp. The table rises strictly: 4, 5, 6 and 7 times 2^e, then 8 times 2^e at
            ' the next exponent. Kp runs from 0.0078125 at code 0 to 448 at code 63.
            table(code) = CSng((4 + (code And 3)) * 2 ^ ((code >> 2) + shift))
        Next
        Return table
    End Function

    ''' <summary>
    ''' The code of table whose gain is nearest (in dB) to gain.
    ''' </summary>
    Friend Shared Function NearestCode(ByVal table() As Single, ByVal gain As Double) As Integer
        Dim best As Integer = 0
        For code As Integer = 1 To table.Length - 1
            ' Comparing absolute log ratios finds the code nearest in dB, and gain must be
            ' positive. For gain 18, code 44 (16) scores 0.118 and code 45 (20) scores 0.105, so
            ' 45 wins. Ties keep the lower code, and gains beyond the table end up at code 0 or
            ' 63.
            If Math.Abs(Math.Log(table(code) / gain)) < Math.Abs(Math.Log(table(best) / gain)) Then best = code
        Next
        Return best
    End Function

    ''' <summary>
    ''' Loop gain at no load of a buck switcher with a digital PI controller: plant
    ''' Vin (1 + sC·ESR) / (1 + sC(ESR + DCR) + s²LC), feedback scale, PI kp + ki·fsw/s and a delay
    ''' of 1.5 switching periods. Fills freq (Hz, log sweep from 1 kHz to fsw/2), magnitude (dB) and
    ''' phase (deg, unwrapped); returns the highest crossover frequency (Hz, 0 if none) and its phase
    ''' margin.
    ''' </summary>
    Friend Shared Function LoopGain(ByVal vin As Double, ByVal scale As Double, ByVal L As Double, ByVal C As Double, ByVal esr As Double, ByVal dcr As Double,
                                    ByVal fsw As Double, ByVal kp As Double, ByVal ki As Double,
                                    ByVal freq() As Integer, ByVal magDB() As Single, ByVal phaseDeg() As Single, ByRef phaseMargin As Single) As Single
        ' The sweep divides by n, so the arrays need at least two points. All three output arrays
        ' must be as long as freq.
        Dim n As Integer = freq.Length - 1
        Dim crossover As Single = 0
        phaseMargin = 0
        For i As Integer = 0 To n
            ' The frequency is 1000 * (fsw/2000)^(i/n). Point 0 is 1 kHz and point n is fsw/2.
            ' With fsw = 500 kHz and n = 450, each step multiplies f by 250^(1/450).
            Dim f As Double = 1000 * (fsw / 2 / 1000) ^ (i / n)
            Dim s As New Complex(0, 2 * Math.PI * f)
            Dim plant As Complex = vin * (1 + s * C * esr) / (1 + s * C * (esr + dcr) + s * s * L * C)
            ' Ki is scaled by fsw, so the register value acts as a gain per switching period.
            Dim pi As Complex = kp + ki * fsw / s
            ' The delay term has magnitude 1 and only adds phase of -540 * f / fsw degrees, which
            ' is -270 at fsw/2.
            Dim t As Complex = scale * plant * pi * Complex.Exp(-s * 1.5 / fsw)
            freq(i) = CInt(f)
            magDB(i) = CSng(20 * Math.Log10(t.Magnitude))
            ' Complex.Phase lies in (-π, π]. The loop below unwraps it so that each point stays
            ' within 180 degrees of the one before.
            phaseDeg(i) = CSng(t.Phase * 180 / Math.PI)
            If i > 0 Then
                While phaseDeg(i) - phaseDeg(i - 1) > 180 : phaseDeg(i) -= 360 : End While
                While phaseDeg(i) - phaseDeg(i - 1) < -180 : phaseDeg(i) += 360 : End While
            End If
            ' A crossing is a step from at least 0 dB to below 0 dB. Each later crossing
            ' overwrites the earlier one, so the last one is kept. The margin uses the phase at
            ' the first point below 0 dB, without interpolation.
            If i > 0 AndAlso magDB(i - 1) >= 0 AndAlso magDB(i) < 0 Then
                crossover = CSng(f)
                phaseMargin = 180 + phaseDeg(i)
            End If
        Next
        ' If the gain never falls through 0 dB, both the crossover and phaseMargin stay 0.
        Return crossover
    End Function

    ''' <summary>
    ''' Recommended kp/ki codes: gain 1 at the crossover frequency fc, the PI zero a decade below it.
    ''' </summary>
    Friend Shared Sub RecommendedPI(ByVal vin As Double, ByVal scale As Double, ByVal L As Double, ByVal C As Double, ByVal esr As Double, ByVal dcr As Double,
                                    ByVal fsw As Double, ByVal fc As Double, ByVal kpTable() As Single, ByVal kiTable() As Single, ByRef kpCode As Integer, ByRef kiCode As Integer)
        Dim s As New Complex(0, 2 * Math.PI * fc)
        Dim plant As Complex = vin * (1 + s * C * esr) / (1 + s * C * (esr + dcr) + s * s * L * C)
        ' Kp makes the loop gain 1 at fc from the plant magnitude alone. The ki term and the delay
        ' are ignored here.
        Dim kp As Double = 1 / (scale * plant.Magnitude)
        kpCode = NearestCode(kpTable, kp)
        ' Ki is derived from the rounded kp, placing the PI zero kp = ki * fsw / ω at fc/10. With
        ' kp = 0.5 (code 24), fc = 50 kHz and fsw = 500 kHz, ki = 0.5 * 2π * 5000 / 500000 ≈
        ' 0.0314. The nearest ki code is then 56 (0.03125).
        kiCode = NearestCode(kiTable, kpTable(kpCode) * 2 * Math.PI * fc / 10 / fsw)
    End Sub

    ''' <summary>
    ''' Output capacitance (F) and its ESR (Ω) of the three capacitor banks in parallel.
    ''' </summary>
    Private Sub OutputCapacitor(ByRef C As Double, ByRef esr As Double)
        ' Capacitance is entered in µF and ESR in mΩ. Each bank's ESR is divided by its quantity,
        ' and the banks combine as parallel conductances.
        Dim caps() As Double = {nudCout1.Value, nudCout2.Value, nudCout3.Value}
        Dim esrs() As Double = {nudESR1.Value, nudESR2.Value, nudESR3.Value}
        Dim quantities() As Double = {nudType1Quantity.Value, nudType2Quantity.Value, nudType3Quantity.Value}
        Dim conductance As Double = 0
        C = 0
        For i As Integer = 0 To 2
            ' A bank with zero capacitance or zero quantity is left out entirely.
            If caps(i) * quantities(i) > 0 Then
                C += caps(i) * quantities(i) * 0.000001
                ' ESR is floored at 0.001 mΩ so the division cannot be by zero. For example, 4
                ' parts of 22 µF at 5 mΩ plus 1 part of 100 µF at 2 mΩ give 188 µF with 800 + 500
                ' S, which is about 0.769 mΩ.
                conductance += quantities(i) / (Math.Max(esrs(i), 0.001) * 0.001)
            End If
        Next
        ' With no banks counted, both C and esr are 0, and CalculateValuesNoLoad stops on C <= 0.
        esr = If(conductance > 0, 1 / conductance, 0)
    End Sub

    ''' <summary>
    ''' Fills the page from the loop's stored settings and the image's registers.
    ''' </summary>
    Public Sub RestoreSettings()
        Dim loopSettings As DeviceClass.LoopClass = Device(SelectedDeviceIndex).LoopNumber(loopIndex)
        SetValue(nudCout1, loopSettings.nudBank1Cap) : SetValue(nudType1Quantity, loopSettings.nudBank1Quantity)
        SetValue(nudESL1, loopSettings.nudBank1ESL) : SetValue(nudESR1, loopSettings.nudBank1ESR)
        SetValue(nudCout2, loopSettings.nudBank2Cap) : SetValue(nudType2Quantity, loopSettings.nudBank2Quantity)
        SetValue(nudESL2, loopSettings.nudBank2ESL) : SetValue(nudESR2, loopSettings.nudBank2ESR)
        SetValue(nudCout3, loopSettings.nudBank3Cap) : SetValue(nudType3Quantity, loopSettings.nudBank3Quantity)
        SetValue(nudESL3, loopSettings.nudBank3ESL) : SetValue(nudESR3, loopSettings.nudBank3ESR)
        SetValue(nudVin, loopSettings.nudVin) : SetValue(nudIout, loopSettings.nudIout)
        SetValue(nudLMB1, loopSettings.nudLMB1) : SetValue(nudRMB1, loopSettings.nudRMB1)
        SetValue(nudLMB2, loopSettings.nudLMB2) : SetValue(nudRMB2, loopSettings.nudRMB2)
        SetValue(nudDCR, loopSettings.nudDCR) : SetValue(nudInductor, loopSettings.nudInductor)
        SetValue(nudCapacitor, loopSettings.nudCapacitor) : SetValue(nudTolerance, loopSettings.nudTolerance)
        SetValue(nudVinRipplePP, loopSettings.nudVinRipplePP) : SetValue(nudVoutRipplePPRate, loopSettings.nudVoutRipplePPRate)
        SetValue(nudMaxVoutTranUnderOvershootRate, loopSettings.nudMaxVoutTranUnderOvershootRate)
        SetValue(nudInductorRippleCurrentPercent, loopSettings.nudInductorRippleCurrentPercent)
        SetValue(nudSaturationCurrent, loopSettings.nudSaturationCurrent) : SetValue(nudInductanceAtLSAT, loopSettings.nudInductanceAtLSAT)
        SetValue(nudILoadStepAmp, loopSettings.nudILoadStepAmp) : SetValue(nudCrossoverFreq, loopSettings.nudCrossoverFreq)
        chkUseRecommendedValues.Checked = loopSettings.chkUseRecommendedValues
        ' Register values are read before formLoaded becomes true, so the guard in
        ' CalculateValuesNoLoad blocks recomputation from change handlers during the first fill.
        ' The explicit call below then computes once with everything in place.
        RefreshData()
        formLoaded = True
        CalculateValuesNoLoad()
    End Sub

    ''' <summary>
    ''' Reads Vout, fsw, the Vout scale and the user kp/ki of the loop from the image.
    ''' </summary>
    Public Sub RefreshData()
        Dim registers As RockyR2RegisterList.RockyR2RegisterClass = RockyR2RegisterList.RockyR2
        Dim voutMode() As stRegisterList = {registers.L0_CMD_VOUT_MODE, registers.L1_CMD_VOUT_MODE, registers.L2_CMD_VOUT_MODE, registers.L3_CMD_VOUT_MODE}
        Dim voutCommand() As stRegisterList = {registers.L0_CMD_VOUT_COMMAND, registers.L1_CMD_VOUT_COMMAND, registers.L2_CMD_VOUT_COMMAND, registers.L3_CMD_VOUT_COMMAND}
        Dim frequency() As stRegisterList = {registers.L0_CMD_FREQUENCY_SWITCH, registers.L1_CMD_FREQUENCY_SWITCH, registers.L2_CMD_FREQUENCY_SWITCH, registers.L3_CMD_FREQUENCY_SWITCH}
        Dim scaleLoop() As stRegisterList = {registers.L0_CMD_VOUT_SCALE_LOOP, registers.L1_CMD_VOUT_SCALE_LOOP, registers.L2_CMD_VOUT_SCALE_LOOP, registers.L3_CMD_VOUT_SCALE_LOOP}
        Dim kp() As stRegisterList = {registers.L0_KP, registers.L1_KP, registers.L2_KP, registers.L3_KP}
        Dim ki() As stRegisterList = {registers.L0_KI, registers.L1_KI, registers.L2_KI, registers.L3_KI}

        ' Vout is VOUT_COMMAND times 2^exponent, with the exponent taken from a 5-bit form of
        ' VOUT_MODE. A command of 2048 with exponent -11 gives 1.0 V.
        Dim exponent As Integer = Bin2Int(Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, voutMode(loopIndex)), 5), True)
        SetValue(nudVout, CSng(GetWordRegisterValue(SelectedDeviceIndex, voutCommand(loopIndex)) * 2 ^ exponent))
        Dim fswWord As Integer = GetWordRegisterValue(SelectedDeviceIndex, frequency(loopIndex))
        ' Words of 2048 and above lose that offset and are doubled, so 2298 becomes 500. Smaller
        ' words are used as they are. The value is in kHz, since CalculateValuesNoLoad multiplies
        ' it by 1000.
        SetValue(nudFsw, If(fswWord >= 2048, (fswWord - 2048) * 2, fswWord))
        ' The low 11 bits are scaled by 0.125. Only exactly 0.5 selects item 0, and any other
        ' value selects item 1.
        Dim scale As Single = CSng((GetWordRegisterValue(SelectedDeviceIndex, scaleLoop(loopIndex)) And &H7FF) * 0.125)
        cboVoutScaleFactor.SelectedIndex = If(scale = 0.5, 0, 1)
        ' The kp and ki field values are used directly as the gain-table codes.
        SetValue(nudUserKp, GetWordRegisterValue(SelectedDeviceIndex, kp(loopIndex)))
        SetValue(nudUserKi, GetWordRegisterValue(SelectedDeviceIndex, ki(loopIndex)))
    End Sub

    ''' <summary>
    ''' Recomputes the design values, the recommended PI codes and the Bode plot at no load.
    ''' </summary>
    Public Sub CalculateValuesNoLoad()
        If Not formLoaded Then Exit Sub
        ' The frequency input is in kHz and becomes Hz here. The inductor below goes from µH to H
        ' and DCR from mΩ to Ω.
        vin = nudVin.Value : vout = nudVout.Value : iout = nudIout.Value : fsw = nudFsw.Value * 1000
        voutScaleFactor = CSng(cboVoutScaleFactor.SelectedItem)
        inductor = nudInductor.Value * 0.000001F
        dcr = nudDCR.Value * 0.001F
        ' These guards stop the division by fsw and the plant model from running on zero or
        ' negative inputs.
        If vin <= 0 Or fsw <= 0 Or inductor <= 0 Then Exit Sub
        Dim rippleCurrent As Double = iout * nudInductorRippleCurrentPercent.Value / 100
        If rippleCurrent > 0 And vin > vout Then
            ' L = (Vin - Vout) * Vout / (Vin * fsw * ΔI), expressed in µH. For 12 V in, 1 V out,
            ' 500 kHz and 30 % of 10 A, this gives 0.611 µH. Otherwise the text box keeps its
            ' previous value.
            recommendedInductor = CSng((vin - vout) * vout / vin / (fsw * rippleCurrent) * 1000000.0)
            txtRecommendedInductor.Text = recommendedInductor.ToString("0.00")
        End If
        voutRipplePP = vout * nudVoutRipplePPRate.Value / 100 * 1000
        txtVoutRipplePP.Text = voutRipplePP.ToString("0.0")
        maxVoutTranUnderOverShoot = vout * nudMaxVoutTranUnderOvershootRate.Value / 100 * 1000
        txtMaxVoutTranUnderOvershoot.Text = maxVoutTranUnderOverShoot.ToString("0.0")
        vref = vout * voutScaleFactor
        txtVref.Text = vref.ToString("0.000")

        Dim C As Double, esr As Double
        OutputCapacitor(C, esr)
        ' Without output capacitance nothing further is computed, and the chart keeps its last
        ' plot.
        If C <= 0 Then Exit Sub
        Dim kpCode, kiCode As Integer
        RecommendedPI(vin, voutScaleFactor, inductor, C, esr, dcr, fsw, nudCrossoverFreq.Value * 1000, kpDictionary, kidictionary, kpCode, kiCode)
        SetValue(nudRecKp, kpCode) : SetValue(nudRecKi, kiCode)
        lblRecKpRegValueDB.Text = (20 * Math.Log10(kpDictionary(kpCode))).ToString("0.0") & " dB"
        lblRecKiRegValueDB.Text = (20 * Math.Log10(kidictionary(kiCode))).ToString("0.0") & " dB"
        lblUserKpRegValueDB.Text = (20 * Math.Log10(kpDictionary(CInt(nudUserKp.Value)))).ToString("0.0") & " dB"
        lblUserKiRegValueDB.Text = (20 * Math.Log10(kidictionary(CInt(nudUserKi.Value)))).ToString("0.0") & " dB"

        ' The 451 points must match the 0 to 450 plot loop below. ReDim gives the shared fields
        ' fresh arrays on each run.
        ReDim sweepFreq(450), loopMagDB(450), PhaseDeg(450)
        bandwidthRec = LoopGain(vin, voutScaleFactor, inductor, C, esr, dcr, fsw, kpDictionary(kpCode), kidictionary(kiCode), sweepFreq, loopMagDB, PhaseDeg, phaseMarginRec)
        txtRecBW.Text = (bandwidthRec / 1000).ToString("0.0")
        txtRecPhaseMargin.Text = phaseMarginRec.ToString("0.0")
        Dim userMag(450), userPhase(450) As Single
        ' The user sweep rewrites sweepFreq with the same frequencies but writes its curve into
        ' separate local arrays.
        bandwidthUser = LoopGain(vin, voutScaleFactor, inductor, C, esr, dcr, fsw, kpDictionary(CInt(nudUserKp.Value)), kidictionary(CInt(nudUserKi.Value)), sweepFreq, userMag, userPhase, phaseMarginUser)
        txtUserBW.Text = (bandwidthUser / 1000).ToString("0.0")
        txtUserPhaseMargin.Text = phaseMarginUser.ToString("0.0")
        If chkUseRecommendedValues.Checked = False Then
            ' These assignments replace the array references, so the shared fields hold the user
            ' curve rather than the recommended one.
            loopMagDB = userMag
            PhaseDeg = userPhase
        End If

        chrtAtNoLoad.Series(0).Points.Clear()
        chrtAtNoLoad.Series(1).Points.Clear()
        chrtAtNoLoad.Series(0).Name = "Gain (dB)"
        chrtAtNoLoad.Series(1).Name = "Phase (deg)"
        For i As Integer = 0 To 450
            chrtAtNoLoad.Series(0).Points.AddXY(sweepFreq(i), loopMagDB(i))
            chrtAtNoLoad.Series(1).Points.AddXY(sweepFreq(i), PhaseDeg(i))
        Next
    End Sub

    Private Sub Inputs_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles nudVin.ValueChanged, nudVout.ValueChanged, nudIout.ValueChanged, nudFsw.ValueChanged,
        nudInductor.ValueChanged, nudDCR.ValueChanged, nudInductorRippleCurrentPercent.ValueChanged, nudVoutRipplePPRate.ValueChanged, nudMaxVoutTranUnderOvershootRate.ValueChanged,
        nudCout1.ValueChanged, nudESR1.ValueChanged, nudType1Quantity.ValueChanged, nudCout2.ValueChanged, nudESR2.ValueChanged, nudType2Quantity.ValueChanged,
        nudCout3.ValueChanged, nudESR3.ValueChanged, nudType3Quantity.ValueChanged, nudCrossoverFreq.ValueChanged, nudUserKp.ValueChanged, nudUserKi.ValueChanged,
        cboVoutScaleFactor.SelectedIndexChanged, chkUseRecommendedValues.CheckedChanged
        ' Every listed input triggers a full recompute, and the formLoaded guard turns these calls
        ' into no-ops while the page is first loading.
        CalculateValuesNoLoad()
    End Sub

End Class
