''' <summary>
''' Load, Apply, OK and Cancel of the power-saving form: the controls show the loop registers of
''' the device image, and Apply writes them back to the image and, with the link up, to the chip.
''' Register fields the register list does not hold (phase 7 and loop 2 phase 3 deltas, low power
''' on disable, driver type) are left as shown.
''' </summary>
Partial Public Class AcadiaPowerSaving

    ''' <summary>
    ''' Reads each control's value from the device image at SelectedDeviceIndex, not from the chip.
    ''' Registers with the L0_ prefix feed the Loop1 controls and L1_ feed the Loop2 controls.
    ''' UpdateRegister writes the same set back, so loading and then applying with no edits leaves
    ''' these registers unchanged.
    ''' </summary>
    Private Sub PowerSaving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetValue(tkbLoop1Phase1Thresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE1_THRESH))
        SetValue(tkbLoop1Phase2Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE2_DELTA))
        SetValue(tkbLoop1Phase3Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE3_DELTA))
        SetValue(tkbLoop1Phase4Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE4_DELTA))
        SetValue(tkbLoop1Phase5Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE5_DELTA))
        SetValue(tkbLoop1Phase6Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE6_DELTA))
        SetValue(tkbLoop2Phase1Thresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_2_PHASE1_THRESH))
        SetValue(tkbLoop2Phase2Delta, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_2_PHASE2_DELTA))
        ' Numeric up-downs take the same word register values as the track bars above, through the
        ' same SetValue helper.
        SetValue(nudLoop1OffTimeAdj, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_DE_OFF_TIME_ADJ))
        SetValue(nudLoop1DePw, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_DIODE_EMU_PW))
        SetValue(nudLoop1DeThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_DIODE_EMU_THRESH))
        SetValue(nudLoop1LeTh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_LE_TH))
        SetValue(nudLoop1NiThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_INDUCTOR_NI_THRESH))
        SetValue(nudLoop2OffTimeAdj, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_DE_OFF_TIME_ADJ))
        SetValue(nudLoop2DePw, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_DIODE_EMU_PW))
        SetValue(nudLoop2DeThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_DIODE_EMU_THRESH))
        SetValue(nudLoop2LeTh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_LE_TH))
        SetValue(nudLoop2NiThresh, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_INDUCTOR_NI_THRESH))
        ' Int2Bln turns the register word into the checkbox state. Bln2Int in UpdateRegister turns
        ' it back.
        chkLoop1AutoPsMode.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_AUTO_PS_MODE))
        chkLoop2AutoPsMode.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_AUTO_PS_MODE))
        ' Scroll is raised only by the user, so the threshold labels are filled here.
        tkbLoop1Phase1Thresh_Scroll(Nothing, Nothing)
        ' This relies on both track bars having been set above, so the loop 2 label shows the
        ' loaded threshold and not the designer default.
        tkbLoop2Phase1Thresh_Scroll(Nothing, Nothing)
        ' Called once with Nothing arguments, like the Scroll handlers, so whatever these handlers
        ' derive from the driver radio buttons matches the form at load. Both handlers must
        ' therefore accept a null sender and event args.
        radLoop1Driver_CheckedChanged(Nothing, Nothing)
        radLoop2Driver_CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes every control back into the device image first. The chip is written only afterwards,
    ''' so a failed or skipped chip write still leaves the image holding the form's values.
    ''' </summary>
    Private Sub UpdateRegister()
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE1_THRESH, tkbLoop1Phase1Thresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE2_DELTA, tkbLoop1Phase2Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE3_DELTA, tkbLoop1Phase3Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE4_DELTA, tkbLoop1Phase4Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE5_DELTA, tkbLoop1Phase5Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE6_DELTA, tkbLoop1Phase6Delta.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_2_PHASE1_THRESH, tkbLoop2Phase1Thresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_2_PHASE2_DELTA, tkbLoop2Phase2Delta.Value)
        ' NumericUpDown.Value is a Decimal. CInt converts it and rounds any fraction to the
        ' nearest integer, with ties going to even.
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_DE_OFF_TIME_ADJ, CInt(nudLoop1OffTimeAdj.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_DIODE_EMU_PW, CInt(nudLoop1DePw.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_DIODE_EMU_THRESH, CInt(nudLoop1DeThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_LE_TH, CInt(nudLoop1LeTh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_INDUCTOR_NI_THRESH, CInt(nudLoop1NiThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_DE_OFF_TIME_ADJ, CInt(nudLoop2OffTimeAdj.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_DIODE_EMU_PW, CInt(nudLoop2DePw.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_DIODE_EMU_THRESH, CInt(nudLoop2DeThresh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_LE_TH, CInt(nudLoop2LeTh.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_INDUCTOR_NI_THRESH, CInt(nudLoop2NiThresh.Value))
        ' Stores 1 or 0 from the checkbox, the inverse of Int2Bln at load.
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_AUTO_PS_MODE, Bln2Int(chkLoop1AutoPsMode.Checked))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_AUTO_PS_MODE, Bln2Int(chkLoop2AutoPsMode.Checked))

        ' An orange status background works as a busy mark: it is set before the write and cleared
        ' to white after. A call arriving while it is orange writes only the image. With i2cOK at
        ' any value other than 2, the image is updated and no chip write is tried. The VB And
        ' evaluates both sides, but both are plain reads.
        If Device(SelectedDeviceIndex).i2cOK = 2 And tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            ' The result picks the status message: 0 gives Ready, -1 gives the USB cable message,
            ' and any other value gives the device supply and i2c address message.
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
            ' Clearing the busy mark happens whatever the result, while the status text and colour
            ' from the Select stay visible.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Apply keeps the form open, so it can be pressed repeatedly. Each press rewrites the whole
    ''' register set.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The write completes, including any chip write, before the form closes.
        UpdateRegister()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without calling UpdateRegister, so edits made since the last Apply never reach the
    ''' image or the chip.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
