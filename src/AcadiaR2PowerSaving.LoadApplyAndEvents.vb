''' <summary>
''' Load, Apply, OK and Cancel of the AcadiaR2 power-saving form, and the label updates of its
''' controls, as AcadiaPowerSaving has them; every change also refreshes the warning icons.
''' Register fields the register list does not hold (phase 7 and loop 2 phase 3 deltas, low power
''' on disable, driver type) are left as shown.
''' </summary>
Partial Public Class AcadiaR2PowerSaving

    ''' <summary>
    ''' Fills every control from the selected device's register values. It then runs the label and
    ''' layout handlers by hand, so the form opens with text, images and warning icons that match
    ''' those values rather than the designer defaults.
    ''' </summary>
    Private Sub PowerSaving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Trackbar values are taken as raw register codes, and the labels later multiply them by 2
        ' to show amps. A register value of 10 therefore appears as 20 A.
        SetValue(tkbLoop1Phase1Thresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE1_THRESH))
        SetValue(tkbLoop1Phase2Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE2_DELTA))
        SetValue(tkbLoop1Phase3Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE3_DELTA))
        SetValue(tkbLoop1Phase4Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE4_DELTA))
        SetValue(tkbLoop1Phase5Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE5_DELTA))
        SetValue(tkbLoop1Phase6Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE6_DELTA))
        SetValue(tkbLoop2Phase1Thresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_2_PHASE1_THRESH))
        SetValue(tkbLoop2Phase2Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_2_PHASE2_DELTA))
        ' The spin boxes also receive raw register codes. Their ValueChanged handlers turn these
        ' into ns, mV or A for the labels beside them.
        SetValue(nudLoop1OffTimeAdj, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_DE_OFF_TIME_ADJ))
        SetValue(nudLoop1DePw, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_DIODE_EMU_PW))
        SetValue(nudLoop1DeThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_DIODE_EMU_THRESH))
        SetValue(nudLoop1LeTh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_LE_TH))
        SetValue(nudLoop1NiThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_INDUCTOR_NI_THRESH))
        SetValue(nudLoop2OffTimeAdj, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_DE_OFF_TIME_ADJ))
        SetValue(nudLoop2DePw, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_DIODE_EMU_PW))
        SetValue(nudLoop2DeThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_DIODE_EMU_THRESH))
        SetValue(nudLoop2LeTh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_LE_TH))
        SetValue(nudLoop2NiThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_INDUCTOR_NI_THRESH))
        ' Int2Bln turns the register word into the checkbox state, and UpdateRegister turns it
        ' back with Bln2Int, so the two stay a matched pair.
        chkLoop1AutoPsMode.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_AUTO_PS_MODE))
        chkLoop2AutoPsMode.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_AUTO_PS_MODE))
        ' Scroll is raised only by the user, so the threshold labels are filled here.
        tkbLoop1Phase1Thresh_Scroll(Nothing, Nothing)
        ' This one call fills all three loop 2 labels, because the phase 1 handler recomputes
        ' every cumulative sum for the loop.
        tkbLoop2Phase1Thresh_Scroll(Nothing, Nothing)
        ' Called with Nothing for the sender and event arguments, which the handlers never read.
        ' They choose the image and positions from the tri-state button alone, so the layout
        ' matches whichever driver option is checked when the form opens.
        radLoop1Driver_CheckedChanged(Nothing, Nothing)
        radLoop2Driver_CheckedChanged(Nothing, Nothing)
        ' Runs once more after every control holds its loaded value, so the warning icons reflect
        ' the complete state and not the half-filled form seen by the earlier handler calls.
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Shared by Apply and OK. Every field this form manages is stored back first, and a device
    ''' write is attempted only afterwards, so the register list is updated even when no write
    ''' happens.
    ''' </summary>
    Private Sub UpdateRegister()
        ' Trackbar values go back as the same raw codes they were loaded from, without the 2 A
        ' scaling that the labels apply.
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE1_THRESH, tkbLoop1Phase1Thresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE2_DELTA, tkbLoop1Phase2Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE3_DELTA, tkbLoop1Phase3Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE4_DELTA, tkbLoop1Phase4Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE5_DELTA, tkbLoop1Phase5Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_1_PHASE6_DELTA, tkbLoop1Phase6Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_2_PHASE1_THRESH, tkbLoop2Phase1Thresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.LOOP_2_PHASE2_DELTA, tkbLoop2Phase2Delta.Value)
        ' CInt turns the spin box Decimal into the Integer that the register update takes.
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_DE_OFF_TIME_ADJ, CInt(nudLoop1OffTimeAdj.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_DIODE_EMU_PW, CInt(nudLoop1DePw.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_DIODE_EMU_THRESH, CInt(nudLoop1DeThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_LE_TH, CInt(nudLoop1LeTh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_INDUCTOR_NI_THRESH, CInt(nudLoop1NiThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_DE_OFF_TIME_ADJ, CInt(nudLoop2OffTimeAdj.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_DIODE_EMU_PW, CInt(nudLoop2DePw.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_DIODE_EMU_THRESH, CInt(nudLoop2DeThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_LE_TH, CInt(nudLoop2LeTh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_INDUCTOR_NI_THRESH, CInt(nudLoop2NiThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_AUTO_PS_MODE, Bln2Int(chkLoop1AutoPsMode.Checked))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_AUTO_PS_MODE, Bln2Int(chkLoop2AutoPsMode.Checked))

        ' Two conditions gate the write: the selected device's i2cOK must be 2, and the status
        ' strip must not already be orange. Orange marks a write in progress, so a call made while
        ' it is orange skips the device write, though it has already stored the values above.
        If Device(SelectedDeviceIndex).i2cOK = 2 And tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            ' i2cWriteAcadiaDevice takes no arguments, and its return code chooses the status
            ' text. 0 shows Ready in black, -1 points to the USB cable, and any other code points
            ' to device power or the I2C address, both in red.
            Select Case i2cWriteAcadiaDevice()
                Case 0
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                Case -1
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Case Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
            End Select
            ' Going back to white clears the in-progress mark set above, whatever the write
            ' returned.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Apply stores the values and writes them, but keeps the form open for further edits.
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The values are stored before Close, so the write has finished by the time the form goes
        ' away.
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without calling UpdateRegister, so control changes made since the last Apply
        ' never reach the register list.
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help topic for dynamic phase control and changes no control or register.
        LaunchHelpFile(AcadiaR2HelpDocuments.PowerSavingDynamicPhaseControl)
    End Sub

#Region "Loop 1 Change Events"

    ''' <summary>
    ''' Every loop 1 label is a running sum that starts at the phase 1 threshold, so this handler
    ''' must rewrite all seven labels, not just its own.
    ''' </summary>
    Private Sub tkbLoop1Phase1Thresh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase1Thresh.Scroll
        ' The phase 1 label shows the threshold alone at 2 A per step, so a value of 10 shows 20
        ' A.
        lblLoop1Phase1Thresh.Text = (tkbLoop1Phase1Thresh.Value * 2).ToString + " A"
        lblLoop1Phase2Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value) * 2).ToString + " A"
        lblLoop1Phase3Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value) * 2).ToString + " A"
        lblLoop1Phase4Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value) * 2).ToString + " A"
        lblLoop1Phase5Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * 2).ToString + " A"
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Phase 1's label does not depend on the phase 2 delta, so it is left alone, and labels 2
    ''' through 7 are rewritten.
    ''' </summary>
    Private Sub tkbLoop1Phase2Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase2Delta.Scroll
        lblLoop1Phase2Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value) * 2).ToString + " A"
        lblLoop1Phase3Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value) * 2).ToString + " A"
        lblLoop1Phase4Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value) * 2).ToString + " A"
        lblLoop1Phase5Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * 2).ToString + " A"
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Labels 1 and 2 do not include the phase 3 delta, so only labels 3 to 7 are recomputed.
    ''' </summary>
    Private Sub tkbLoop1Phase3Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase3Delta.Scroll
        lblLoop1Phase3Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value) * 2).ToString + " A"
        lblLoop1Phase4Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value) * 2).ToString + " A"
        lblLoop1Phase5Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * 2).ToString + " A"
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
        CheckWarnings()
    End Sub

    Private Sub tkbLoop1Phase4Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase4Delta.Scroll
        ' Each phase threshold is cumulative: the phase 1 threshold plus every delta up to that
        ' phase, at 2 A per step. For example, threshold 5 and deltas 3 and 2 show phase 3 at (5 +
        ' 3 + 2) * 2 = 20 A. Changing one delta therefore rewrites its own label and every later
        ' one.
        lblLoop1Phase4Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value) * 2).ToString + " A"
        lblLoop1Phase5Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * 2).ToString + " A"
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Only labels 5 to 7 contain the phase 5 delta, so only they change.
    ''' </summary>
    Private Sub tkbLoop1Phase5Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase5Delta.Scroll
        lblLoop1Phase5Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value) * 2).ToString + " A"
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Changing the phase 6 delta also sets the phase 7 delta to the same value, two lines below.
    ''' </summary>
    Private Sub tkbLoop1Phase6Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase6Delta.Scroll
        lblLoop1Phase6Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        ' This sum adds the phase 6 delta twice, which equals the phase 7 sum once the next line
        ' gives phase 7 the same delta as phase 6.
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase6Delta.Value) * 2).ToString + " A"
        ' Phase 7 is given the phase 6 delta so the two stay equal, and the phase 7 label was
        ' already written with that value on the line above.
        SetValue(tkbLoop1Phase7Delta, tkbLoop1Phase6Delta.Value)
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Phase 7 is the last link in the chain, so only its own label needs updating.
    ''' </summary>
    Private Sub tkbLoop1Phase7Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase7Delta.Scroll
        lblLoop1Phase7Delta.Text = ((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value + tkbLoop1Phase3Delta.Value + tkbLoop1Phase4Delta.Value + tkbLoop1Phase5Delta.Value + tkbLoop1Phase6Delta.Value + tkbLoop1Phase7Delta.Value) * 2).ToString + " A"
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' The register code is shown as a time, converted to Double and scaled by 62.5 ns per step, so
    ''' 5 shows 312.5 ns.
    ''' </summary>
    Private Sub nudLoop1OffTimeAdj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1OffTimeAdj.ValueChanged
        ' Each step is 62.5 ns. For example, 4 gives 250 ns.
        lblLoop1OffTimeAdj.Text = (CType(nudLoop1OffTimeAdj.Value, Double) * 62.5).ToString + " ns"
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Shows the diode emulation pulse width that the spin box code gives at the loop's current
    ''' input and output voltages.
    ''' </summary>
    Private Sub nudLoop1DePw_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1DePw.ValueChanged
        Dim slope As Single
        Dim deGain As Single
        Dim deGain4bit As String

        ' Index 2 of the loop entry supplies Vout and index 0 supplies Vin. Both are re-read on
        ' every change, so the label follows the current device selection.
        loop1Vout = Device(SelectedDeviceIndex).LoopNumber(0)(2)
        loop1Vin = Device(SelectedDeviceIndex).LoopNumber(0)(0)
        ' The configured spin box voltages replace the device readings only when both readings are
        ' zero. A zero Vin with a non-zero Vout is kept as read.
        If loop1Vin = 0 And loop1Vout = 0 Then
            ' These configured values come from the same loop entry, so the fallback still
            ' describes loop 1.
            loop1Vin = Device(SelectedDeviceIndex).LoopNumber(0).nudVin
            loop1Vout = Device(SelectedDeviceIndex).LoopNumber(0).nudVout
        End If
        ' The byte conversion fails with an overflow when the spin box value plus 6 falls outside
        ' 0 to 255, so the control's range must stay within -6 to 249.
        deGain4bit = Byte2Bin(CType(nudLoop1DePw.Value + 6, Byte)).ToString
        ' The substrings assume an 8-character string from Byte2Bin. The last two characters are
        ' the multiplier and the two before them the power of two, so slope = 4 + m * 2^e. For
        ' example, m = 2 and e = 1 give 8.
        slope = 4 + Bin2Int(deGain4bit.Substring(6, 2), False) * 2 ^ Bin2Int(deGain4bit.Substring(4, 2), False)
        ' For example, slope 8, Vout 1.0 and Vin 12 give 8 * 1 / 12 * 160 = 106.67 ns.
        deGain = slope * Math.Sqrt(loop1Vout) / (loop1Vin) * 160
        ' Two decimals are kept, so 106.666 is shown as 106.67 ns.
        lblLoop1DePw.Text = Format(deGain, "0.00") + " ns"
        CheckWarnings()
    End Sub

    Private Sub nudLoop1DeThresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1DeThresh.ValueChanged
        ' Each step is 3 mV. For example, 10 gives 30 mV.
        lblLoop1DeThresh.Text = (nudLoop1DeThresh.Value * 3).ToString + " mV"
        ' As in every handler here, the warning icons are re-evaluated after the label changes, so
        ' a value the user edits is checked at once.
        CheckWarnings()
    End Sub

    Private Sub nudLoop1LeTh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1LeTh.ValueChanged
        ' Code 15 is reserved for disabled. Other codes map to (n + 2) * 4 mV, so 0 gives 8 mV and
        ' 14 gives 64 mV.
        If nudLoop1LeTh.Value = 15 Then
            ' Code 15 is tested first, so it never reaches the mV formula, which would otherwise
            ' give (15 + 2) * 4 = 68 mV.
            lblLoop1LeTh.Text = "Disabled"
        Else
            lblLoop1LeTh.Text = ((nudLoop1LeTh.Value + 2) * 4).ToString + " mV"
        End If
        CheckWarnings()
    End Sub

    Private Sub nudLoop1NiThresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1NiThresh.ValueChanged
        ' Each step is 0.25 A. For example, 6 gives 1.5 A.
        lblLoop1NiThresh.Text = (CType(nudLoop1NiThresh.Value, Double) * 0.25).ToString + " A"
        CheckWarnings()
    End Sub


