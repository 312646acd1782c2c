''' <summary>
''' Load, Apply, OK and Cancel of the AcadieR0 power-saving form: the controls show the power
''' saving registers of the device image, and Apply writes them back to the image and, with the
''' link up, to the chip. Controls with no register of their own (phase 7 and loop 2 phase 3
''' deltas, which follow the phase 6 and loop 2 phase 2 deltas, low power on disable, driver type)
''' are left as shown.
''' </summary>
Partial Public Class AcadieR0PowerSaving

    ''' <summary>
    ''' Load reads each power-saving register of the selected device from the register image into
    ''' its control, then fills the threshold labels by calling the Scroll handlers directly. The
    ''' loop 1 labels update as a chain: the phase 1 handler calls the phase 2 handler, which calls
    ''' the phase 3 handler in the control events code, and that one refreshes phases 3 through 7.
    ''' UpdateRegister goes the other way, writing every control back to the image, and sends the
    ''' image to the chip only when i2cOK is 2 and no write is already marked in progress. Apply and
    ''' OK share UpdateRegister, and Cancel closes without writing.
    ''' </summary>
    Private Sub PowerSaving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim r As AcadieR0RegisterList.AcadieR0RegisterClass = AcadieR0RegisterList.AcadieR0
        ' Setting SelectedIndex raises SelectedIndexChanged, which sets iPhaseThreshScale. The
        ' label refresh at the end of this method relies on the scale already being set.
        cboPhaseCurrentThreshScale.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, r.PHASE_CURRENT_THRESH_SCALE)
        SetValue(tkbLoop1Phase1Thresh, GetWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE1_THRESH))
        SetValue(tkbLoop1Phase2Delta, GetWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE2_DELTA))
        SetValue(tkbLoop1Phase3Delta, GetWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE3_DELTA))
        SetValue(tkbLoop1Phase4Delta, GetWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE4_DELTA))
        SetValue(tkbLoop1Phase5Delta, GetWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE5_DELTA))
        SetValue(tkbLoop1Phase6Delta, GetWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE6_DELTA))
        SetValue(tkbLoop1Phase7Delta, GetWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE6_DELTA))
        SetValue(tkbLoop2Phase1Thresh, GetWordRegisterValue(SelectedDeviceIndex, r.LOOP_2_PHASE1_THRESH))
        SetValue(tkbLoop2Phase2Delta, GetWordRegisterValue(SelectedDeviceIndex, r.LOOP_2_PHASE2_DELTA))
        SetValue(tkbLoop2Phase3Delta, GetWordRegisterValue(SelectedDeviceIndex, r.LOOP_2_PHASE2_DELTA))
        ' The spin box labels get no explicit refresh here, unlike the track bar labels below.
        SetValue(nudLoop1OffTimeAdj, GetWordRegisterValue(SelectedDeviceIndex, r.L0_DE_OFF_TIME_ADJ))
        SetValue(nudLoop1DePw, GetWordRegisterValue(SelectedDeviceIndex, r.L0_DIODE_EMU_PW))
        SetValue(nudLoop1DeThresh, GetWordRegisterValue(SelectedDeviceIndex, r.L0_DIODE_EMU_THRESH))
        SetValue(nudLoop1LeTh, GetWordRegisterValue(SelectedDeviceIndex, r.L0_LE_TH))
        SetValue(nudLoop1NiThresh, GetWordRegisterValue(SelectedDeviceIndex, r.L0_INDUCTOR_NI_THRESH))
        SetValue(nudLoop2OffTimeAdj, GetWordRegisterValue(SelectedDeviceIndex, r.L1_DE_OFF_TIME_ADJ))
        SetValue(nudLoop2DePw, GetWordRegisterValue(SelectedDeviceIndex, r.L1_DIODE_EMU_PW))
        SetValue(nudLoop2DeThresh, GetWordRegisterValue(SelectedDeviceIndex, r.L1_DIODE_EMU_THRESH))
        SetValue(nudLoop2LeTh, GetWordRegisterValue(SelectedDeviceIndex, r.L1_LE_TH))
        SetValue(nudLoop2NiThresh, GetWordRegisterValue(SelectedDeviceIndex, r.L1_INDUCTOR_NI_THRESH))
        chkLoop1AutoPsMode.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, r.L0_AUTO_PS_MODE))
        chkLoop2AutoPsMode.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, r.L1_AUTO_PS_MODE))
        ' Scroll is raised only by the user, so the threshold labels are filled here.
        tkbLoop1Phase1Thresh_Scroll(Nothing, Nothing)
        tkbLoop2Phase1Thresh_Scroll(Nothing, Nothing)
    End Sub

    Private Sub tkbLoop1Phase1Thresh_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase1Thresh.Scroll
        ' The phase 1 label is the threshold alone times the scale, so a value of 5 with scale 2
        ' shows 10 A. The call then passes sender and e through, which are Nothing during Load.
        lblLoop1Phase1Thresh.Text = CStr(tkbLoop1Phase1Thresh.Value * iPhaseThreshScale) & " A"
        tkbLoop1Phase2Delta_Scroll(sender, e)
    End Sub

    Private Sub tkbLoop1Phase2Delta_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbLoop1Phase2Delta.Scroll
        ' The phase 2 label adds its delta to the phase 1 threshold, so 5 + 3 with scale 4 shows
        ' 32 A. The next call continues the chain into phases 3 to 7.
        lblLoop1Phase2Delta.Text = CStr((tkbLoop1Phase1Thresh.Value + tkbLoop1Phase2Delta.Value) * iPhaseThreshScale) & " A"
        tkbLoop1Phase3Delta_Scroll(sender, e)
    End Sub

    Private Sub UpdateRegister()
        Dim r As AcadieR0RegisterList.AcadieR0RegisterClass = AcadieR0RegisterList.AcadieR0
        ' Math.Max turns "no selection" (-1) into 0, so the register never receives a negative
        ' index.
        UpdateWordRegisterValue(SelectedDeviceIndex, r.PHASE_CURRENT_THRESH_SCALE, Math.Max(cboPhaseCurrentThreshScale.SelectedIndex, 0))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE1_THRESH, tkbLoop1Phase1Thresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE2_DELTA, tkbLoop1Phase2Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE3_DELTA, tkbLoop1Phase3Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE4_DELTA, tkbLoop1Phase4Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE5_DELTA, tkbLoop1Phase5Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, r.LOOP_1_PHASE6_DELTA, tkbLoop1Phase6Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, r.LOOP_2_PHASE1_THRESH, tkbLoop2Phase1Thresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, r.LOOP_2_PHASE2_DELTA, tkbLoop2Phase2Delta.Value)
        ' Spin box values are Decimal, so CInt converts each one to an integer before it is
        ' written to the word register.
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L0_DE_OFF_TIME_ADJ, CInt(nudLoop1OffTimeAdj.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L0_DIODE_EMU_PW, CInt(nudLoop1DePw.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L0_DIODE_EMU_THRESH, CInt(nudLoop1DeThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L0_LE_TH, CInt(nudLoop1LeTh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L0_INDUCTOR_NI_THRESH, CInt(nudLoop1NiThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L1_DE_OFF_TIME_ADJ, CInt(nudLoop2OffTimeAdj.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L1_DIODE_EMU_PW, CInt(nudLoop2DePw.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L1_DIODE_EMU_THRESH, CInt(nudLoop2DeThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L1_LE_TH, CInt(nudLoop2LeTh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L1_INDUCTOR_NI_THRESH, CInt(nudLoop2NiThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L0_AUTO_PS_MODE, Bln2Int(chkLoop1AutoPsMode.Checked))
        UpdateWordRegisterValue(SelectedDeviceIndex, r.L1_AUTO_PS_MODE, Bln2Int(chkLoop2AutoPsMode.Checked))

        ' The orange back color marks a chip write in progress. While it is set, this block is
        ' skipped, so only the image is updated and a second write cannot start.
        If Device(SelectedDeviceIndex).i2cOK = 2 And tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            ' A result of 0 means success and -1 points to the USB link. Any other value points to
            ' the device supply or the i2c address. The status text stays on screen after the
            ' color is reset.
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
            ' The color goes back to white after every result, success or failure, so the next
            ' Apply can write again.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The values are written before Close, so they reach the image and the chip while the
        ' controls still hold them.
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' No write happens here, so the image keeps whatever the last Apply stored. Changes made
        ' since then are dropped.
        Me.Close()
    End Sub

End Class
