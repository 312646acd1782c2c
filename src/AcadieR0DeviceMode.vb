''' <summary>
''' Dialog that shows and edits the selected device's voltage-regulator protocol, the VID step size
''' of each loop, and whether each loop's output is controlled over SVID or PMBus. On load it reads
''' register values through UsbCommandModule for GlobalVariables.SelectedDeviceIndex and checks the
''' matching radio buttons. Apply and OK run SaveSettings, which turns the radio choices back into
''' register writes and sets the DeviceMode and VRMode strings on the selected
''' GlobalVariables.Device entry. They then run UpdateRegister, which sends the device write and
''' reports the result on the main form's status strip. The write call takes no arguments, so the
''' save steps run first to set the values it works from; Cancel only closes.
''' </summary>
Public Class AcadieR0DeviceMode

    ''' <summary>
    ''' Only reads registers and sets radios; nothing reaches the device until Apply or OK. Loop 1
    ''' on the form maps to the L0_ registers and loop 2 to the L1_ registers.
    ''' </summary>
    Private Sub DeviceModeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim loop1VIDstep, loop2VIDstep, vrsvimode, vr13hcenable As Integer
        Dim loop1SVIDorPMBUS, loop2SVIDorPMBUS As Integer

        vrsvimode = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_PROTOCOL_ID)
        loop1VIDstep = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_VID_STEP_SEL)
        loop2VIDstep = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_VID_STEP_SEL)
        ' Only loop 0's HC-active flag is read, so the L1 flag plays no part in choosing between
        ' VR13 and VR13HC.
        vr13hcenable = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_VR13_HC_ACTIVE)

        ' Protocol codes map 1 to VR12, 2 to VR12.5, 4 or 7 to the VR13 family and 5 to IMVP8.
        ' Code 7 is accepted here, but SaveVRMode writes 4 for both VR13 choices, so a device that
        ' reads 7 will read 4 after Apply.
        Select Case vrsvimode
            Case 1
                radVR12.Checked = True
            Case 2
                radVR125.Checked = True
            Case 4, 7
                ' Example: protocol 4 with L0_VR13_HC_ACTIVE at 1 selects VR13HC; with 0 or any
                ' other value it selects VR13.
                If (vr13hcenable = 1) Then
                    radVR13HC.Checked = True
                Else
                    radVR13.Checked = True
                End If

            Case 5
                radIMVP8.Checked = True
            ' Unknown codes fall back to the VR13 radio and warn. The device keeps its odd value
            ' until Apply or OK, which then writes 4 and clears both HC-active flags.
            Case Else
                radVR13.Checked = True
                MsgBox("VR mode registers have incorrect settings. Please click Apply to update.")
        End Select

        ' Zero selects the 5 step and any nonzero value, not just 1, selects the 10 step.
        ' SaveVIDStep writes back from the radio state, so an unexpected value such as 3 is
        ' replaced on Apply.
        If (loop1VIDstep = 0) Then
            radLoop1VID5.Checked = True
        Else
            radLoop1VID10.Checked = True
        End If

        If (loop2VIDstep = 0) Then
            radLoop2VID5.Checked = True
        Else
            radLoop2VID10.Checked = True
        End If

        loop1SVIDorPMBUS = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SEL_SVID_OR_PMBUS)
        ' Only 0 and 1 are handled. Any other value checks neither radio in this code, so the
        ' form's starting radio state is left as it was.
        Select Case loop1SVIDorPMBUS
            Case 0
                radSVIDLoop1.Checked = True
            Case 1
                radPMBusLoop1.Checked = True
        End Select

        loop2SVIDorPMBUS = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SEL_SVID_OR_PMBUS)
        Select Case loop2SVIDorPMBUS
            Case 0
                radSVIDLoop2.Checked = True
            Case 1
                radPMBusLoop2.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Runs the same save-then-send sequence as OK but keeps the dialog open.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without saving. Load wrote nothing, so the device and GlobalVariables keep their
    ''' state, including anything sent by an earlier Apply.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each step writes its own set of registers, so together they cover all three radio groups
    ''' before UpdateRegister sends anything.
    ''' </summary>
    Private Sub SaveSettings()
        SaveVRMode()
        SaveVIDStep()
        SaveVOUTControl()
    End Sub

    ''' <summary>
    ''' Two If chains each take one branch from the VR radios. The first sets the protocol code, the
    ''' VRMode string and the VR13 high-current flags. The second sets the pad, pull-up, PS4 and
    ''' alert registers. If no VR radio is checked, only DeviceMode and the pad mode are set.
    ''' </summary>
    Private Sub SaveVRMode()
        ' DeviceMode is set to "Intel" whichever mode is chosen. The pad output mode is written as
        ' 0 here and again in every branch of the second chain.
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).DeviceMode = "Intel"
        UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.D2P_SVID_PAD_OUTPUT_MODE, 0)
        If radVR12.Checked Then
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.0"
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_PROTOCOL_ID, 1)

        ElseIf radVR125.Checked Then
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.5"
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_PROTOCOL_ID, 2)

        ElseIf radVR13.Checked Then
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR13.0"
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_PROTOCOL_ID, 4)
            ' Plain VR13 clears HC-active on both loops but leaves the HC-support flags unchanged.
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_VR13_HC_ACTIVE, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_VR13_HC_ACTIVE, 0)
        ElseIf radVR13HC.Checked Then
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR13HC"
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_PROTOCOL_ID, 4)
            ' VR13HC sets both the support and active flags on both loops. Load uses the L0 active
            ' flag to restore this choice the next time the form opens.
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_VR13_HC_SUPPORT, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_VR13_HC_SUPPORT, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_VR13_HC_ACTIVE, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_VR13_HC_ACTIVE, 1)
        ElseIf radIMVP8.Checked Then
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "IMVP8"
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_PROTOCOL_ID, 5)
        End If


        ' This second chain sets the SVID pad, pull-up and alert registers for each mode. Its
        ' VRMode strings repeat the ones set above, and VRMode stays "VR13HC" for VR13HC.
        If Me.radVR12.Checked Then

            ' VR12 differs from every other mode only by writing 0 to the startup-alert,
            ' decay-alert and PS-disable-in-DVID registers. The other three branches write 1 there
            ' and are otherwise identical.
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_CLK_DATA_PULLUP_EN, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_ALERT_PULLUP_EN, 0)
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.0"

            'PS4 must be in PWM
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PS4_DVID_OR_DECAY, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PS4_ENABLE, 0)

            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_ON_0V, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_ON_0V, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_ON_STARTUP, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_ON_STARTUP, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_IN_DECAY, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_IN_DECAY, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_DISABLE_PS_IN_DVID, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_DVID_DELAY, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_DVID_DELAY, 0)

        ElseIf Me.radVR125.Checked Then
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_CLK_DATA_PULLUP_EN, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_ALERT_PULLUP_EN, 0)
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.5"

            'PS4 must be in PWM
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PS4_DVID_OR_DECAY, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PS4_ENABLE, 0)

            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_ON_0V, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_ON_0V, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_ON_STARTUP, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_ON_STARTUP, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_IN_DECAY, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_IN_DECAY, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_DISABLE_PS_IN_DVID, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_DVID_DELAY, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_DVID_DELAY, 0)

        ElseIf Me.radVR13.Checked Or Me.radVR13HC.Checked() Then
            ' VR13 and VR13HC share these register values. Or evaluates both Checked reads, which
            ' is harmless because they only read state.
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_CLK_DATA_PULLUP_EN, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_ALERT_PULLUP_EN, 0)
            If Me.radVR13.Checked Then GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR13.0"

            'PS4 must be in PWM
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PS4_DVID_OR_DECAY, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PS4_ENABLE, 0)

            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_ON_0V, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_ON_0V, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_ON_STARTUP, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_ON_STARTUP, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_IN_DECAY, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_IN_DECAY, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_DISABLE_PS_IN_DVID, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_DVID_DELAY, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_DVID_DELAY, 0)

        ElseIf Me.radIMVP8.Checked Then
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_CLK_DATA_PULLUP_EN, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_ALERT_PULLUP_EN, 0)
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "IMVP8"

            'PS4 must be in PWM
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PS4_DVID_OR_DECAY, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PS4_ENABLE, 0)

            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_ON_0V, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_ON_0V, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_ON_STARTUP, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_ON_STARTUP, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_ALERT_IN_DECAY, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_ALERT_IN_DECAY, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.SVID_DISABLE_PS_IN_DVID, 1)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_DVID_DELAY, 0)
            UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_DVID_DELAY, 0)
        End If
    End Sub

    Private Sub SaveVIDStep()
        ' Only the 10-step radio is read. Load treats 0 as the 5 step, so the two agree as long as
        ' Bln2Int gives 0 for False.
        UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SVID_VID_STEP_SEL, UtilityModule.Bln2Int(radLoop1VID10.Checked))
        UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SVID_VID_STEP_SEL, UtilityModule.Bln2Int(radLoop2VID10.Checked))
    End Sub

    Private Sub SaveVOUTControl()
        ' Follows Load: the PMBus radio's state is written, so an unchecked PMBus radio stands for
        ' the SVID choice, which Load reads as 0.
        UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_SEL_SVID_OR_PMBUS, UtilityModule.Bln2Int(radPMBusLoop1.Checked))
        UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_SEL_SVID_OR_PMBUS, UtilityModule.Bln2Int(radPMBusLoop2.Checked))
    End Sub

    ''' <summary>
    ''' Sends the device write and reports the result. Both Apply and OK call it after SaveSettings.
    ''' </summary>
    Private Sub UpdateRegister()
        Dim updateresult As Integer

        ' When the device's i2cOK is 0, nothing is sent and no status text changes, even though
        ' SaveSettings has already run.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK <> 0 Then
            ' This form's status-strip background serves as a busy marker. It is orange while
            ' writing, a call that finds it orange skips the write, and it is reset to white
            ' afterwards.
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                updateresult = UsbCommandModule.i2cWriteAcadiaDevice()
                ' Result codes: 0 means success, -1 means a USB problem, and any other value is
                ' treated as a device power or I2C fault. The text goes to MainForm's status
                ' strip, not this form's.
                If updateresult = 0 Then
                    My.Forms.MainForm.tssMessage.Text = "Ready"
                    My.Forms.MainForm.tssMessage.ForeColor = Color.Black
                ElseIf updateresult = -1 Then
                    My.Forms.MainForm.tssMessage.Text = "Check USB cable connections"
                    My.Forms.MainForm.tssMessage.ForeColor = Color.Red
                Else
                    My.Forms.MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    My.Forms.MainForm.tssMessage.ForeColor = Color.Red
                End If
                tssMessage.BackColor = Color.White
            End If
        End If
    End Sub

End Class