#End Region

#Region "Loop 2 change events"

    ''' <summary>
    ''' Phase 1 is the base of every loop 2 sum, so all three labels are recomputed.
    ''' </summary>
    Private Sub tkbLoop2Phase1Thresh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop2Phase1Thresh.Scroll
        ' Threshold 5 with deltas 3 and 2 shows 10, 16 and 20 A across the three labels.
        lblLoop2Phase1Thresh.Text = (tkbLoop2Phase1Thresh.Value * 2).ToString + " A"
        lblLoop2Phase2Delta.Text = ((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value) * 2).ToString + " A"
        lblLoop2Phase3Delta.Text = ((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value + tkbLoop2Phase3Delta.Value) * 2).ToString + " A"
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' The phase 2 delta is part of both later sums, so labels 2 and 3 are rewritten and the phase
    ''' 1 label is left as it is.
    ''' </summary>
    Private Sub tkbLoop2Phase2Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop2Phase2Delta.Scroll
        lblLoop2Phase2Delta.Text = ((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value) * 2).ToString + " A"
        lblLoop2Phase3Delta.Text = ((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value + tkbLoop2Phase3Delta.Value) * 2).ToString + " A"
        CheckWarnings()
    End Sub

    Private Sub tkbLoop2Phase3Delta_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tkbLoop2Phase3Delta.Scroll
        ' Only the phase 3 label depends on this trackbar, so it is the only one recomputed.
        lblLoop2Phase3Delta.Text = ((tkbLoop2Phase1Thresh.Value + tkbLoop2Phase2Delta.Value + tkbLoop2Phase3Delta.Value) * 2).ToString + " A"
        CheckWarnings()
    End Sub

    Private Sub nudLoop2OffTimeAdj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2OffTimeAdj.ValueChanged
        ' Uses the same 62.5 ns step as loop 1, so a code of 8 shows 500 ns.
        lblLoop2OffTimeAdj.Text = (CType(nudLoop2OffTimeAdj.Value, Double) * 62.5).ToString + " ns"
        CheckWarnings()
    End Sub

    Private Sub nudLoop2DePw_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2DePw.ValueChanged
        Dim slope As Single
        Dim deGain As Single
        Dim deGain4bit As String
        ' Loop 2 reads loop entry 1 where loop 1 reads entry 0, and the rest of the calculation is
        ' the same.
        loop2Vout = Device(SelectedDeviceIndex).LoopNumber(1)(2)
        loop2Vin = Device(SelectedDeviceIndex).LoopNumber(1)(0)
        ' Building the bit string before the voltage fallback is harmless because the two steps
        ' use no common values.
        deGain4bit = Byte2Bin(CType(nudLoop2DePw.Value + 6, Byte)).ToString
        ' The fallback rule matches loop 1: the spin box voltages are used only when both readings
        ' are zero.
        If loop2Vin = 0 And loop2Vout = 0 Then
            loop2Vin = Device(SelectedDeviceIndex).LoopNumber(1).nudVin
            loop2Vout = Device(SelectedDeviceIndex).LoopNumber(1).nudVout
        End If
        ' The slope is decoded as for loop 1, from the byte of the spin box value plus 6, so the
        ' same -6 to 249 range applies.
        slope = 4 + Bin2Int(deGain4bit.Substring(6, 2), False) * 2 ^ Bin2Int(deGain4bit.Substring(4, 2), False)
        ' The output voltage enters under a square root. Slope 8, Vout 1.44 and Vin 12 give 8 *
        ' 1.2 / 12 * 160 = 128.00 ns.
        deGain = slope * Math.Sqrt(loop2Vout) / (loop2Vin) * 160
        lblLoop2DePw.Text = Format(deGain, "0.00") + " ns"
        CheckWarnings()
    End Sub

    Private Sub nudLoop2DeThresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2DeThresh.ValueChanged
        ' Each step is 3 mV, so 20 shows 60 mV.
        lblLoop2DeThresh.Text = (nudLoop2DeThresh.Value * 3).ToString + " mV"
        CheckWarnings()
    End Sub

    Private Sub nudLoop2LeTh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2LeTh.ValueChanged
        ' Code 15 means disabled, and other codes give (n + 2) * 4 mV, the same as loop 1.
        If nudLoop2LeTh.Value = 15 Then
            lblLoop2LeTh.Text = "Disabled"
        Else
            ' A code of 5 shows (5 + 2) * 4 = 28 mV.
            lblLoop2LeTh.Text = ((nudLoop2LeTh.Value + 2) * 4).ToString + " mV"
        End If
        CheckWarnings()
    End Sub

    Private Sub nudLoop2NiThresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2NiThresh.ValueChanged
        ' Each step is 0.25 A, so 10 shows 2.5 A.
        lblLoop2NiThresh.Text = (CType(nudLoop2NiThresh.Value, Double) * 0.25).ToString + " A"
        CheckWarnings()
    End Sub


#End Region

#Region "measurements"

    ''' <summary>
    ''' One handler serves both loop 1 driver radio buttons. Load also calls it directly to set the
    ''' initial layout.
    ''' </summary>
    Private Sub radLoop1Driver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoop1ActiveTriLevel.CheckedChanged, radLoop1TriState.CheckedChanged
        ' The coordinates move the pulse-on label, spin box and value label so they sit over the
        ' matching spot in each diagram image. The image and the positions must change together.
        If radLoop1TriState.Checked = True Then
            ' With the tri-state driver checked, the form shows the tri-state diagram and uses the
            ' higher set of positions.
            grpLoop1DE.BackgroundImage = My.Resources.DE_TriState
            lblLoop1PulseOn.Location = New Point(141, 40)
            nudLoop1DePw.Location = New Point(144, 58)
            lblLoop1DePw.Location = New Point(165, 61)
        Else
            ' Any state in which tri-state is not checked uses the active tri-level diagram,
            ' including the case where neither button is checked.
            grpLoop1DE.BackgroundImage = My.Resources.DE_ATL
            lblLoop1PulseOn.Location = New Point(117, 59)
            nudLoop1DePw.Location = New Point(144, 77)
            lblLoop1DePw.Location = New Point(165, 77)
        End If
        ' The warnings are re-evaluated after the layout change.
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Both radio buttons raise this event on a switch, one unchecking and one checking. The result
    ''' depends only on the tri-state button, so running it twice gives the same layout.
    ''' </summary>
    Private Sub radLoop2Driver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoop2ActiveTriLevel.CheckedChanged, radLoop2TriState.CheckedChanged
        ' Uses the same images and positions as loop 1, applied to the loop 2 group and its
        ' controls.
        If radLoop2TriState.Checked = True Then
            grpLoop2DE.BackgroundImage = My.Resources.DE_TriState
            lblLoop2PulseOn.Location = New Point(141, 40)
            nudLoop2DePw.Location = New Point(144, 58)
            lblLoop2DePw.Location = New Point(165, 61)
        Else
            grpLoop2DE.BackgroundImage = My.Resources.DE_ATL
            lblLoop2PulseOn.Location = New Point(117, 59)
            nudLoop2DePw.Location = New Point(144, 77)
            lblLoop2DePw.Location = New Point(165, 77)
        End If
        CheckWarnings()
    End Sub
#End Region

End Class
