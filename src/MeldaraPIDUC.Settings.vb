' A user control's settings code that fills a control-loop compensation panel from a device's
' registers and its stored per-loop settings, then turns those inputs into display labels and
' working fields. RestoreSettings is the central routine: `_loopNumber` picks the loop, the
' device's `Family` string picks the register list, and the stored values in
' `Device(SelectedDeviceIndex).LoopNumber(n)` fill the remaining controls. The sync button re-runs
' that restore on demand. Clicking the tab control recomputes the Bode data and repaints the plot
' on the selected tab. The margin handler resets three sentinel fields, recomputes them and shows
' them in text boxes.
Partial Public Class MeldaraPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reloads the form for the loop in _loopNumber (0 is loop 1, any other value is loop 2), using
    ''' device registers and the stored loop settings (Salem registers for SalemPIDUC). Other families
    ''' skip the register reads, so loadline, Fsw and the K controls keep their previous values. If any
    ''' step throws, the restore stops part way and the controls are left partly updated.
    ''' </summary>
    Private Sub RestoreSettings()
        ' One handler covers both loops, so a failure anywhere, including an out-of-range combo
        ' index further down, jumps straight to the Catch block.
        Try
            ' Loop 1 reads the LOOP_1 registers and the LoopNumber(0) settings; any other value
            ' reads LOOP_2 and LoopNumber(1).
            If _loopNumber = 0 Then
                ' The family string picks the register list. A family matching none of the three
                ' branches falls through to the shared part below with the old register-derived
                ' values.
                If Device(SelectedDeviceIndex).Family = "Meldara" Then
                    ' The raw register count is scaled to ohms. For example, a count of 20 times
                    ' 0.00005 gives a loadline of 0.001 Ω.
                    loadline = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_LL_REG) * 0.00005
                    loadlineEn = Str2Bln(CStr(GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_LL_EN)))
                    SetValue(nudKp, GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_KP))
                    SetValue(nudKi, GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_KI))
                    SetValue(nudKd, GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_KD))
                    SetValue(nudKpole1, GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_KPOLE1))
                    SetValue(nudKpole2, GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_KPOLE2))
                    ' Both Meldara families convert the period register with
                    ' SwitchingFrequencyMeldara, while Salem uses SwitchingFrequency.
                    Fsw = SwitchingFrequencyMeldara(GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_SW_PERIOD))
                ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                    loadline = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_LL_REG) * 0.00005
                    loadlineEn = Str2Bln(CStr(GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_LL_EN)))
                    SetValue(nudKp, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_KP))
                    SetValue(nudKi, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_KI))
                    SetValue(nudKd, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_KD))
                    SetValue(nudKpole1, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE1))
                    SetValue(nudKpole2, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE2))
                    Fsw = SwitchingFrequencyMeldara(GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_SW_PERIOD))
                ElseIf Device(SelectedDeviceIndex).Family = "Salem" Then
                    ' SalemPIDUC: the same panel on the Salem registers.
                    loadline = GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_LL_REG) * 0.000025
                    loadlineEn = Str2Bln(CStr(GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_LL_EN)))
                    SetValue(nudKp, GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_KP))
                    SetValue(nudKi, GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_KI))
                    SetValue(nudKd, GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_KD))
                    SetValue(nudKpole1, GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_KPOLE1))
                    SetValue(nudKpole2, GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_KPOLE2))
                    Fsw = SwitchingFrequency(GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_SW_PERIOD))
                End If

                ' On loop 1, the phase count is read after the family branch, so it is refreshed
                ' for every family. Loop 2 sets it inside each branch instead.
                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                ' Fsw is in hertz and is shown in kHz with at least three digits. For example,
                ' 500000 shows as "500 KHz" and 95000 as "095 KHz".
                lblFsw.Text = "Fsw : " & Format(Fsw * 0.001, "#000") & " KHz"
                lblNumberOfPhases.Text = "No. of Phases : " & numberOfPhases.ToString & "Φ"

                ' The inductor and DCR labels show the stored values as entered, in nH and mΩ. The
                ' scaled copies used for calculation are set at the end of this branch.
                lblInductor.Text = "L : " & Device(SelectedDeviceIndex).LoopNumber(0).nudInductor.ToString() & " nH"
                lblDCR.Text = "DCR : " & Device(SelectedDeviceIndex).LoopNumber(0).nudDCR.ToString() & " mΩ"
                AvpBW = Device(SelectedDeviceIndex).LoopNumber(0).AVPBW
                ' The "#00" format pads to two digits, so an AvpBW of 5 shows as "05 KHz".
                lblAvpBW.Text = "AVP BW : " & Format(AvpBW, "#00") & " KHz"
                ' Exactly one of these two branches runs. An enabled loadline of 0.001 Ω is shown
                ' as "1 mΩ".
                If loadlineEn Then
                    lblLoadline.Text = "Loadline : " & (loadline * 1000).ToString & " mΩ"
                ElseIf Not loadlineEn Then
                    lblLoadline.Text = "Loadline : Disable"
                End If

                ' The pole, zero and gain boxes come only from the stored loop settings, not from
                ' device registers.
                SetValue(nudPoleZeroGain, Device(SelectedDeviceIndex).LoopNumber(0).nudPoleZeroGain)
                SetValue(nudPole1, Device(SelectedDeviceIndex).LoopNumber(0).nudPole1)
                SetValue(nudPole2, Device(SelectedDeviceIndex).LoopNumber(0).nudPole2)
                SetValue(nudZero1, Device(SelectedDeviceIndex).LoopNumber(0).nudZero1)
                SetValue(nudZero2, Device(SelectedDeviceIndex).LoopNumber(0).nudZero2)

                chkTuningOn.Checked = Device(SelectedDeviceIndex).LoopNumber(0).chkPIDTuningOn

                ' There are four capacitor banks, each restored as a capacitance, ESR, ESL and
                ' quantity group.
                SetValue(nudBank1Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Cap)
                SetValue(nudBank1ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESR)
                SetValue(nudBank1ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESL)
                SetValue(nudBank1Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Quantity)


                SetValue(nudBank2Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Cap)
                SetValue(nudBank2ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESR)
                SetValue(nudBank2ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESL)
                SetValue(nudBank2Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Quantity)


                SetValue(nudBank3Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Cap)
                SetValue(nudBank3ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESR)
                SetValue(nudBank3ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESL)
                SetValue(nudBank3Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Quantity)

                SetValue(nudBank4Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Cap)
                SetValue(nudBank4ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESR)
                SetValue(nudBank4ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESL)
                SetValue(nudBank4Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Quantity)

                ' The PCB parasitics and the input and output voltages close out the stored
                ' settings copied into the form.
                SetValue(nudLpcb, Device(SelectedDeviceIndex).LoopNumber(0).nudLpcb)
                SetValue(nudRpcb, Device(SelectedDeviceIndex).LoopNumber(0).nudRpcb)
                SetValue(nudVin, Device(SelectedDeviceIndex).LoopNumber(0).nudVin)
                SetValue(nudVout, Device(SelectedDeviceIndex).LoopNumber(0).nudVout)


                ' The stored value is an index into the HS combo. An index the combo cannot accept
                ' throws here, which skips the rest of the restore.
                Dim tempValue As Integer = Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet
                cboHsMosfet.SelectedIndex = tempValue
                ' Indexes below mosfetCount are labelled as discrete MOSFETs, and the rest as
                ' PowIRstage. With a mosfetCount of 5, index 4 shows "HS MOSFET" and index 5 shows
                ' "PowIRstage".
                If tempValue < mosfetCount Then
                    lblHsMosfet.Text = "HS MOSFET"
                Else
                    lblHsMosfet.Text = "PowIRstage"
                End If
                tempValue = Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet
                cboLsMosfet.SelectedIndex = tempValue
                If tempValue < mosfetCount Then
                    lblLsMosfet.Text = "LS MOSFET"
                Else
                    lblLsMosfet.Text = "PowIRstage"
                End If


                ' Each Calculate call runs just before the label that formats its result. The
                ' gains are shown as 20·log10, so a Kp of 10 reads "20.0 dB" and a Kp of 0.5 reads
                ' "-6.0 dB".
                CalculateKp()
                lblKp.Text = Format(20 * Math.Log10(Kp), "##0.0") & " dB"
                CalculateKi()
                lblKi.Text = Format(20 * Math.Log10(ki), "##0.0") & " dB"
                CalculateKd()
                lblKd.Text = Format(20 * Math.Log10(Kd), "##0.0") & " dB"
                CalculateKpole1()
                ' lpf1 and lpf2 are divided by 1000 for display, so 250000 shows as "250.0 KHz".
                lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"
                CalculateKpole2()
                lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"

                ' The stored nH and mΩ values are converted to henries and ohms. For example, 150
                ' nH becomes 1.5e-7 H and 0.5 mΩ becomes 0.0005 Ω.
                L = Device(SelectedDeviceIndex).LoopNumber(0).nudInductor * 0.000000001
                DCR = Device(SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001

            Else
                If Device(SelectedDeviceIndex).Family = "Meldara" Then
                    loadline = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_LL_REG) * 0.00005
                    loadlineEn = Str2Bln(CStr(GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_LL_EN)))
                    SetValue(nudKp, GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_KP))
                    SetValue(nudKi, GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_KI))
                    SetValue(nudKd, GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_KD))
                    SetValue(nudKpole1, GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_KPOLE1))
                    SetValue(nudKpole2, GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_KPOLE2))
                    ' Here the phase count is set only inside a matching family branch. An
                    ' unmatched family keeps whatever numberOfPhases held before.
                    numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                    Fsw = SwitchingFrequencyMeldara(GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_SW_PERIOD))
                ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                    ' The MeldaraB loop 2 path uses the same 0.00005 scale and Meldara frequency
                    ' conversion as its loop 1 path.
                    loadline = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_LL_REG) * 0.00005
                    loadlineEn = Str2Bln(CStr(GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_LL_EN)))
                    SetValue(nudKp, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_KP))
                    SetValue(nudKi, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_KI))
                    SetValue(nudKd, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_KD))
                    SetValue(nudKpole1, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE1))
                    SetValue(nudKpole2, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE2))
                    numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                    Fsw = SwitchingFrequencyMeldara(GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_SW_PERIOD))
                ElseIf Device(SelectedDeviceIndex).Family = "Salem" Then
                    ' SalemPIDUC: the same panel on the Salem registers.
                    loadline = GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_LL_REG) * 0.00005
                    ' The Salem loop 2 loadline two lines up is scaled by 0.00005, while the Salem
                    ' loop 1 loadline uses 0.000025.
                    loadlineEn = Str2Bln(CStr(GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_LL_EN)))
                    SetValue(nudKp, GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_KP))
                    SetValue(nudKi, GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_KI))
                    SetValue(nudKd, GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_KD))
                    SetValue(nudKpole1, GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_KPOLE1))
                    SetValue(nudKpole2, GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_KPOLE2))
                    numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                    Fsw = SwitchingFrequency(GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_SW_PERIOD))
                End If

                ' From here on, the steps mirror the loop 1 branch, reading LoopNumber(1) in place
                ' of LoopNumber(0).
                lblFsw.Text = "Fsw : " & Format(Fsw * 0.001, "#000") & " KHz"
                lblNumberOfPhases.Text = "No. of Phases : " & numberOfPhases.ToString & "Φ"

                lblInductor.Text = "L : " & Device(SelectedDeviceIndex).LoopNumber(1).nudInductor.ToString() & " nH"
                lblDCR.Text = "DCR : " & Device(SelectedDeviceIndex).LoopNumber(1).nudDCR.ToString() & " mΩ"
                AvpBW = Device(SelectedDeviceIndex).LoopNumber(1).AVPBW
                lblAvpBW.Text = "AVP BW : " & Format(AvpBW, "#00") & " KHz"
                If loadlineEn Then
                    lblLoadline.Text = "Loadline : " & (loadline * 1000).ToString & " mΩ"
                ElseIf Not loadlineEn Then
                    lblLoadline.Text = "Loadline : Disable"
                End If

                SetValue(nudPoleZeroGain, Device(SelectedDeviceIndex).LoopNumber(1).nudPoleZeroGain)
                SetValue(nudPole1, Device(SelectedDeviceIndex).LoopNumber(1).nudPole1)
                SetValue(nudPole2, Device(SelectedDeviceIndex).LoopNumber(1).nudPole2)
                SetValue(nudZero1, Device(SelectedDeviceIndex).LoopNumber(1).nudZero1)
                SetValue(nudZero2, Device(SelectedDeviceIndex).LoopNumber(1).nudZero2)

                chkTuningOn.Checked = Device(SelectedDeviceIndex).LoopNumber(1).chkPIDTuningOn

                SetValue(nudBank1Cap, Device(SelectedDeviceIndex).LoopNumber(1).nudBank1Cap)
                SetValue(nudBank1ESR, Device(SelectedDeviceIndex).LoopNumber(1).nudBank1ESR)
                SetValue(nudBank1ESL, Device(SelectedDeviceIndex).LoopNumber(1).nudBank1ESL)
                SetValue(nudBank1Quantity, Device(SelectedDeviceIndex).LoopNumber(1).nudBank1Quantity)

                SetValue(nudBank2Cap, Device(SelectedDeviceIndex).LoopNumber(1).nudBank2Cap)
                SetValue(nudBank2ESR, Device(SelectedDeviceIndex).LoopNumber(1).nudBank2ESR)
                SetValue(nudBank2ESL, Device(SelectedDeviceIndex).LoopNumber(1).nudBank2ESL)
                SetValue(nudBank2Quantity, Device(SelectedDeviceIndex).LoopNumber(1).nudBank2Quantity)

                SetValue(nudBank3Cap, Device(SelectedDeviceIndex).LoopNumber(1).nudBank3Cap)
                SetValue(nudBank3ESR, Device(SelectedDeviceIndex).LoopNumber(1).nudBank3ESR)
                SetValue(nudBank3ESL, Device(SelectedDeviceIndex).LoopNumber(1).nudBank3ESL)
                SetValue(nudBank3Quantity, Device(SelectedDeviceIndex).LoopNumber(1).nudBank3Quantity)

                SetValue(nudBank4Cap, Device(SelectedDeviceIndex).LoopNumber(1).nudBank4Cap)
                SetValue(nudBank4ESR, Device(SelectedDeviceIndex).LoopNumber(1).nudBank4ESR)
                SetValue(nudBank4ESL, Device(SelectedDeviceIndex).LoopNumber(1).nudBank4ESL)
                SetValue(nudBank4Quantity, Device(SelectedDeviceIndex).LoopNumber(1).nudBank4Quantity)

                SetValue(nudLpcb, Device(SelectedDeviceIndex).LoopNumber(1).nudLpcb)
                SetValue(nudRpcb, Device(SelectedDeviceIndex).LoopNumber(1).nudRpcb)
                SetValue(nudVin, Device(SelectedDeviceIndex).LoopNumber(1).nudVin)
                SetValue(nudVout, Device(SelectedDeviceIndex).LoopNumber(1).nudVout)

                ' As on loop 1, an index the combo cannot accept throws here and ends the restore
                ' at this point.
                Dim tempValue As Integer = Device(SelectedDeviceIndex).LoopNumber(1).cboHsMosfet
                cboHsMosfet.SelectedIndex = tempValue
                If tempValue < mosfetCount Then
                    lblHsMosfet.Text = "HS MOSFET"
                Else
                    lblHsMosfet.Text = "PowIRstage"
                End If


                tempValue = Device(SelectedDeviceIndex).LoopNumber(1).cboLsMosfet
                cboLsMosfet.SelectedIndex = tempValue
                If tempValue < mosfetCount Then
                    lblLsMosfet.Text = "LS MOSFET"
                Else
                    lblLsMosfet.Text = "PowIRstage"
                End If


                ' The gain and pole labels are recomputed from the values just loaded, in the same
                ' order as on loop 1.
                CalculateKp()
                lblKp.Text = Format(20 * Math.Log10(Kp), "##0.0") & " dB"
                CalculateKi()
                lblKi.Text = Format(20 * Math.Log10(ki), "##0.0") & " dB"
                CalculateKd()
                lblKd.Text = Format(20 * Math.Log10(Kd), "##0.0") & " dB"
                CalculateKpole1()
                lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"
                CalculateKpole2()
                lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"

                ' These are the same unit conversions as on loop 1: nH to henries and mΩ to ohms.
                L = Device(SelectedDeviceIndex).LoopNumber(1).nudInductor * 0.000000001
                DCR = Device(SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001

            End If

        Catch ex As Exception
            ' Controls and fields set before the failure keep their new values. Only the two
            ' transistor combos are forced back to the first entry.
            MessageBox.Show("Settings could not be fully restored: " & ex.Message, "Restore Settings", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboHsMosfet.SelectedIndex = 0
            cboLsMosfet.SelectedIndex = 0
        End Try

    End Sub

    Private Sub cmsHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsHelp.Click
        ' The menu item's owner is cast to a ContextMenuStrip, so this handler expects to be
        ' raised from a context menu and not a menu bar.
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim ownerMenu As ContextMenuStrip = CType(menuItem.Owner, ContextMenuStrip)


        ' SourceControl is the control the context menu was opened on, so one menu item serves
        ' several controls.
        Select Case ownerMenu.SourceControl.Name
            ' All four bank capacitance boxes share one capacitor help dialog.
            Case "nudBank1Cap", "nudBank2Cap", "nudBank3Cap", "nudBank4Cap"
                ' The dialog is created on first use and then reused. myCaller is set only at
                ' creation, pointing the dialog back at this control.
                If helpCapacitor1 Is Nothing Then
                    helpCapacitor1 = New MeldaraPIDHelpCapacitor
                    helpCapacitor1.myCaller = Me
                End If
                ' ShowDialog is modal, so this handler does not return until the help window
                ' closes.
                helpCapacitor1.ShowDialog()

            Case "picTransientResponse"

        End Select

    End Sub

    ' Sync button to reload all settings to the form
    Private Sub btnSyncReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyncReg.Click
        ' Registers are read again on every click. The K boxes and the stored-setting controls are
        ' overwritten with the device and loop values, replacing any edits not yet stored.
        RestoreSettings()
    End Sub

    ''' <summary>
    ''' This runs on a click on the tab control. The tab selected at that moment decides what is
    ''' recomputed.
    ''' </summary>
    Private Sub tbcPID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcPID.Click
        Dim tabcontrol As TabControl = CType(sender, TabControl)
        Select Case tabcontrol.SelectedTab.Name
            Case "tabBodePlot"
                ' Both plot tabs share one recalculation. Invalidate then makes the tab's picture
                ' box repaint with the new data.
                CalculateBodePhaseGain()
                picBodePlot.Invalidate()
            Case "tabZoutPlot"
                CalculateBodePhaseGain()
                picZoutPlot.Invalidate()
            Case Else
                Exit Select
        End Select
    End Sub

    Private Sub radKpole0_CheckedChanged(sender As Object, e As EventArgs)
        ' Nothing happens until formLoaded is set, so changes made while the form is still being
        ' filled do not trigger a recalculation.
        If formLoaded Then
            If chkTuningOn.Checked Then
                If _loopNumber = 0 Then
                Else
                End If
            End If


            ' -1 marks "not found". CalculateBodePhaseGain is left to replace each value it can
            ' determine, and any value still at -1 afterwards is shown as missing.
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()

            ' The crossover is stored in hertz and shown in kHz without its sign, so -25000 shows
            ' as "25.0".
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If

            ' Any phase margin other than the sentinel -1 is shown to one decimal place, and the
            ' same rule applies to the gain margin below.
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If

            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If


        End If
    End Sub


End Class
