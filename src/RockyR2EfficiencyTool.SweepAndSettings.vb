' Models the losses, efficiency and junction temperature of four switching sections and one linear
' section over a sweep of load currents, charts the results, and moves the form's settings to and
' from a per-device store and its registers. The sweep handler reads per-section inputs through
' lists of controls that the Load handler fills in section order. Each enabled switcher runs
' through three passes, in which a cubic fit of the previous pass's IC loss against current sets
' the junction temperature used by the temperature-dependent losses. Per-section loss and
' efficiency arrays are then turned into output and input power, combined with the linear section
' and a bias term, and handed to chartForm. The enable check boxes keep the shared sectionDisabled
' flags in step with their groups, and RestoreSettings and the save handler use the same bit and
' frequency layouts for the registers.
Partial Public Class RockyR2EfficiencyTool
    Inherits Form

    Private Sub btnEfficiencySweep_Click(sender As Object, e As EventArgs) Handles btnEfficiencySweep.Click
        ' Ambient temperature and the air-flow selection are shared by every section. ThetaJA is
        ' looked up by the combo's index, while Iset is only passed through to the chart form.
        Dim Tambient As Integer = nudTambient.Value
        Dim Iset As Integer = cboAirFlow.SelectedItem
        Dim IsWatts As Integer = 5
        Dim iScale As Integer = 1
        ' The starting value is never used: the value is overwritten with each section's maximum
        ' current before the sweep grid is built.
        Dim extraFuseTime As Single = 2
        Dim ThetaJA As Single = ThetaJASet(cboAirFlow.SelectedIndex)
        Dim Kcss As Single = 0.2
        Dim Kdss As Single = 0.2
        Dim Krss As Single = 0.2
        Dim KcRdson As Single = 0.3
        Dim KdRdson As Single = 0.2
        Dim CdVgsPSW As Integer = 1
        Dim CrVgsPSW As Integer = 1
        Dim CdVgsNSW As Integer = 1
        Dim IbiasQ As Integer = 0
        Dim Tbeta As Integer = 169
        Dim Tgamma As Integer = 56
        Dim Vgammath As Single = 1.8
        Dim sigmaVgammath As Single = 0.5
        Dim FswDcycleDCLoss As Single = 0.66
        Dim FswDcycleSWLoss As Single = 0.396
        Dim FswDcycleQgdLoss As Single = 1.26
        Dim PcompA As Integer = 0
        Dim PcompB As Integer = 20
        Dim PcompC As Integer = 8
        Dim FswCapLoss As Single = 0.757
        Dim rin As Integer = 7
        Dim lout As Integer = 9
        Dim ov As Integer = 6
        Dim FswDcycleOvershootLoss As Single = 0.468
        Dim FswDcycleUndershootLoss As Single = 1.51

        ' Per-section result arrays have 57 entries, one for each sweep point 0 to 56. Suffixes 1
        ' to 4 receive the four switcher cases of the Select Case below, and the unsuffixed ones
        ' hold the linear section. The LDOIvarReg arrays end up holding efficiency ratios.
        Dim LDOPtotal1(56) As Single
        Dim LDOIvarReg1(56) As Single
        Dim LDOPvarReg1(56) As Single
        Dim LDOPout1(56) As Single
        Dim LDOIout1(56) As Single
        Dim LDOTj1(56) As Single
        Dim LDOPic1(56) As Single
        Dim LDOPtotal2(56) As Single
        Dim LDOIvarReg2(56) As Single
        Dim LDOPvarReg2(56) As Single
        Dim LDOPout2(56) As Single
        Dim LDOIout2(56) As Single
        Dim LDOTj2(56) As Single
        Dim LDOPic2(56) As Single
        Dim LDOPtotal3(56) As Single
        Dim LDOIvarReg3(56) As Single
        Dim LDOPvarReg3(56) As Single
        Dim LDOPout3(56) As Single
        Dim LDOIout3(56) As Single
        Dim LDOTj3(56) As Single
        Dim LDOPic3(56) As Single
        Dim LDOPtotal4(56) As Single
        Dim LDOIvarReg4(56) As Single
        Dim LDOPvarReg4(56) As Single
        Dim LDOPout4(56) As Single
        Dim LDOIout4(56) As Single
        Dim LDOTj4(56) As Single
        Dim LDOPic4(56) As Single
        Dim LDOPtotal(56) As Single
        Dim LDOIvarReg(56) As Single
        Dim LDOPvarReg(56) As Single
        Dim LDOPout(56) As Single

        Dim KbiasCurrentP As Single = 0
        Dim Kbias As Single = 0
        Dim Ckv As Single = 0
        Dim Ckd As Single = 0
        Dim KclkOn As Single = 0
        Dim KclkOff As Single = 0
        Dim Duty As Single = 0
        Dim Tsw As Single = 0
        Dim deltaIswitcher As Single = 0
        Dim VectorI2R As Single = 0
        Dim Irms_Q1 As Single = 0
        Dim Irms_Q2 As Single = 0
        Dim Pvarreg1 As Single = 0
        Dim Pdcycle1 As Single = 0
        Dim PvarregDcycleLoss1 As Single = 0
        Dim PvarregDcycleUndershoot As Single = 0
        Dim PvarregDcycleOvershoot As Single = 0
        Dim Pvarreg2 As Single = 0
        Dim Pdcycle2 As Single = 0
        Dim PvarregDcycleCap As Single = 0
        Dim PvarregDcycleLoss2 As Single = 0
        Dim PDcycleQgd As Single = 0
        Dim Pinductor As Single = 0
        Dim PinductorDCR As Single = 0
        Dim Plcore As Single = 0
        Dim Pmin As Single = 0
        Dim Pq1q2 As Single = 0
        Dim PminI As Single = 0
        Dim Pswitcher As Single = 0
        Dim PCSmaxRdson As Single = 0
        Dim PCDmaxRdson As Single = 0
        Dim PCRinductor As Single = 0
        Dim PCRiout As Single = 0
        Dim PCSminRdson As Single = 0
        Dim Pvcc As Single = 0
        Dim PvccDcycle1 As Single = 0
        Dim PvccBias1 As Single = 0
        Dim subSW1_swirGND As Single = 0
        Dim Ptotal1 As Single = 0
        Dim Paddon As Single = 0
        Dim eff1 As Single = 0
        Dim Elab As Single = 0
        Dim GrandTotalPout As Single = 0
        Dim V As Single = 0
        Dim TjSwitcher As Single = 0

        Try
            For Sw As Integer = 0 To CONST_SWITCHER_D
                ' These arrays are declared inside the loop so each section gets new arrays. The
                ' Select Case below stores references, so declaring them once would make every
                ' section share the last section's data.
                Dim PtotalBucks(56) As Single
                Dim Eff(56) As Single
                Dim Psw(56) As Single
                Dim PcsDcyc(56) As Single
                Dim Isweep(56) As Single
                Dim Tj(56) As Single
                Dim Pcopack(56) As Single
                Dim PolynomialFit As New List(Of Double)
                Dim ZeroArray(56) As Single
                For k As Integer = 0 To 56
                    ZeroArray(k) = 0
                Next
                ' A disabled section skips the model entirely and reports zeros for every point.
                If sectionDisabled(Sw) = False Then
                    Dim Vin As Single = nudVin(Sw).Value
                    Dim Vout As Single = nudVout(Sw).Value
                    Dim Fsw1 As Integer = nudFsw(Sw).Value
                    Dim L As Single = nudoutputInductance(Sw).Value
                    Dim DCR As Single = nudOutputInductorDCR(Sw).Value
                    Dim Lcore As Single = nudOutputLCoreLoss(Sw).Value

                    ' The grid starts at a small fixed current and steps evenly up to this
                    ' maximum. With a 3 A maximum each step is (3 − 0.004142908) / 56 ≈ 0.0535 A.
                    ' The last point is then set exactly to the maximum, so rounding in the
                    ' running sum cannot leave it short.
                    extraFuseTime = nudMaxCurrent(Sw).Value
                    Isweep(0) = 0.004142908
                    For idx As Integer = 1 To 56
                        Isweep(idx) = (extraFuseTime - Isweep(0)) / 56 + Isweep(idx - 1)
                    Next
                    Isweep(56) = extraFuseTime
                    ' Three passes refine the temperature estimate. On the first pass Pcopack is
                    ' all zero, so the fit returns zero coefficients and TjSwitcher equals
                    ' Tambient. Later passes use IC losses from earlier passes.
                    For step1 As Integer = 0 To 2
                        For step2 As Integer = 0 To 56

                            V = Isweep(step2)
                            ' The fit is redone at every point. Within a pass it therefore mixes
                            ' Pcopack entries already overwritten in this pass with those left
                            ' from the previous pass. Coefficients come back in ascending powers,
                            ' so item 3 is the cubic term.
                            PolynomialFit = FindPolynomialLeastSquaresFit(Isweep, Pcopack, 3)
                            Dim Ci As Single = PolynomialFit.Item(3)
                            Dim Cb As Single = PolynomialFit.Item(2)
                            Dim Cp As Single = PolynomialFit.Item(1)
                            Dim Ca As Single = PolynomialFit.Item(0)
                            TjSwitcher = ThetaJA * (Ci * V ^ 3 + Cb * V ^ 2 + Cp * V + Ca) / iScale + Tambient

                            ' The on-resistance-like factors grow by 0.0039 per degree above 25,
                            ' so a 75° junction raises them by 19.5%.
                            KbiasCurrentP = Tbeta * (1 + 0.0039 * (TjSwitcher - 25)) / CdVgsPSW
                            Kbias = Tgamma * (1 + 0.0039 * (TjSwitcher - 25)) / CrVgsPSW
                            ' These depend only on the fixed constants above, so they come out the
                            ' same at every point and for every section.
                            Ckv = (IsWatts - (Vgammath + 0.5)) / (PcompB + PcompA + sigmaVgammath)
                            Ckd = (Vgammath + 1.5) / (PcompC + PcompA + sigmaVgammath)
                            KclkOn = FswDcycleDCLoss * CdVgsPSW * 1 / Ckv
                            KclkOff = FswDcycleDCLoss * CdVgsPSW * 1 / Ckd

                            ' Fsw1 is scaled by 1000 and the ripple by 1e6, so the units are kHz
                            ' and µH. For example, 12 V in, 1.2 V out, 500 kHz and 1 µH give Duty
                            ' 0.1, an on-time of 0.2 µs, and a peak-to-peak ripple of 10.8 × 0.2 =
                            ' 2.16 A.
                            Duty = Vout / Vin
                            Tsw = 1 / (Fsw1 * 1000) * Duty
                            deltaIswitcher = (Vin - Vout) / L * Tsw * 1000000.0!
                            ' VectorI2R is the peak current, load plus half the ripple. The RMS
                            ' expression is the mean square of a linear ramp from peak − ripple to
                            ' peak, weighted by the high-side (Duty) or low-side (1 − Duty)
                            ' conduction fraction.
                            VectorI2R = V / iScale + deltaIswitcher / 2
                            Irms_Q1 = Math.Sqrt((VectorI2R ^ 2 - VectorI2R * deltaIswitcher + deltaIswitcher ^ 2 / 3) * Duty)
                            Irms_Q2 = Math.Sqrt((VectorI2R ^ 2 - VectorI2R * deltaIswitcher + deltaIswitcher ^ 2 / 3) * (1 - Duty))

                            'High side switch
                            Pdcycle1 = KbiasCurrentP / 1000 * Irms_Q1 ^ 2
                            ' When the load is below half the ripple, the ramp's low end, V −
                            ' ripple/2, is negative, and this turn-on loss term is taken as zero.
                            If V / iScale < deltaIswitcher / 2 Then
                                PvarregDcycleLoss1 = 0
                            Else
                                PvarregDcycleLoss1 = Vin * (VectorI2R - deltaIswitcher) / 1.5 * KclkOn * 1.0E-9 * Fsw1 * 1000
                            End If
                            ' The switching terms scale with Vin and with frequency in Hz (Fsw1 ×
                            ' 1000). The 1e-9 factor treats the constants as nanosecond or
                            ' nanocoulomb quantities, so these terms do not depend on junction
                            ' temperature.
                            PvarregDcycleUndershoot = Vin * VectorI2R / 1.5 * KclkOff * 1.0E-9 * Fsw1 * 1000
                            PvarregDcycleOvershoot = FswDcycleSWLoss / 1000000000.0F / 2 * Vin * Fsw1 * 1000 * CdVgsPSW
                            Pvarreg1 = (Pdcycle1 + PvarregDcycleLoss1 + PvarregDcycleUndershoot + PvarregDcycleOvershoot) / iScale

                            'Low side switch
                            Pdcycle2 = Kbias / 1000 * Irms_Q2 ^ 2
                            PvarregDcycleCap = FswCapLoss * VectorI2R * rin * 1.0E-6 * Fsw1
                            ' The low-side capacitive term uses a different test from the high
                            ' side. It is counted only when the load exceeds half the peak
                            ' current, and Math.Abs keeps it non-negative when the ripple exceeds
                            ' the peak.
                            If V / iScale > VectorI2R / 2 Then
                                PvarregDcycleLoss2 = FswCapLoss * Math.Abs(VectorI2R - deltaIswitcher) * lout * 1.0E-6 * Fsw1
                            Else
                                PvarregDcycleLoss2 = 0
                            End If
                            PDcycleQgd = FswDcycleQgdLoss / 1000000000.0F / 2 * Vin * Fsw1 * 1000 * CrVgsPSW
                            Pvarreg2 = (Pdcycle2 + PvarregDcycleCap + PvarregDcycleLoss2 + PDcycleQgd) * iScale

                            'Inductor loss for DCR and core
                            PinductorDCR = DCR / 1000 * (1 + 0.0039 * (TjSwitcher - Tambient)) * ((V / iScale) ^ 2 + (deltaIswitcher / 2) ^ 2)
                            ' Core loss is used as entered and does not depend on current. The DCR
                            ' loss above adds the ripple's contribution to the DC current, and its
                            ' temperature rise is measured from ambient, not from 25.
                            Plcore = Lcore
                            Pinductor = (PinductorDCR + Plcore) * iScale

                            ' This minimum loss is a fixed amount that is the same at every
                            ' current.
                            PminI = IsWatts * ov / 1000
                            Pmin = PminI

                            PCSmaxRdson = (V / iScale) ^ 2 * Kcss / 1000 * (1 + 0.0039 * (TjSwitcher - 25)) * iScale
                            PCDmaxRdson = ((V / iScale) ^ 2 + (deltaIswitcher / 2) ^ 2) * Kdss / 1000 * (1 + 0.00393 * (TjSwitcher - 25)) * iScale
                            PCRinductor = Krss / 1000 * (1 + 0.00393 * (TjSwitcher - 25)) * Irms_Q1 ^ 2
                            PCRiout = KcRdson / 1000 * (1 + 0.0039 * (TjSwitcher - 25)) * Irms_Q1 ^ 2
                            PCSminRdson = (V / iScale) ^ 2 * KdRdson / 1000 * (1 + 0.0039 * (TjSwitcher - 25)) * (1 - Duty) * iScale
                            ' The external switch conduction terms each carry the same temperature
                            ' scaling, and only the last one is weighted by the low-side fraction
                            ' 1 − Duty.
                            Pswitcher = PCSmaxRdson + PCDmaxRdson + PCRinductor + PCRiout + PCSminRdson

                            PvccDcycle1 = Fsw1 * 1000 * FswDcycleOvershootLoss * 1.0E-9 * IsWatts * CdVgsPSW
                            PvccBias1 = Fsw1 * 1000 * FswDcycleUndershootLoss * 1.0E-9 * IsWatts * CrVgsPSW
                            ' Gate-drive power grows linearly with switching frequency and does
                            ' not depend on load.
                            Pvcc = (PvccDcycle1 + PvccBias1) * iScale

                            subSW1_swirGND = (Irms_Q1 / iScale) ^ 2 * 0.01

                            'Loss inside the IC
                            Ptotal1 = Pvarreg1 + Pvarreg2 + Pmin + Pvcc

                            'Total loss
                            Paddon = Pvarreg1 + Pvarreg2 + Pinductor + Pmin + Pswitcher + Pvcc + subSW1_swirGND

                            ' Output power is Vout times the load current, and efficiency is
                            ' output over output plus every loss. For 1.2 V at 2 A with 0.3 W of
                            ' losses this gives 2.4 / 2.7 ≈ 0.889.
                            eff1 = Vout * V
                            Elab = eff1 / (eff1 + Paddon)

                            ' Pcopack holds only the IC-internal loss, and that array is what the
                            ' next fit reads to estimate temperature. PtotalBucks holds all
                            ' losses, including the inductor and external terms.
                            Tj(step2) = TjSwitcher
                            Pcopack(step2) = Ptotal1
                            PtotalBucks(step2) = Paddon
                            Eff(step2) = Elab
                        Next
                        GrandTotalPout += Pinductor
                    Next
                Else
                    ' All four arrays point to one shared zero array. Only reads follow, so the
                    ' sharing has no effect on the results.
                    Tj = ZeroArray
                    Pcopack = ZeroArray
                    PtotalBucks = ZeroArray
                    Eff = ZeroArray
                End If
                ' Results are handed over by reference to the section's named arrays; a section
                ' number that matches no case is discarded.
                Select Case Sw
                    Case CONST_SWITCHER_A
                        LDOTj1 = Tj
                        LDOPic1 = Pcopack
                        LDOPtotal1 = PtotalBucks
                        LDOIvarReg1 = Eff
                    Case CONST_SWITCHER_B
                        LDOTj2 = Tj
                        LDOPic2 = Pcopack
                        LDOPtotal2 = PtotalBucks
                        LDOIvarReg2 = Eff
                    Case CONST_SWITCHER_C
                        LDOTj3 = Tj
                        LDOPic3 = Pcopack
                        LDOPtotal3 = PtotalBucks
                        LDOIvarReg3 = Eff
                    Case CONST_SWITCHER_D
                        LDOTj4 = Tj
                        LDOPic4 = Pcopack
                        LDOPtotal4 = PtotalBucks
                        LDOIvarReg4 = Eff
                End Select
            Next


            ' Here Sw is reused as the sweep point index, not a section number.
            For Sw As Integer = 0 To 56
                ' Because efficiency = Pout / (Pout + loss), Pout = efficiency / (1 − efficiency)
                ' × loss. For example, 0.9 and 0.5 W give 4.5 W out and 5.0 W in. A disabled
                ' section has efficiency 0 and loss 0, so both come out 0.
                LDOPvarReg1(Sw) = (LDOIvarReg1(Sw) / (1 - LDOIvarReg1(Sw))) * LDOPtotal1(Sw)
                LDOPout1(Sw) = (LDOPvarReg1(Sw) + LDOPtotal1(Sw))
                LDOPvarReg2(Sw) = (LDOIvarReg2(Sw) / (1 - LDOIvarReg2(Sw))) * LDOPtotal2(Sw)
                LDOPout2(Sw) = LDOPvarReg2(Sw) + LDOPtotal2(Sw)
                LDOPvarReg3(Sw) = (LDOIvarReg3(Sw) / (1 - LDOIvarReg3(Sw))) * LDOPtotal3(Sw)
                LDOPout3(Sw) = (LDOPvarReg3(Sw) + LDOPtotal3(Sw))
                LDOPvarReg4(Sw) = (LDOIvarReg4(Sw) / (1 - LDOIvarReg4(Sw))) * LDOPtotal4(Sw)
                LDOPout4(Sw) = LDOPvarReg4(Sw) + LDOPtotal4(Sw)
                ' The linear section is modelled directly. Its dissipation is current times
                ' headroom and its output is current times Vout. When it is disabled its arrays
                ' keep their default zeros.
                If Not sectionDisabled(CONST_LDO) Then
                    ' This uses the same 57-point grid as the switchers, computed from index 4 of
                    ' the max-current list instead of by a running sum.
                    Dim IOut1 As Single = 0.004142907735 + ((nudMaxCurrent(4).Value - 0.004142907735) / 56 * Sw)
                    LDOPtotal(Sw) = IOut1 * (nudLDOVin.Value - nudLDOVout.Value)
                    LDOPvarReg(Sw) = IOut1 * nudLDOVout.Value
                    LDOPout(Sw) = LDOPtotal(Sw) + LDOPvarReg(Sw)
                End If
            Next

            'Calculate bias current of Rocky r2
            IbiasQ = 42
            ' Bias current starts from a fixed base and adds one add-on per switcher index,
            ' enabled or not.
            For x3 As Integer = 0 To CONST_SWITCHER_D
                IbiasQ = IbiasQ + biasCurrentAddsOn(x3)
            Next

            ' Bias current is divided by 1000, so the supply voltage times milliamps gives watts.
            Dim Pbiasr2 As Single = nudVsupply.Value * IbiasQ / 1000

            'Calculate total power
            Dim ptotal(56) As Single
            Dim PoutTotal(56) As Single
            Dim Ir2(56) As Single
            Dim Temp1(56) As Single
            Dim PicTotal(56) As Single

            For Sw As Integer = 0 To 56
                ' Total input is every section's input plus bias, and total output is the sum of
                ' section outputs. Their ratio is the overall efficiency. The temperature array
                ' uses only the switcher IC losses, without the linear section's dissipation.
                ptotal(Sw) = LDOPout1(Sw) + LDOPout2(Sw) + LDOPout3(Sw) + LDOPout4(Sw) + LDOPout(Sw) + Pbiasr2
                PoutTotal(Sw) = LDOPvarReg1(Sw) + LDOPvarReg2(Sw) + LDOPvarReg3(Sw) + LDOPvarReg4(Sw) + LDOPvarReg(Sw)
                PicTotal(Sw) = LDOPic1(Sw) + LDOPic2(Sw) + LDOPic3(Sw) + LDOPic4(Sw)
                Ir2(Sw) = PoutTotal(Sw) / ptotal(Sw)
                Temp1(Sw) = PicTotal(Sw) * ThetaJA + Tambient
            Next

            Dim LDOEff1(56) As Single
            Dim LDOEff2(56) As Single
            Dim LDOEff3(56) As Single
            Dim LDOEff4(56) As Single
            Dim LDOEff(56) As Single

            For Sw As Integer = 0 To 56
                ' Each section's share of total output, in percent. If every section is disabled,
                ' PoutTotal is zero and Single division gives NaN rather than throwing.
                LDOEff1(Sw) = ((LDOPvarReg1(Sw) / PoutTotal(Sw)) * 100)
                LDOEff2(Sw) = ((LDOPvarReg2(Sw) / PoutTotal(Sw)) * 100)
                LDOEff3(Sw) = ((LDOPvarReg3(Sw) / PoutTotal(Sw)) * 100)
                LDOEff4(Sw) = ((LDOPvarReg4(Sw) / PoutTotal(Sw)) * 100)
                LDOEff(Sw) = ((LDOPvarReg(Sw) / PoutTotal(Sw)) * 100)
            Next

            ' Chart data is taken at the last sweep point, the full-load current. The sixth slot
            ' lines up with the bias entry of the other two lists and holds 0 here.
            Dim DataPointLoss1 As New List(Of Single)
            DataPointLoss1.Add(LDOEff1(56))
            DataPointLoss1.Add(LDOEff2(56))
            DataPointLoss1.Add(LDOEff3(56))
            DataPointLoss1.Add(LDOEff4(56))
            DataPointLoss1.Add(LDOEff(56))
            DataPointLoss1.Add(0)
            Dim DataPointLoss2 As New List(Of Single)
            DataPointLoss2.Add(LDOPtotal1(56))
            DataPointLoss2.Add(LDOPtotal2(56))
            DataPointLoss2.Add(LDOPtotal3(56))
            DataPointLoss2.Add(LDOPtotal4(56))
            DataPointLoss2.Add(LDOPtotal(56))
            DataPointLoss2.Add(Pbiasr2)

            ' Each section's loss and the bias are expressed as a percentage of the full-load
            ' total loss.
            Dim SumDataPoint As Single = LDOPtotal1(56) + LDOPtotal2(56) + LDOPtotal3(56) + LDOPtotal4(56) + LDOPtotal(56) + Pbiasr2
            Dim DataPointEff1 As Single = LDOPtotal1(56) / SumDataPoint * 100
            Dim DataPointEff2 As Single = LDOPtotal2(56) / SumDataPoint * 100
            Dim DataPointEff3 As Single = LDOPtotal3(56) / SumDataPoint * 100
            Dim DataPointEff4 As Single = LDOPtotal4(56) / SumDataPoint * 100
            Dim DataPointEff5 As Single = LDOPtotal(56) / SumDataPoint * 100
            Dim DataPointEfficiencyAddOn As New List(Of Single)
            DataPointEfficiencyAddOn.Add(DataPointEff1)
            DataPointEfficiencyAddOn.Add(DataPointEff2)
            DataPointEfficiencyAddOn.Add(DataPointEff3)
            DataPointEfficiencyAddOn.Add(DataPointEff4)
            DataPointEfficiencyAddOn.Add(DataPointEff5)
            DataPointEfficiencyAddOn.Add(Pbiasr2 / SumDataPoint * 100)
            ' PoutTotal, Ir2 and Temp1 are the per-point curves, and the three lists are full-load
            ' breakdowns ordered A to D, linear, bias.
            chartForm.UpdateCharts(PoutTotal, Ir2, Temp1, DataPointLoss1, DataPointLoss2, DataPointEfficiencyAddOn, sectionDisabled)
            Dim TotalPoutCombined As Single = PoutTotal(56)
            ' The full-load temperature here adds the linear section's dissipation and the bias to
            ' the switcher IC losses, unlike the Temp1 curve.
            Dim TotalPtotal As Single = PicTotal(56) + LDOPtotal(56) + Pbiasr2
            Dim TemperatureCalculated As Single = Tambient + ThetaJA * TotalPtotal
            ' This is the dissipation that ThetaJA allows before Tambient + ThetaJA × P reaches
            ' 125.
            Dim TamibentalMax As Single = (125 - Tambient) / ThetaJA
            chartForm.UpdateData(Tambient, Iset, TotalPoutCombined, TemperatureCalculated, TotalPtotal, TamibentalMax)
            ' The chart form is shown only if it is not already up; otherwise its updated contents
            ' are left in place.
            If chartForm.efficiencyChartShown = False Then
                chartForm.Show()
            End If

        Catch ex As Exception
            ' Any error ends the sweep and is reported, and the charts keep their previous content.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' This builds the normal equations for a least-squares polynomial of the given degree as an
    ''' augmented (degree + 1) × (degree + 2) matrix. Pcopacks must be at least as long as iSweep,
    ''' because both are indexed over iSweep's length.
    ''' </summary>
    Private Function FindPolynomialLeastSquaresFit(iSweep As Single(), Pcopacks As Single(), degree As Integer) As List(Of Double)
        Dim coeffs(degree, degree + 1) As Double

        'build matrix

        For i = 0 To degree
            coeffs(i, degree + 1) = 0
            For j = 0 To iSweep.Count - 1
                ' The last column gets −Σ xⁱ·y and the square part gets −Σ xⁱ⁺ʲ. Negating both
                ' sides leaves the solution unchanged.
                coeffs(i, degree + 1) -= (iSweep(j) ^ i) * Pcopacks(j)
            Next
            For j = 0 To degree
                coeffs(i, j) = 0
                For k = 0 To iSweep.Count - 1
                    coeffs(i, j) -= iSweep(k) ^ (j + i)
                Next
            Next
        Next

        Dim result As Double()
        ' The solution holds the coefficients in ascending powers, index 0 being the constant
        ' term. A singular system throws ArithmeticException.
        result = GaussianElimination(coeffs)

        Return result.ToList()

    End Function

    ''' <summary>
    ''' Gauss-Jordan elimination on an augmented matrix. The last column is the right-hand side, and
    ''' the matrix is reduced in place to the identity so that column holds the solution.
    ''' </summary>
    Private Function GaussianElimination(coeffs As Double(,)) As Double()

        ' GetUpperBound gives the last index, not the count. For a cubic fit this means rows 0 to
        ' 3 and columns 0 to 4, column 4 being the right-hand side.
        Dim rowCount As Integer = coeffs.GetUpperBound(0)
        Dim colCount As Integer = coeffs.GetUpperBound(1)

        Dim pivotElement As Double

        Dim i, j, k, n As Integer

        For i = 0 To rowCount
            'check for zero pivot element
            If (coeffs(i, i) = 0) Then
                'swap rows

                For n = i + 1 To rowCount
                    ' A row swap happens only when the pivot is exactly zero, using the first
                    ' later row with a nonzero entry in this column.
                    If (coeffs(n, i) <> 0) Then
                        For z = i To colCount
                            Dim t As Double
                            t = coeffs(i, z)
                            coeffs(i, z) = coeffs(n, z)
                            coeffs(n, z) = t
                        Next
                        GoTo foundPivot
                    End If
                Next

            End If
foundPivot:

            ' If no usable row was found, the pivot stays zero and the system has no unique
            ' solution.
            pivotElement = coeffs(i, i)

            If (pivotElement = 0) Then
                Throw New System.ArithmeticException(
                    String.Format("There is no unique solution for these points.", coeffs.GetUpperBound(0) - 1))
            End If

            'normalize row
            For n = i To colCount
                ' Normalizing starts at the pivot column because entries to its left are already
                ' zero from earlier steps.
                coeffs(i, n) /= pivotElement
            Next

            ' This clears the pivot column in every other row, above as well as below, which is
            ' what leaves the identity at the end.
            For n = 0 To rowCount
                If (n = i) Then
                    Continue For
                End If
                Dim r = coeffs(n, i)
                For j = 0 To colCount
                    coeffs(n, j) -= coeffs(i, j) * r

                Next
            Next

        Next

        Dim result(rowCount) As Double

        For i = 0 To rowCount
            ' After full reduction, each row's right-hand entry is that unknown's value.
            result(i) = coeffs(i, colCount)
        Next

        Return result

    End Function

    ''' <summary>
    ''' Section C's frequency drives the others. B, D and the linear section copy it, and A gets
    ''' half of it when the halving box is checked.
    ''' </summary>
    Private Sub nudSWCFsw_ValueChanged(sender As Object, e As EventArgs) Handles nudSWCFsw.ValueChanged
        If chkHalfSWCFsw.Checked = True Then nudSWAFsw.SetValue(nudSWCFsw.Value / 2) Else nudSWAFsw.SetValue(nudSWCFsw.Value)

        nudSWBFsw.SetValue(nudSWCFsw.Value)
        nudSWDFsw.SetValue(nudSWCFsw.Value)
        nudLDOFsw.SetValue(nudSWCFsw.Value)
    End Sub

    Private Sub chkHalfSWCFsw_CheckedChanged(sender As Object, e As EventArgs) Handles chkHalfSWCFsw.CheckedChanged
        ' This reapplies the halving rule to A so that toggling the box takes effect without
        ' changing C.
        If chkHalfSWCFsw.Checked = True Then nudSWAFsw.SetValue(nudSWCFsw.Value / 2) Else nudSWAFsw.SetValue(nudSWCFsw.Value)
    End Sub

    Private Sub RockyR2EfficiencyTool_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The chart form is closed only if it was shown, so an unshown chart form is left
        ' untouched.
        If chartForm.efficiencyChartShown = True Then
            chartForm.Close()
        End If
    End Sub

    ''' <summary>
    ''' The sweep reads these sectionDisabled flags, so disabling a group also removes its section
    ''' from the results.
    ''' </summary>
    Private Sub chkEnableLDO_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableLDO.CheckedChanged
        If chkEnableLDO.Checked = True Then
            grpLDO.Enabled = True
            sectionDisabled(CONST_LDO) = False
        Else
            grpLDO.Enabled = False
            sectionDisabled(CONST_LDO) = True
        End If
    End Sub

    Private Sub chkExternal5V_CheckedChanged(sender As Object, e As EventArgs) Handles chkExternal5V.CheckedChanged
        ' An external supply fixes the supply voltage at 5 and locks the control. Unchecking only
        ' unlocks it and keeps the value 5.
        If chkExternal5V.Checked = True Then
            nudVsupply.SetValue(5)
            nudVsupply.Enabled = False
        Else
            nudVsupply.Enabled = True
        End If
    End Sub

    Private Sub chkEnableSWA_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSWA.CheckedChanged
        If chkEnableSWA.Checked = True Then
            grpSWA.Enabled = True
            sectionDisabled(CONST_SWITCHER_A) = False
        Else
            grpSWA.Enabled = False
            sectionDisabled(CONST_SWITCHER_A) = True
        End If
    End Sub

    Private Sub chkEnableSWB_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSWB.CheckedChanged
        If chkEnableSWB.Checked = True Then
            grpSWB.Enabled = True
            sectionDisabled(CONST_SWITCHER_B) = False
        Else
            grpSWB.Enabled = False
            sectionDisabled(CONST_SWITCHER_B) = True
        End If
    End Sub

    Private Sub chkEnableSWC_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSWC.CheckedChanged
        If chkEnableSWC.Checked = True Then
            grpSWC.Enabled = True
            sectionDisabled(CONST_SWITCHER_C) = False
        Else
            grpSWC.Enabled = False
            sectionDisabled(CONST_SWITCHER_C) = True
        End If
    End Sub

    Private Sub chkEnableSWD_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSWD.CheckedChanged
        If chkEnableSWD.Checked = True Then
            grpSWD.Enabled = True
            sectionDisabled(CONST_SWITCHER_D) = False
        Else
            grpSWD.Enabled = False
            sectionDisabled(CONST_SWITCHER_D) = True
        End If
    End Sub


    Private Sub nudLDOVin_ValueChanged(sender As Object, e As EventArgs) Handles nudLDOVout.ValueChanged, nudLDOVin.ValueChanged
        ' This handles both controls and requires at least 0.5 V of headroom, blocking the sweep
        ' until it is met. For example, 3.3 V in and 3.0 V out leaves 0.3 V, which disables the
        ' button.
        If nudLDOVin.Value - nudLDOVout.Value < 0.5 Then
            ErrorProvider1.SetError(nudLDOVout, "Vout should be smaller than Vin by at lease 0.5V.")
            btnEfficiencySweep.Enabled = False
        Else
            ErrorProvider1.SetError(nudLDOVout, "")
            btnEfficiencySweep.Enabled = True
        End If
    End Sub

    Private Sub RockyR2EfficiencyTool_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' List order fixes each section's index: 0 to 3 are switchers A to D and 4 is the linear
        ' section. Lists that cover only switchers stop at index 3. RestoreSettings must run after
        ' the lists are filled, because it indexes them.
        nudVin.Add(nudSWAVin)
        nudVin.Add(nudSWBVin)
        nudVin.Add(nudSWCVin)
        nudVin.Add(nudSWDVin)
        nudVin.Add(nudLDOVin)

        nudVout.Add(nudSWAVout)
        nudVout.Add(nudSWBVout)
        nudVout.Add(nudSWCVout)
        nudVout.Add(nudSWDVout)
        nudVout.Add(nudLDOVout)

        nudFsw.Add(nudSWAFsw)
        nudFsw.Add(nudSWBFsw)
        nudFsw.Add(nudSWCFsw)
        nudFsw.Add(nudSWDFsw)

        nudoutputInductance.Add(nudSWAoutputInductance)
        nudoutputInductance.Add(nudSWBoutputInductance)
        nudoutputInductance.Add(nudSWCoutputInductance)
        nudoutputInductance.Add(nudSWDoutputInductance)

        nudOutputInductorDCR.Add(nudSWAoutputInductorDCR)
        nudOutputInductorDCR.Add(nudSWBoutputInductorDCR)
        nudOutputInductorDCR.Add(nudSWCoutputInductorDCR)
        nudOutputInductorDCR.Add(nudSWDoutputInductorDCR)

        nudOutputLCoreLoss.Add(nudSWAoutputInductorCoreLoss)
        nudOutputLCoreLoss.Add(nudSWBoutputInductorCoreLoss)
        nudOutputLCoreLoss.Add(nudSWCoutputInductorCoreLoss)
        nudOutputLCoreLoss.Add(nudSWDoutputInductorCoreLoss)

        nudMaxCurrent.Add(nudSWAMaxCurrent)
        nudMaxCurrent.Add(nudSWBMaxCurrent)
        nudMaxCurrent.Add(nudSWCMaxCurrent)
        nudMaxCurrent.Add(nudSWDMaxCurrent)
        nudMaxCurrent.Add(nudLDOMaxCurrent)

        chkEnableOutput.Add(chkEnableSWA)
        chkEnableOutput.Add(chkEnableSWB)
        chkEnableOutput.Add(chkEnableSWC)
        chkEnableOutput.Add(chkEnableSWD)
        chkEnableOutput.Add(chkEnableLDO)
        RestoreSettings()
    End Sub

    Private Sub RestoreSettings()
        Try
            ' Values come from the stored record of the selected device, except the
            ' external-supply box and the frequency and enable settings, which are decoded from
            ' its registers.
            nudTambient.SetValue(Device(SelectedDeviceIndex).nudTambient)
            nudVsupply.SetValue(Device(SelectedDeviceIndex).nudVsupply)
            cboAirFlow.SelectedIndex = Device(SelectedDeviceIndex).cboAirFlow
            chkExternal5V.Checked = CBool(GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.D2A_IRS_DISABLE_INTERNAL_REGULATOR))

            For X = 0 To 4
                nudVin(X).Value = Device(SelectedDeviceIndex).LoopNumber(X).nudVin
                nudVout(X).Value = Device(SelectedDeviceIndex).LoopNumber(X).nudVout
                nudMaxCurrent(X).Value = Device(SelectedDeviceIndex).LoopNumber(X).nudIout

                ' The enable register is read as a 5-character binary string, and character 4 − X
                ' is bit X counted from the right. A 1 bit means disabled. For the string 00101,
                ' section 0 and section 2 are disabled and section 1 is enabled.
                chkEnableOutput(X).Checked = Not Int2Bln(Bin2Int(Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.DISABLE_OUTPUT), 5).Substring(4 - X, 1), False))

                'mark the section disabled when its output is not enabled
                If chkEnableOutput(X).Checked = True Then
                    ' Setting Checked raises CheckedChanged only when the value changes, so the
                    ' flag is also set here to keep it correct either way.
                    sectionDisabled(X) = False
                Else
                    sectionDisabled(X) = True
                End If

                If Not X = 4 Then
                    nudoutputInductance(X).Value = Device(SelectedDeviceIndex).LoopNumber(X).nudInductor
                    nudOutputInductorDCR(X).Value = Device(SelectedDeviceIndex).LoopNumber(X).nudDCR
                    nudOutputLCoreLoss(X).Value = Device(SelectedDeviceIndex).LoopNumber(X).nudInductorCoreLoss

                    Dim FswString As String = Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, frequencySwitch(X)), 16)
                    ' The first five characters of the 16-character string are an exponent and the
                    ' remaining eleven a mantissa, and the frequency is mantissa × 2^exponent.
                    nudFsw(X).Value = Bin2Int(FswString.Substring(5), False) * (2 ^ Bin2Int(FswString.Substring(0, 5), True))
                End If
            Next
        Catch ex As Exception
            ' Any failure stops restoring at that point, with no message, leaving later controls
            ' at their current values.
            Exit Sub
        End Try
    End Sub

    Private Sub btnSaveSettings_Click(sender As Object, e As EventArgs) Handles btnSaveSettings.Click
        Device(SelectedDeviceIndex).nudTambient = nudTambient.Value
        Device(SelectedDeviceIndex).nudVsupply = nudVsupply.Value
        Device(SelectedDeviceIndex).cboAirFlow = cboAirFlow.SelectedIndex
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.D2A_IRS_DISABLE_INTERNAL_REGULATOR, Bln2Int(chkExternal5V.Checked))

        'Set bit for disable outputs
        Dim outputEnable As String
        For X As Integer = 0 To 4
            Device(SelectedDeviceIndex).LoopNumber(X).nudVin = nudVin(X).Value
            Device(SelectedDeviceIndex).LoopNumber(X).nudVout = nudVout(X).Value
            Device(SelectedDeviceIndex).LoopNumber(X).nudIout = nudMaxCurrent(X).Value
            ' Each bit is prepended, so section 0 ends up rightmost. This matches the Substring(4
            ' − X) read in RestoreSettings. A bit is 1 when the box is unchecked.
            outputEnable = Bln2Int(Not chkEnableOutput(X).Checked).ToString & outputEnable

            If Not X = 4 Then
                Device(SelectedDeviceIndex).LoopNumber(X).nudInductor = nudoutputInductance(X).Value
                Device(SelectedDeviceIndex).LoopNumber(X).nudDCR = nudOutputInductorDCR(X).Value
                Device(SelectedDeviceIndex).LoopNumber(X).nudInductorCoreLoss = nudOutputLCoreLoss(X).Value
                Dim Fsw As Integer
                ' Values below 1023 are stored as the mantissa with a zero exponent. Larger values
                ' are halved and 2048 is added, which sets the lowest exponent bit, so 1200 is
                ' stored as 2648 and reads back as 600 × 2. The halved value is rounded to an
                ' Integer, so an odd frequency reads back as an even one.
                If nudFsw(X).Value < 1023 Then
                    Fsw = nudFsw(X).Value
                Else
                    Fsw = 2048 + nudFsw(X).Value / 2
                End If
                UpdateWordRegisterValue(SelectedDeviceIndex, frequencySwitch(X), Fsw)
            End If
        Next
        ' The enable bits are written once, after all five sections have contributed their bit.
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.DISABLE_OUTPUT, Bin2Int(outputEnable, False))
    End Sub
End Class
