''' <summary>
''' A dialog for viewing and editing the system settings of the selected device: phase counts,
''' switching frequency, boot voltage, temperature sensor mode, SVID local addresses, and the I2C
''' and PMBus addresses. Load reads cached register values with GetWordRegisterValue, using the
''' AcadiaRegisterList map for revD silicon or AcadiaR1RegisterList for revE, and clamps them into
''' the controls. Apply and OK call SaveSettings, which stores the control values back with
''' UpdateWordRegisterValue, and then UpdateRegister, which sends the lock, offset and I2C address
''' registers plus the device write and shows the outcome on MainForm's status strip. The
''' ValueChanged handlers keep paired fields consistent and turn raw Vboot codes into label text.
''' All methods read and write the shared Device(SelectedDeviceIndex) entry.
''' </summary>
Public Class EvsanorSystemSettings
    ''' <summary>
    ''' Fills the controls from the selected device when the form loads. If SiliconVersion is
    ''' neither revD nor revE, only the phase fields and the Vboot group title are set, and every
    ''' other control keeps the state it already had.
    ''' </summary>
    Private Sub SystemSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Msg1 As Integer
        Dim Msg2 As Integer
        Dim SetValue1 As Integer
        Dim SetValue2 As Integer

        'Update form with Device settings
        Select Case Device(SelectedDeviceIndex).PartNumber
            ' Sets the phase limits for each part number. A part number not listed here keeps
            ' whatever Maximum the two phase fields already carry.
            Case "IR35207", "IR35210"
                nudLoop1Phase.Maximum = 3
                nudLoop2Phase.Maximum = 1
            Case "IR35209"
                nudLoop1Phase.Maximum = 4
                nudLoop2Phase.Maximum = 1
            Case "IR35212"
                nudLoop1Phase.Maximum = 6
                nudLoop2Phase.Maximum = 1
            Case "IR35215"
                nudLoop1Phase.Maximum = 8
                nudLoop2Phase.Maximum = 8
        End Select

        ' This runs before NumberOfPhases is read below, so the phase fields reflect the device
        ' state after this call.
        UpdatePhaseCount(SelectedDeviceIndex)
        SetValue1 = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        SetValue2 = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
        ' Loop 1 is held within 1 to Maximum. For example, 6 stored phases on an IR35209 (Maximum
        ' 4) show as 4, and a stored 0 shows as 1.
        If SetValue1 > nudLoop1Phase.Maximum Then
            SetValue(nudLoop1Phase, nudLoop1Phase.Maximum)
        ElseIf SetValue1 = 0 Then
            SetValue(nudLoop1Phase, 1)
        Else
            SetValue(nudLoop1Phase, SetValue1)
        End If
        ' Loop 2 is only capped at Maximum; a stored 0 is passed on as 0 and is not raised to 1
        ' the way loop 1 is.
        If SetValue2 > nudLoop2Phase.Maximum Then
            SetValue(nudLoop2Phase, nudLoop2Phase.Maximum)
        Else
            SetValue(nudLoop2Phase, SetValue2)
        End If

        Select Case Device(SelectedDeviceIndex).SiliconVersion
            Case silVer.revD
                ' The revD branch reads every value through the AcadiaRegisterList map. The revE
                ' branch below repeats the same steps against AcadiaR1RegisterList, using the
                ' CNFG_TSEN registers for sensor mode.
                SetValue(nudI2cAddress, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.I2C_DEVICE_ADDR))
                SetValue(nudLoop1PMBus, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.PMB_DEVICE_ADDR))
                ' Both PMBus fields load from the same PMB_DEVICE_ADDR register, so they start
                ' with the same value.
                SetValue(nudLoop2PMBus, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.PMB_DEVICE_ADDR))

                ' Register values 0 to 3 check the NTC, internal, external and disabled buttons in
                ' that order. Any other value leaves the loop 1 buttons as they were.
                Select Case GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_D2A_TSEN_SEL_MODE_TSEN)
                    Case 0
                        radLoop1NTC.Checked = True
                    Case 1
                        radLoop1TravelerInternal.Checked = True
                    Case 2
                        radLoop1TravelerEnternal.Checked = True
                    Case 3
                        radLoop1Disabled.Checked = True
                End Select

                Select Case GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_D2A_TSEN_SEL_MODE_TSEN)
                    Case 0
                        radLoop2NTC.Checked = True
                    Case 1
                        radLoop2TravelerInternal.Checked = True
                    Case 2
                        radLoop2TravelerEnternal.Checked = True
                    Case 3
                        radLoop2Disabled.Checked = True
                End Select
                ' The switching frequency is held within 200 to 2000 before display. A register
                ' value of 150 shows 200, and 2500 shows 2000.
                Msg1 = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_CMD_FREQUENCY_SWITCH)
                Msg2 = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_CMD_FREQUENCY_SWITCH)
                If Msg1 < 200 Then
                    Msg1 = 200
                ElseIf Msg1 > 2000 Then
                    Msg1 = 2000
                End If
                SetValue(nudLoop1Fsw, Msg1)
                If Msg2 < 200 Then
                    Msg2 = 200
                ElseIf Msg2 > 2000 Then
                    Msg2 = 2000
                End If
                SetValue(nudLoop2Fsw, Msg2)
                ' PMBus mode loads Vboot from the VOUT_COMMAND registers; every other mode loads
                ' it from the SVID VBOOT registers. SaveSettings writes back to the same pair
                ' using the same test.
                If Device(SelectedDeviceIndex).DeviceMode = "PMBus" Then
                    SetValue(nudLoop1Vboot, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_CMD_VOUT_COMMAND))
                    SetValue(nudLoop2Vboot, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_CMD_VOUT_COMMAND))
                Else
                    SetValue(nudLoop1Vboot, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_SVID_VBOOT))
                    SetValue(nudLoop2Vboot, GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_SVID_VBOOT))
                End If

                ' Intel mode fills both address lists with 14 entries, 0 to D from Hex(i), so the
                ' list index equals the address value. The register value is used directly as
                ' SelectedIndex, so it has to lie between 0 and 13.
                Select Case Device(SelectedDeviceIndex).DeviceMode
                    Case "Intel"
                        grpLoopAddress.Visible = True

                        cboLoop1Address.Items.Clear()
                        cboLoop2Address.Items.Clear()

                        For i As Integer = 0 To 13
                            cboLoop1Address.Items.Add(Hex(i))
                            cboLoop2Address.Items.Add(Hex(i))
                        Next
                        cboLoop1Address.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.SVID_LOCAL_ADDR_1)
                        cboLoop2Address.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.SVID_LOCAL_ADDR_2)
                    ' MPOL uses only loop 1. The loop 2 list is hidden and left empty, so its
                    ' SelectedIndex stays -1, which SaveSettings checks before writing
                    ' SVID_LOCAL_ADDR_2 on revD.
                    Case "MPOL"
                        grpLoopAddress.Visible = True
                        cboLoop1Address.Items.Clear()
                        cboLoop2Address.Items.Clear()
                        cboLoop2Address.Visible = False

                        For i As Integer = 0 To 13
                            cboLoop1Address.Items.Add(Hex(i))
                        Next
                        cboLoop1Address.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.SVID_LOCAL_ADDR_1)
                    Case Else
                        grpLoopAddress.Visible = False
                End Select
                ' Int2Bln turns the stored offset flag into the checkbox state; UpdateRegister
                ' later sends the checkbox back through Bln2Int.
                chkI2CResistorOffset.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.I2C_USE_ADDR_OFFSET))
                ' The SVID offset checkbox is hidden on both revisions.
                chkSVIDResistorOffset.Visible = False
            Case silVer.revE
                SetValue(nudI2cAddress, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.I2C_DEVICE_ADDR))
                SetValue(nudLoop1PMBus, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PMB_DEVICE_ADDR))
                SetValue(nudLoop2PMBus, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PMB_DEVICE_ADDR))
                Select Case GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN1)
                    Case 0
                        radLoop1NTC.Checked = True
                    Case 1
                        radLoop1TravelerInternal.Checked = True
                    Case 2
                        radLoop1TravelerEnternal.Checked = True
                    Case 3
                        radLoop1Disabled.Checked = True
                End Select

                Select Case GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN2)
                    Case 0
                        radLoop2NTC.Checked = True
                    Case 1
                        radLoop2TravelerInternal.Checked = True
                    Case 2
                        radLoop2TravelerEnternal.Checked = True
                    Case 3
                        radLoop2Disabled.Checked = True
                End Select
                Msg1 = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_CMD_FREQUENCY_SWITCH)
                Msg2 = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_CMD_FREQUENCY_SWITCH)
                If Msg1 < 200 Then
                    Msg1 = 200
                ElseIf Msg1 > 2000 Then
                    Msg1 = 2000
                End If
                SetValue(nudLoop1Fsw, Msg1)
                If Msg2 < 200 Then
                    Msg2 = 200
                ElseIf Msg2 > 2000 Then
                    Msg2 = 2000
                End If
                SetValue(nudLoop2Fsw, Msg2)
                If Device(SelectedDeviceIndex).DeviceMode = "PMBus" Then
                    SetValue(nudLoop1Vboot, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_COMMAND))
                    SetValue(nudLoop2Vboot, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_COMMAND))
                Else
                    SetValue(nudLoop1Vboot, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_VBOOT))
                    SetValue(nudLoop2Vboot, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_VBOOT))
                End If

                ' On revE only Intel mode shows the address group. MPOL falls into Case Else and
                ' hides it along with every other mode.
                Select Case Device(SelectedDeviceIndex).DeviceMode
                    Case "Intel"
                        grpLoopAddress.Visible = True

                        cboLoop1Address.Items.Clear()
                        cboLoop2Address.Items.Clear()

                        For i As Integer = 0 To 13
                            cboLoop1Address.Items.Add(Hex(i))
                            cboLoop2Address.Items.Add(Hex(i))
                        Next
                        cboLoop1Address.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_LOCAL_ADDR_1)
                        cboLoop2Address.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_LOCAL_ADDR_2)

                    Case Else
                        grpLoopAddress.Visible = False
                End Select
                chkI2CResistorOffset.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.I2C_USE_ADDR_OFFSET))
                chkSVIDResistorOffset.Visible = False
        End Select
        ' The Vboot group title joins DeviceMode and VRMode with a space, which tells the user
        ' which encoding the Vboot fields and labels use.
        grpVboot.Text = Device(SelectedDeviceIndex).DeviceMode & " " & Device(SelectedDeviceIndex).VRMode
    End Sub

    ''' <summary>
    ''' Apply stores the form values and sends the address registers while keeping the form open. OK
    ''' runs the same two steps and then closes.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    ''' <summary>
    ''' The form closes only after UpdateRegister has returned, so the status message is already on
    ''' MainForm when the dialog goes away.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the control values into the device. Phase counts go into both LoopNumber entries and
    ''' the PHASE_ACTIVE_MAX registers, and every other setting is stored with
    ''' UpdateWordRegisterValue. No range check is done here, so each value is stored exactly as the
    ''' control holds it.
    ''' </summary>
    Private Sub SaveSettings()
        'Update data from the form to the Device
        Select Case Device(SelectedDeviceIndex).SiliconVersion
            Case silVer.revD
                Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases = nudLoop1Phase.Value
                Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases = nudLoop2Phase.Value

                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_1_PHASE_ACTIVE_MAX, nudLoop1Phase.Value)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LOOP_2_PHASE_ACTIVE_MAX, nudLoop2Phase.Value)

                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_CMD_FREQUENCY_SWITCH, nudLoop1Fsw.Value)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_CMD_FREQUENCY_SWITCH, nudLoop2Fsw.Value)

                If Device(SelectedDeviceIndex).DeviceMode = "PMBus" Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_CMD_VOUT_COMMAND, nudLoop1Vboot.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_CMD_VOUT_COMMAND, nudLoop2Vboot.Value)
                Else
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_SVID_VBOOT, nudLoop1Vboot.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_SVID_VBOOT, nudLoop2Vboot.Value)
                End If

                ' The radio buttons map back to 0 to 3 in the same order Load used. When none of
                ' the first three buttons is checked, 3 is stored.
                If radLoop1NTC.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_D2A_TSEN_SEL_MODE_TSEN, 0)
                ElseIf radLoop1TravelerInternal.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_D2A_TSEN_SEL_MODE_TSEN, 1)
                ElseIf radLoop1TravelerEnternal.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_D2A_TSEN_SEL_MODE_TSEN, 2)
                Else
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_D2A_TSEN_SEL_MODE_TSEN, 3)
                End If

                If radLoop2NTC.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_D2A_TSEN_SEL_MODE_TSEN, 0)
                ElseIf radLoop2TravelerInternal.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_D2A_TSEN_SEL_MODE_TSEN, 1)
                ElseIf radLoop2TravelerEnternal.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_D2A_TSEN_SEL_MODE_TSEN, 2)
                Else
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_D2A_TSEN_SEL_MODE_TSEN, 3)
                End If

                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.SVID_LOCAL_ADDR_1, cboLoop1Address.SelectedIndex)
                ' SVID_LOCAL_ADDR_2 is stored only when a loop 2 entry is selected; after an MPOL
                ' load the list is empty and SelectedIndex is -1.
                If cboLoop2Address.SelectedIndex >= 0 Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.SVID_LOCAL_ADDR_2, cboLoop2Address.SelectedIndex)
                End If

                ' Both fields target the same PMB_DEVICE_ADDR register, and the loop 2 value is
                ' stored last.
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.PMB_DEVICE_ADDR, nudLoop1PMBus.Value)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.PMB_DEVICE_ADDR, nudLoop2PMBus.Value)
            ' The same steps as revD, using the AcadiaR1RegisterList map and its CNFG_TSEN
            ' registers for sensor mode.
            Case silVer.revE
                Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases = nudLoop1Phase.Value
                Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases = nudLoop2Phase.Value

                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE_ACTIVE_MAX, nudLoop1Phase.Value)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE_ACTIVE_MAX, nudLoop2Phase.Value)

                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_CMD_FREQUENCY_SWITCH, nudLoop1Fsw.Value)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_CMD_FREQUENCY_SWITCH, nudLoop2Fsw.Value)

                If Device(SelectedDeviceIndex).DeviceMode = "PMBus" Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_COMMAND, nudLoop1Vboot.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_COMMAND, nudLoop2Vboot.Value)
                Else
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_VBOOT, nudLoop1Vboot.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_VBOOT, nudLoop2Vboot.Value)
                End If

                If radLoop1NTC.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN1, 0)
                ElseIf radLoop1TravelerInternal.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN1, 1)
                ElseIf radLoop1TravelerEnternal.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN1, 2)
                Else
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN1, 3)
                End If

                If radLoop2NTC.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN2, 0)
                ElseIf radLoop2TravelerInternal.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN2, 1)
                ElseIf radLoop2TravelerEnternal.Checked Then
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN2, 2)
                Else
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_TSEN_SEL_MODE_TSEN2, 3)
                End If

                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_LOCAL_ADDR_1, cboLoop1Address.SelectedIndex)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_LOCAL_ADDR_2, cboLoop2Address.SelectedIndex)

                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PMB_DEVICE_ADDR, nudLoop1PMBus.Value)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PMB_DEVICE_ADDR, nudLoop2PMBus.Value)
        End Select

    End Sub

    ''' <summary>
    ''' Sends the address-related registers and the full device write, then reports the result in
    ''' MainForm's status strip. Nothing is done when the device's i2cOK flag is False.
    ''' </summary>
    Private Sub UpdateRegister()
        Dim ErrCode As Integer
        Dim PValue As Byte = 0

        ' An orange background on this form's status label marks a write in progress. A call made
        ' while it is orange returns at once, and the colour goes back to white only at the end of
        ' this method.
        If Device(SelectedDeviceIndex).i2cOK = False Then
            Exit Sub
        ElseIf tssMessage.BackColor = Color.Orange Then
            Exit Sub
        Else
            tssMessage.BackColor = Color.Orange
        End If

        Select Case Device(SelectedDeviceIndex).SiliconVersion
            Case silVer.revD
                ' The lock register is cleared and sent before the offset flag and device address.
                ' Each new value is stored with UpdateWordRegisterValue before pmbWriteRegister is
                ' called, because pmbWriteRegister receives only the register address.
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.I2C_PMB_ADDR_LOCK, 0)
                ErrCode = pmbWriteRegister(AcadiaRegisterList.Acadia.I2C_PMB_ADDR_LOCK.Address)

                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.I2C_USE_ADDR_OFFSET, Bln2Int(chkI2CResistorOffset.Checked))

                ' Error codes are added together, so ErrCode stays 0 only if every write returns
                ' 0.
                ErrCode = ErrCode + pmbWriteRegister(AcadiaRegisterList.Acadia.I2C_USE_ADDR_OFFSET.Address)

                ' LATCHED_PROG is read into PValue only when the offset flag just stored equals 1.
                If GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.I2C_USE_ADDR_OFFSET) = 1 Then
                    PValue = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LATCHED_PROG)
                End If
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.I2C_DEVICE_ADDR, nudI2cAddress.Value)
                ErrCode = ErrCode + pmbWriteRegister(AcadiaRegisterList.Acadia.I2C_DEVICE_ADDR.Address)
            Case silVer.revE
                ' The same sequence as revD, using the AcadiaR1RegisterList addresses.
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.I2C_PMB_ADDR_LOCK, 0)
                ErrCode = pmbWriteRegister(AcadiaR1RegisterList.AcadiaR1.I2C_PMB_ADDR_LOCK.Address)

                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.I2C_USE_ADDR_OFFSET, Bln2Int(chkI2CResistorOffset.Checked))

                ErrCode = ErrCode + pmbWriteRegister(AcadiaR1RegisterList.AcadiaR1.I2C_USE_ADDR_OFFSET.Address)

                If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.I2C_USE_ADDR_OFFSET) = 1 Then
                    PValue = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.LATCHED_PROG)
                End If
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.I2C_DEVICE_ADDR, nudI2cAddress.Value)
                ErrCode = ErrCode + pmbWriteRegister(AcadiaR1RegisterList.AcadiaR1.I2C_DEVICE_ADDR.Address)
        End Select

        ' The device's own address fields are updated after the register writes and before
        ' i2cWriteAcadiaDevice, whose result is added to the same sum.
        Device(SelectedDeviceIndex).i2cAddress = nudI2cAddress.Value
        Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress = nudLoop1PMBus.Value
        Device(SelectedDeviceIndex).LoopNumber(1).PMBusAddress = nudLoop2PMBus.Value
        ErrCode = ErrCode + i2cWriteAcadiaDevice()

        ' A sum of exactly -1 shows the USB message, and any other non-zero sum shows the power
        ' and I2C message. For example, codes 0, 0, -1 and 0 sum to -1, while two codes of -1 sum
        ' to -2 and fall to the second message.
        If ErrCode = 0 Then
            MainForm.tssMessage.Text = "Ready"
            MainForm.tssMessage.ForeColor = Color.Black
        ElseIf ErrCode = -1 Then
            MainForm.tssMessage.Text = "Check USB cable connections"
            MainForm.tssMessage.ForeColor = Color.Red
        Else
            MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
            MainForm.tssMessage.ForeColor = Color.Red
        End If
        ' Setting the colour back to white clears the in-progress marker checked at the top.
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' A value of 0 shows the loop 1 off label. The value is then copied to the loop 2 field, whose
    ''' own handler copies its value back to this one.
    ''' </summary>
    Private Sub nudLoop1PMBus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1PMBus.ValueChanged
        If nudLoop1PMBus.Value = 0 Then
            lblLoop1Off.Visible = True
        Else
            lblLoop1Off.Visible = False
        End If
        SetValue(nudLoop2PMBus, nudLoop1PMBus.Value)
    End Sub

    ''' <summary>
    ''' Mirror of the loop 1 handler: shows or hides the loop 2 off label and copies the value to
    ''' the loop 1 field.
    ''' </summary>
    Private Sub nudLoop2PMBus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2PMBus.ValueChanged
        If nudLoop2PMBus.Value = 0 Then
            lblLoop2Off.Visible = True
        Else
            lblLoop2Off.Visible = False
        End If
        SetValue(nudLoop1PMBus, nudLoop2PMBus.Value)
    End Sub

    ''' <summary>
    ''' Turns the loop 1 Vboot code into label text. The formula depends on the device mode and, for
    ''' Intel and MPOL, on the loop's VID step register; for a revision other than revD or revE the
    ''' step stays 0.
    ''' </summary>
    Private Sub nudLoop1Vboot_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1Vboot.ValueChanged
        Dim SVIDqm As Integer
        Dim Req As Single
        Dim Msg As String
        Dim OutMode As Integer

        Select Case Device(SelectedDeviceIndex).DeviceMode
            Case "Intel"
                ' In Intel mode, code 0 shows the word Off instead of a voltage.
                If nudLoop1Vboot.Value = 0 Then
                    lblLoop1Vboot.Text = "Off"
                Else
                    Select Case Device(SelectedDeviceIndex).SiliconVersion
                        Case silVer.revD
                            SVIDqm = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_SVID_VID_STEP_SEL)
                        Case silVer.revE
                            SVIDqm = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_VID_STEP_SEL)
                    End Select

                    ' Step 1 means 10 mV per code from 0.5 V at code 1, so code 51 gives 0.500 +
                    ' 0.50 = 1.000 V. Any other step means 5 mV from 0.25 V, so code 151 gives
                    ' 1.000 V.
                    If SVIDqm = 1 Then
                        lblLoop1Vboot.Text = Format((nudLoop1Vboot.Value - 1) * 0.01 + 0.5, "0.000") & " V"
                    Else
                        lblLoop1Vboot.Text = Format((nudLoop1Vboot.Value - 1) * 0.005 + 0.25, "0.000") & " V"
                    End If
                End If
            ' MPOL always computes a voltage, even for code 0, which shows 0.490 V or 0.245 V. It
            ' also writes half that voltage into the loop 2 label, so code 51 at step 1 shows
            ' 1.000 V and 0.500 V.
            Case "MPOL"
                Select Case Device(SelectedDeviceIndex).SiliconVersion
                    Case silVer.revD
                        SVIDqm = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_SVID_VID_STEP_SEL)
                    Case silVer.revE
                        SVIDqm = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_VID_STEP_SEL)
                End Select

                If SVIDqm = 1 Then
                    Req = (nudLoop1Vboot.Value - 1) * 0.01 + 0.5
                Else
                    Req = (nudLoop1Vboot.Value - 1) * 0.005 + 0.25
                End If
                lblLoop1Vboot.Text = Format(Req, "0.000") & " V"
                lblLoop2Vboot.Text = Format(Req / 2, "0.000") & " V"
            ' In PMBus mode the VOUT_MODE word is turned into a bit string by Int2Bin. The
            ' characters from index 3 (11 - 8) onward go to Bin2Int with True, and the label shows
            ' the code times 2^OutMode with no unit. For example, OutMode -9 and code 512 show 1.
            Case "PMBus"
                If Device(SelectedDeviceIndex).SiliconVersion = silVer.revD Then
                    Msg = Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L0_CMD_VOUT_MODE), -1).Substring(11 - 8)
                Else
                    Msg = Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MODE), -1).Substring(11 - 8)
                End If
                OutMode = Bin2Int(Msg, True)
                lblLoop1Vboot.Text = nudLoop1Vboot.Value * (2 ^ OutMode)
        End Select
    End Sub

    ''' <summary>
    ''' Loop 2 counterpart of the loop 1 handler. It has no MPOL case, so in MPOL mode the loop 2
    ''' label changes only through the loop 1 handler.
    ''' </summary>
    Private Sub nudLoop2Vboot_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2Vboot.ValueChanged
        Dim CmdVoutMode As Integer
        Dim Msg As String
        Dim OutMode As Integer

        Select Case Device(SelectedDeviceIndex).DeviceMode
            Case "Intel"
                If nudLoop2Vboot.Value = 0 Then
                    lblLoop2Vboot.Text = "Off"
                Else
                    Select Case Device(SelectedDeviceIndex).SiliconVersion
                        Case silVer.revD
                            CmdVoutMode = GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_SVID_VID_STEP_SEL)
                        Case silVer.revE
                            CmdVoutMode = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_VID_STEP_SEL)
                    End Select

                    ' The step register read above picks the same two scales as loop 1: 10 mV from
                    ' 0.5 V for 1, otherwise 5 mV from 0.25 V.
                    If CmdVoutMode = 1 Then
                        lblLoop2Vboot.Text = Format((nudLoop2Vboot.Value - 1) * 0.01 + 0.5, "0.000") & " V"
                    Else
                        lblLoop2Vboot.Text = Format((nudLoop2Vboot.Value - 1) * 0.005 + 0.25, "0.000") & " V"
                    End If
                End If
            ' Same VOUT_MODE exponent scaling as loop 1, read from the L1 register.
            Case "PMBus"
                If Device(SelectedDeviceIndex).SiliconVersion = silVer.revD Then
                    Msg = Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.L1_CMD_VOUT_MODE), -1).Substring(11 - 8)
                Else
                    Msg = Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_MODE), -1).Substring(11 - 8)
                End If

                OutMode = Bin2Int(Msg, True)
                lblLoop2Vboot.Text = nudLoop2Vboot.Value * (2 ^ OutMode)
        End Select
    End Sub

    ''' <summary>
    ''' Closes without calling SaveSettings or UpdateRegister, so nothing edited since the last
    ''' Apply is stored.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On the IR35215 the two loops share 8 phases. Raising loop 1 so the sum goes over 8 lowers
    ''' loop 2: loop 1 at 6 with loop 2 at 4 sets loop 2 to 2. Other parts rely only on each field's
    ''' Maximum.
    ''' </summary>
    Private Sub nudLoop1Phase_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1Phase.ValueChanged
        If Device(SelectedDeviceIndex).PartNumber = "IR35215" Then
            If nudLoop1Phase.Value + nudLoop2Phase.Value > 8 Then
                SetValue(nudLoop2Phase, 8 - nudLoop1Phase.Value)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The same rule in reverse: loop 2 at 5 with loop 1 at 6 lowers loop 1 to 3.
    ''' </summary>
    Private Sub nudLoop2Phase_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2Phase.ValueChanged
        If Device(SelectedDeviceIndex).PartNumber = "IR35215" Then
            If nudLoop1Phase.Value + nudLoop2Phase.Value > 8 Then
                SetValue(nudLoop1Phase, 8 - nudLoop2Phase.Value)
            End If
        End If

    End Sub


End Class
