''' <summary>
''' Register fields of the RockyR2 family (5-output PMIC: switchers A to D on loops 0 to 3 and the
''' LDO). Members of a module are shared across the program, so RockyR2 can be named without
''' qualifying it by RockyR2RegisterList.
''' </summary>
Module RockyR2RegisterList

    ''' <summary>
    ''' There is one shared instance. Its fields are public and writable, so a change made through
    ''' RockyR2 by one caller is seen by every other caller.
    ''' </summary>
    Public RockyR2 As New RockyR2RegisterClass

    ''' <summary>
    ''' Each field entry is (name, word address, first bit, bit width), in the device image of 24
    ''' pages of 256 bytes (6144 bytes). The first bit counts from the top of the word, as
    ''' GetWordRegisterValue reads it: bit 0 is the top bit of the odd byte, bit 15 the bottom bit
    ''' of the even byte. Loop n (0..3) sits at 1024 * (n + 1), the LDO at 5120; the PMBus command
    ''' shadow words of each block start at its base + 512, two bytes a command code.
    ''' Addresses and widths come from the RockyR2 tables in RockyR2Register.vb and
    ''' RockyR2RegisterForComparator.vb. The fields marked "assumed" have no row there: they keep
    ''' the place they have in the Rocky R1 list (RockyRegisterList), or, for the NVM pointers, the
    ''' width the programmers read, and sit on bits that no RockyR2 field uses.
    ''' </summary>
    Public Class RockyR2RegisterClass
        Inherits DeviceRegisterClass

        ''' <summary>
        ''' Byte ranges of the user image, ends inclusive. The loop range is an offset inside each
        ''' loop block: 1056..1067 for loop 0, 2080..2091 for loop 1, and so on.
        ''' </summary>
        Public ComUserStart As Integer = 32
        Public ComUserEnd As Integer = 59
        Public LoopUserStart As Integer = 32
        Public LoopUserEnd As Integer = 43
        Public LdoUserStart As Integer = 5152
        Public LdoUserEnd As Integer = 5153

        ''' <summary>
        ''' PMBus command shadow pages of each output, ends inclusive.
        ''' </summary>
        Public L0_PMBusStart As Integer = 1536
        Public L0_PMBusEnd As Integer = 2047
        Public L1_PMBusStart As Integer = 2560
        Public L1_PMBusEnd As Integer = 3071
        Public L2_PMBusStart As Integer = 3584
        Public L2_PMBusEnd As Integer = 4095
        Public L3_PMBusStart As Integer = 4608
        Public L3_PMBusEnd As Integer = 5119
        Public LdoPMBusStart As Integer = 5632
        Public LdoPMBusEnd As Integer = 6143

        ''' <summary>
        ''' One two-digit hex mask per image byte: the bits that the user image keeps. Bytes outside
        ''' the image are "00".
        ''' </summary>
        Public Mask(6143) As String

        ''' <summary>
        ''' Byte addresses of the user image, ascending. A PMBus command is listed by its even
        ''' address only, since it is packed as a whole word.
        ''' </summary>
        Public isOTP As New List(Of Integer)

        ''' <summary>
        ''' The PMBus commands the user image keeps, each with a 16-character mask of its word as
        ''' PMBusPackData reads it ('1' keeps the bit, index 0 is the top bit).
        ''' </summary>
        Public dictPMBusOTPRegisters As New Dictionary(Of stRegisterList, String)

        ''' <summary>
        ''' Field initializers run before this body, so the fields used here are already set. The
        ''' image holds every byte of the common, loop and LDO user words, and the PMBus commands of
        ''' the comparator table other than the live status words, plus MFR_LDO_MARGIN, the last LDO
        ''' command. The masks take the bits of the table's fields in those words.
        ''' </summary>
        Public Sub New()
            Dim maskBits(6143) As Integer
            Dim address As Integer

            For address = ComUserStart To ComUserEnd
                isOTP.Add(address)
            Next
            For blockIndex As Integer = 1 To 4
                For address = blockIndex * 1024 + LoopUserStart To blockIndex * 1024 + LoopUserEnd
                    isOTP.Add(address)
                Next
            Next
            For address = LdoUserStart To LdoUserEnd
                isOTP.Add(address)
            Next

            Dim table(,) As String = RockyR2RegisterForComparator.RockyR2RegistersForComparator
            For row As Integer = 0 To table.GetUpperBound(0)
                Dim register As New stRegisterList(table(row, 3), CInt(table(row, 4)), CInt(table(row, 5)), CInt(table(row, 6)))
                If table(row, 1) = "PMBus" Then
                    If Not table(row, 2).Contains("_CMD_STATUS_") Then
                        register.Name = table(row, 2)
                        AddPMBusOTPRegister(register)
                    End If
                ElseIf isOTP.Contains(register.Address) Then
                    AddMaskBits(maskBits, register)
                End If
            Next
            AddPMBusOTPRegister(LDO_CMD_MFR_LDO_MARGIN)

            For Each register As stRegisterList In dictPMBusOTPRegisters.Keys
                AddMaskBits(maskBits, register)
            Next
            isOTP.Sort()
            For address = 0 To 6143
                Mask(address) = Hex(maskBits(address)).PadLeft(2, "0"c)
            Next
        End Sub

        Private Sub AddPMBusOTPRegister(ByVal register As stRegisterList)
            dictPMBusOTPRegisters.Add(register, New String("0"c, register.Offset) & New String("1"c, register.Length) & New String("0"c, 16 - register.Offset - register.Length))
            isOTP.Add(register.Address)
        End Sub

        ''' <summary>
        ''' Bits 0..7 of a field fall in the odd (high) byte of its word, bits 8..15 in the even one.
        ''' </summary>
        Private Shared Sub AddMaskBits(ByVal maskBits() As Integer, ByVal register As stRegisterList)
            For bitIndex As Integer = register.Offset To register.Offset + register.Length - 1
                If bitIndex < 8 Then
                    maskBits(register.Address + 1) = maskBits(register.Address + 1) Or (1 << (7 - bitIndex))
                Else
                    maskBits(register.Address) = maskBits(register.Address) Or (1 << (15 - bitIndex))
                End If
            Next
        End Sub

#Region "Common User"
        Public I2C_DEVICE_ADDR As New stRegisterList("i2c_device_addr", 32, 1, 7)  ' Word 0020  '' I2C/PMBus: ADDRESS - I2C NVM Base Address
        Public PMB_DEVICE_ADDR As New stRegisterList("pmb_device_addr", 32, 9, 7)  ' Word 0020  '' I2C/PMBus: ADDRESS - PMBus NVM Base Address
        Public PAD_INPUT_THRESH_SEL_FOR_ENABLE_PINS As New stRegisterList("pad_input_thresh_sel_for_enable_pins", 34, 0, 1)  ' Word 0022  '' Pin voltage level: VTT level for EN pins
        Public PAD_INPUT_THRESH_SEL As New stRegisterList("pad_input_thresh_sel", 34, 1, 1)  ' Word 0022  '' Pin voltage level: VTT level for SYNC pin
        Public SW_A_USE_INTERNAL_DRIVER As New stRegisterList("sw_a_use_internal_driver", 34, 2, 1)  ' Word 0022  '' Settings for SWA: SW_A uses internal FETs
        Public COMBINE_OUTPUTS_C_D As New stRegisterList("combine_outputs_c_d", 34, 3, 1)  ' Word 0022  '' Device configuration: C+D - Enable 2-phase operation C+D
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", 34, 7, 3)  ' Word 0022  '' I2C/PMBus: TELEMETRY -  Bandwidth setting
        Public EXT_DR_MIN_PW As New stRegisterList("ext_dr_min_pw", 34, 13, 3)  ' Word 0022  '' Settings for SWA: Min pulse width for external PowerStage
        Public ICS_OCP_RETRY_LIMIT As New stRegisterList("ics_ocp_retry_limit", 36, 0, 3)  ' Word 0024  '' Fault handling: OC pulse skips before fault
        Public D2A_IRS_DISABLE_INTERNAL_REGULATOR As New stRegisterList("d2a_irs_disable_internal_regulator", 36, 3, 1)  ' Word 0024  '' Device configuration: Disable 5V internal supply LDO
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", 36, 5, 1)  ' Word 0024  '' Fault handling: Release LS-FET after fault (when Vout has fallen to <250mV)
        Public VDRV_UV_EN As New stRegisterList("vdrv_uv_en", 36, 6, 1)  ' Word 0024  '' Fault handling: Enable VDRV UV fault protection
        Public VCC_UV_EN As New stRegisterList("vcc_uv_en", 36, 7, 1)  ' Word 0024  '' Fault handling: Enable VCC UV fault protection
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", 36, 8, 2)  ' Word 0024  '' Protection: REGMAP write protection mode
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", 36, 10, 2)  ' Word 0024  '' Protection: REGMAP read protection mode
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", 36, 12, 2)  ' Word 0024  '' Protection: Select write protect section
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", 36, 14, 2)  ' Word 0024  '' Protection: Select read protect section
        Public ECS_SCALE As New stRegisterList("ecs_scale", 38, 8, 8)  ' Word 0026  '' Settings for SWA: External powerstage current scaler
        Public ECS_OVERRIDE_OFFSET As New stRegisterList("ecs_override_offset", 40, 0, 1)  ' Word 0028  '' Settings for SWA: Use trim offset instead of startup code
        Public LOW_SPEED_PBAL_EN As New stRegisterList("low_speed_pbal_en", 40, 1, 1)  ' Word 0028  '' Device configuration: C+D - Enable phase current balance in C+D operation
        Public LDO_IIN_BIAS_CURRENT As New stRegisterList("ldo_iin_bias_current", 40, 2, 6)  ' Word 0028  '' Settings for LDO: Input bias current of LDO
        Public GLOBAL_FAULT_EN As New stRegisterList("global_fault_en", 40, 8, 1)  ' Word 0028  '' Fault handling: Enable global fault response
        Public SST_OFF_AT_0V As New stRegisterList("sst_off_at_0v", 40, 9, 1)  ' Word 0028  '' I2C/PMBus: TELEMETRY - Set PMBUS status off bit to 0 when off
        Public CYA_SST_ENABLE_STARTUP_SAMPLE_PULSES As New stRegisterList("cya_sst_enable_startup_sample_pulses", 40, 10, 1)  ' Word 0028  '' Regulation settings: CYA bit
        Public I2C_SCL_DEGLITCH_EN As New stRegisterList("i2c_scl_deglitch_en", 40, 11, 1)  ' Word 0028  '' I2C/PMBus: Enable SCL deglitcher for data bits
        Public I2C_SDA_DEGLITCH_EN As New stRegisterList("i2c_sda_deglitch_en", 40, 12, 1)  ' Word 0028  '' I2C/PMBus: Enable SDA deglitcher for start/stop bits
        Public I2C_TAKE_ADDR_FROM_EXT As New stRegisterList("i2c_take_addr_from_ext", 40, 13, 1)  ' Word 0028  '' I2C/PMBus: ADDRESS - Enable Offset by External Resistor
        Public I2C_ADD_DOUT_HOLD As New stRegisterList("i2c_add_dout_hold", 40, 14, 1)  ' Word 0028  '' I2C/PMBus: Enable additional output data hold time
        Public I2C_HIGH_SPEED_MODE As New stRegisterList("i2c_high_speed_mode", 40, 15, 1)  ' Word 0028  '' I2C/PMBus: Disable added hold delay for high speed mode
        Public GPR_CUSTOMER As New stRegisterList("gpr_customer", 42, 0, 16)  ' Word 002A  '' Customer general purpose: General purpose customer register
        Public PMB_MFR_ID_0 As New stRegisterList("pmb_mfr_id_0", 44, 0, 16)  ' Word 002C  '' Manufacturer data: Manufacturer ID (0)
        Public PMB_MFR_ID_1 As New stRegisterList("pmb_mfr_id_1", 46, 8, 8)  ' Word 002E  '' Manufacturer data: Manufacturer ID (1)
        Public PMB_MFR_MODEL_0 As New stRegisterList("pmb_mfr_model_0", 48, 0, 16)  ' Word 0030  '' Manufacturer data: Manufacturer model (0)
        Public PMB_MFR_MODEL_1 As New stRegisterList("pmb_mfr_model_1", 50, 0, 16)  ' Word 0032  '' Manufacturer data: Manufacturer model (1)
        Public PMB_MFR_REVISION_0 As New stRegisterList("pmb_mfr_revision_0", 52, 0, 16)  ' Word 0034  '' Manufacturer data: Manufacturer revision (0)
        Public PMB_MFR_REVISION_1 As New stRegisterList("pmb_mfr_revision_1", 54, 0, 16)  ' Word 0036  '' Manufacturer data: Manufacturer revision (1)
        Public PMB_PEC_MODE As New stRegisterList("pmb_pec_mode", 56, 2, 2)  ' Word 0038  '' I2C/PMBus: Enable PMBUS PEC mode
        Public PMB_TIMEOUT_DISABLE As New stRegisterList("pmb_timeout_disable", 56, 4, 1)  ' Word 0038  '' I2C/PMBus: Disable timeout on PMBUS
        Public PMB_NAK_WHILE_NVM_BUSY As New stRegisterList("pmb_nak_while_nvm_busy", 56, 5, 1)  ' Word 0038  '' I2C/PMBus: NAK all PMBUS commands when busy
        Public PMB_NO_CML_ON_BUS_SCAN As New stRegisterList("pmb_no_cml_on_bus_scan", 56, 6, 1)  ' Word 0038  '' I2C/PMBus: Prevent CML fault for too short PMBUS commands
        Public PMB_PAGE_PLUS_LATCH_NEW_PAGE As New stRegisterList("pmb_page_plus_latch_new_page", 56, 7, 1)  ' Word 0038  '' I2C/PMBus: Retain page received in PMBUS PAGE_PLUS command
        Public AUTO_LOW_POWER_EN As New stRegisterList("auto_low_power_en", 56, 10, 1)  ' Word 0038  '' Power savings: Allow low power mode when output disabled
        Public DISABLE_OUTPUT As New stRegisterList("disable_output", 56, 11, 5)  ' Word 0038  '' Device configuration: Output configuration
#End Region

#Region "Common Read Only"
        Public MADC_ADDR_FILT As New stRegisterList("madc_addr_filt", 82, 12, 4)  ' Word 0052  '' assumed: address offset read from the ADDR resistor, as in the R1 list
        Public NVM_PTR_TRIM As New stRegisterList("nvm_ptr_trim", 84, 8, 3)  ' Word 0054  '' assumed: TRIM images used, 3 slots
        Public NVM_PTR_CNFG As New stRegisterList("nvm_ptr_cnfg", 84, 11, 5)  ' Word 0054  '' assumed: CNFG images used, 5 slots
        Public NVM_PTR_USER_MSB As New stRegisterList("nvm_ptr_user_msb", 86, 6, 10)  ' Word 0056  '' assumed: USER images 16 to 25 used
        Public NVM_PTR_USER_LSB As New stRegisterList("nvm_ptr_user_lsb", 88, 0, 16)  ' Word 0058  '' assumed: USER images 0 to 15 used
#End Region

#Region "Common Read/Write"
        Public I2C_PMB_ADDR_LOCK As New stRegisterList("i2c_pmb_addr_lock", 134, 13, 1)  ' Word 0086  '' I2C/PMBus: ADDRESS - Unlock I2C/PMBus
        Public IR_TRIM_LOCK As New stRegisterList("ir_trim_lock", 134, 15, 1)  ' Word 0086  '' assumed: last bit of the lock word, beside i2c_pmb_addr_lock (13) as in the R1 list
        Public NVM_COMMAND As New stRegisterList("nvm_command", 140, 0, 16)  ' Word 008C  '' assumed: NVM command word as in the R1 list (low byte command, high byte image index)
#End Region

#Region "Loop 0 User"
        Public L0_IIN_OFFSET As New stRegisterList("L0_iin_offset", 1056, 0, 8)  ' Word 0420  '' Telemetry: Input current offset
        Public L0_KPOLE1 As New stRegisterList("L0_kpole1", 1056, 12, 4)  ' Word 0420  '' PI-Control: High frequency pole
        Public L0_KP As New stRegisterList("L0_kp", 1058, 2, 6)  ' Word 0422  '' PI-Control: Proportional gain
        Public L0_KI As New stRegisterList("L0_ki", 1058, 10, 6)  ' Word 0422  '' PI-Control: Integral gain
        Public L0_KD As New stRegisterList("L0_kd", 1060, 2, 6)  ' Word 0424  '' assumed: D term, in the top byte of the le_th/kpwm word, which no RockyR2 field uses
        Public L0_LE_TH As New stRegisterList("L0_le_th", 1060, 8, 4)  ' Word 0424  '' AOT Mode: Error threshold to exit AOT mode
        Public L0_KPWM As New stRegisterList("L0_kpwm", 1060, 12, 4)  ' Word 0424  '' PI-Control: coefficient for PWM
        Public L0_VIN_UVP_EN As New stRegisterList("L0_vin_uvp_en", 1062, 0, 1)  ' Word 0426  '' Fault handling: Enable Vin UV fault protection
        Public L0_DIODE_EMU_THRESH As New stRegisterList("L0_diode_emu_thresh", 1062, 1, 3)  ' Word 0426  '' AOT Mode: Error threshold to start new pulse
        Public L0_FIXED_OVP_THRESH As New stRegisterList("L0_fixed_ovp_thresh", 1062, 4, 1)  ' Word 0426  '' Fault handling: Sets fixed OVP threshold
        Public L0_DIODE_EMU_PW As New stRegisterList("L0_diode_emu_pw", 1062, 5, 3)  ' Word 0426  '' AOT Mode: Pulse width during AOT mode
        Public L0_POST_DE_PW As New stRegisterList("L0_post_de_pw", 1062, 8, 2)  ' Word 0426  '' AOT Mode: Pulse width of 1st pulse after exiting AOT mode
        Public L0_INDUCTOR_NI_THRESH As New stRegisterList("L0_inductor_ni_thresh", 1062, 10, 6)  ' Word 0426  '' AOT Mode: Current threshold for inductor entering negative current range
        Public L0_D2A_PWS_DRV_SEL As New stRegisterList("L0_d2a_pws_drv_sel", 1064, 0, 1)  ' Word 0428  '' Regulation settings: MOSFET gate drive strength
        Public L0_D2A_ECS_GAIN As New stRegisterList("L0_d2a_ecs_gain", 1064, 1, 3)  ' Word 0428  '' External current sense: Gain factor for current signal
        Public L0_PHASE_PULLDN_EN As New stRegisterList("L0_phase_pulldn_en", 1064, 4, 1)  ' Word 0428  '' Regulation settings: Enable 1k pull down in Tristate when Vout<1V
        Public L0_MIN_OFF_TIME As New stRegisterList("L0_min_off_time", 1064, 5, 1)  ' Word 0428  '' Regulation settings: Minimum off time of PWM signal
        Public L0_D2A_LV_EN As New stRegisterList("L0_d2a_lv_en", 1064, 6, 1)  ' Word 0428  '' Telemetry: Increase accuracy for Vin measurement below 3.5V
        Public L0_ECS_NULL_BELOW_200MV As New stRegisterList("L0_ecs_null_below_200mv", 1064, 7, 1)  ' Word 0428  '' Telemetry: Sets Isense input to zero when VID<200mV
        Public L0_DUTYC_ADJ As New stRegisterList("L0_dutyc_adj", 1064, 8, 4)  ' Word 0428  '' Telemetry: Duty cycle adjust for input current telemetry
        Public L0_DE_OFF_TIME_ADJ As New stRegisterList("L0_de_off_time_adj", 1064, 12, 4)  ' Word 0428  '' AOT Mode: Diode emulation off-time adjustment for external powerstage
        Public L0_DAC_RESOLUTION As New stRegisterList("L0_dac_resolution", 1066, 2, 1)  ' Word 042A  '' Regulation settings: Sets VDAC resolution
        Public L0_FINE_CST_ADJ As New stRegisterList("L0_fine_cst_adj", 1066, 3, 5)  ' Word 042A  '' Regulation settings: Adjustment for the current sense timing signal
        Public L0_IOUT_OC_LIMIT_EXT As New stRegisterList("L0_iout_oc_limit_ext", 1066, 8, 4)  ' Word 042A  '' Fault handling: Extended OC limit during output voltage transition
        Public L0_BCC_FREQ As New stRegisterList("L0_bcc_freq", 1066, 12, 1)  ' Word 042A  '' AOT Mode: Boot capacitor charging frequency in Tristate
        Public L0_BCC_WIDTH As New stRegisterList("L0_bcc_width", 1066, 13, 3)  ' Word 042A  '' AOT Mode: SyncFET pulse for boot capacitor recharge in Tristate
#End Region

#Region "Loop 0 PMBus Commands"
        Public L0_CMD_OPERATION As New stRegisterList("L0_CMD_OPERATION", 1538, 8, 8)  ' Word 0602  '' PMBus: L0_CMD_OPERATION
        Public L0_CMD_ON_OFF_CONFIG As New stRegisterList("L0_CMD_ON_OFF_CONFIG", 1540, 8, 8)  ' Word 0604  '' PMBus: L0_CMD_ON_OFF_CONFIG
        Public L0_CMD_VOUT_MODE As New stRegisterList("L0_CMD_VOUT_MODE", 1600, 8, 8)  ' Word 0640  '' PMBus: L0_CMD_VOUT_MODE
        Public L0_CMD_VOUT_COMMAND As New stRegisterList("L0_CMD_VOUT_COMMAND", 1602, 0, 16)  ' Word 0642  '' PMBus: L0_CMD_VOUT_COMMAND
        Public L0_CMD_VOUT_TRIM As New stRegisterList("L0_CMD_VOUT_TRIM", 1604, 0, 16)  ' Word 0644  '' PMBus: L0_CMD_VOUT_TRIM
        Public L0_CMD_VOUT_MAX As New stRegisterList("L0_CMD_VOUT_MAX", 1608, 0, 16)  ' Word 0648  '' PMBus: L0_CMD_VOUT_MAX
        Public L0_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L0_CMD_VOUT_TRANSITION_RATE", 1614, 0, 16)  ' Word 064E  '' PMBus: L0_CMD_VOUT_TRANSITION_RATE
        Public L0_CMD_VOUT_SCALE_LOOP As New stRegisterList("L0_CMD_VOUT_SCALE_LOOP", 1618, 0, 16)  ' Word 0652  '' PMBus: L0_CMD_VOUT_SCALE_LOOP
        Public L0_CMD_FREQUENCY_SWITCH As New stRegisterList("L0_CMD_FREQUENCY_SWITCH", 1638, 0, 16)  ' Word 0666  '' PMBus: L0_CMD_FREQUENCY_SWITCH
        Public L0_CMD_VIN_ON As New stRegisterList("L0_CMD_VIN_ON", 1642, 0, 16)  ' Word 066A  '' PMBus: L0_CMD_VIN_ON
        Public L0_CMD_VIN_OFF As New stRegisterList("L0_CMD_VIN_OFF", 1644, 0, 16)  ' Word 066C  '' PMBus: L0_CMD_VIN_OFF
        Public L0_CMD_IOUT_CAL_OFFSET As New stRegisterList("L0_CMD_IOUT_CAL_OFFSET", 1650, 0, 16)  ' Word 0672  '' PMBus: L0_CMD_IOUT_CAL_OFFSET
        Public L0_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("L0_CMD_VOUT_OV_FAULT_LIMIT", 1664, 0, 16)  ' Word 0680  '' PMBus: L0_CMD_VOUT_OV_FAULT_LIMIT
        Public L0_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VOUT_OV_FAULT_RESPONSE", 1666, 8, 8)  ' Word 0682  '' PMBus: L0_CMD_VOUT_OV_FAULT_RESPONSE
        Public L0_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("L0_CMD_VOUT_OV_WARN_LIMIT", 1668, 0, 16)  ' Word 0684  '' PMBus: L0_CMD_VOUT_OV_WARN_LIMIT
        Public L0_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("L0_CMD_VOUT_UV_WARN_LIMIT", 1670, 0, 16)  ' Word 0686  '' PMBus: L0_CMD_VOUT_UV_WARN_LIMIT
        Public L0_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("L0_CMD_VOUT_UV_FAULT_LIMIT", 1672, 0, 16)  ' Word 0688  '' PMBus: L0_CMD_VOUT_UV_FAULT_LIMIT
        Public L0_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VOUT_UV_FAULT_RESPONSE", 1674, 8, 8)  ' Word 068A  '' PMBus: L0_CMD_VOUT_UV_FAULT_RESPONSE
        Public L0_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L0_CMD_IOUT_OC_FAULT_LIMIT", 1676, 0, 16)  ' Word 068C  '' PMBus: L0_CMD_IOUT_OC_FAULT_LIMIT
        Public L0_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L0_CMD_IOUT_OC_FAULT_RESPONSE", 1678, 8, 8)  ' Word 068E  '' PMBus: L0_CMD_IOUT_OC_FAULT_RESPONSE
        Public L0_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("L0_CMD_IOUT_OC_WARN_LIMIT", 1684, 0, 16)  ' Word 0694  '' PMBus: L0_CMD_IOUT_OC_WARN_LIMIT
        Public L0_CMD_OT_FAULT_LIMIT As New stRegisterList("L0_CMD_OT_FAULT_LIMIT", 1694, 0, 16)  ' Word 069E  '' PMBus: L0_CMD_OT_FAULT_LIMIT
        Public L0_CMD_OT_FAULT_RESPONSE As New stRegisterList("L0_CMD_OT_FAULT_RESPONSE", 1696, 8, 8)  ' Word 06A0  '' PMBus: L0_CMD_OT_FAULT_RESPONSE
        Public L0_CMD_OT_WARN_LIMIT As New stRegisterList("L0_CMD_OT_WARN_LIMIT", 1698, 0, 16)  ' Word 06A2  '' PMBus: L0_CMD_OT_WARN_LIMIT
        Public L0_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L0_CMD_VIN_OV_FAULT_LIMIT", 1706, 0, 16)  ' Word 06AA  '' PMBus: L0_CMD_VIN_OV_FAULT_LIMIT
        Public L0_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VIN_OV_FAULT_RESPONSE", 1708, 8, 8)  ' Word 06AC  '' PMBus: L0_CMD_VIN_OV_FAULT_RESPONSE
        Public L0_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("L0_CMD_VIN_UV_WARN_LIMIT", 1712, 0, 16)  ' Word 06B0  '' PMBus: L0_CMD_VIN_UV_WARN_LIMIT
        Public L0_CMD_POWER_GOOD_ON As New stRegisterList("L0_CMD_POWER_GOOD_ON", 1724, 0, 16)  ' Word 06BC  '' PMBus: L0_CMD_POWER_GOOD_ON
        Public L0_CMD_POWER_GOOD_OFF As New stRegisterList("L0_CMD_POWER_GOOD_OFF", 1726, 0, 16)  ' Word 06BE  '' PMBus: L0_CMD_POWER_GOOD_OFF
        Public L0_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L0_CMD_TON_MAX_FAULT_LIMIT", 1732, 0, 16)  ' Word 06C4  '' PMBus: L0_CMD_TON_MAX_FAULT_LIMIT
        Public L0_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L0_CMD_TON_MAX_FAULT_RESPONSE", 1734, 8, 8)  ' Word 06C6  '' PMBus: L0_CMD_TON_MAX_FAULT_RESPONSE
        Public L0_CMD_TOFF_DELAY As New stRegisterList("L0_CMD_TOFF_DELAY", 1736, 0, 16)  ' Word 06C8  '' PMBus: L0_CMD_TOFF_DELAY
        Public L0_CMD_TOFF_FALL As New stRegisterList("L0_CMD_TOFF_FALL", 1738, 0, 16)  ' Word 06CA  '' PMBus: L0_CMD_TOFF_FALL
        Public L0_CMD_MFR_TPGDLY As New stRegisterList("L0_CMD_MFR_TPGDLY", 1968, 0, 16)  ' Word 07B0  '' PMBus: L0_CMD_MFR_TPGDLY
        Public L0_CMD_MFR_FCCM As New stRegisterList("L0_CMD_MFR_FCCM", 1970, 8, 8)  ' Word 07B2  '' PMBus: L0_CMD_MFR_FCCM
#End Region

#Region "Loop 1 User"
        Public L1_IIN_OFFSET As New stRegisterList("L1_iin_offset", 2080, 0, 8)  ' Word 0820  '' Telemetry: Input current offset
        Public L1_KPOLE1 As New stRegisterList("L1_kpole1", 2080, 12, 4)  ' Word 0820  '' PI-Control: High frequency pole
        Public L1_KP As New stRegisterList("L1_kp", 2082, 2, 6)  ' Word 0822  '' PI-Control: Proportional gain
        Public L1_KI As New stRegisterList("L1_ki", 2082, 10, 6)  ' Word 0822  '' PI-Control: Integral gain
        Public L1_KD As New stRegisterList("L1_kd", 2084, 2, 6)  ' Word 0824  '' assumed: D term, in the top byte of the le_th/kpwm word, which no RockyR2 field uses
        Public L1_LE_TH As New stRegisterList("L1_le_th", 2084, 8, 4)  ' Word 0824  '' AOT Mode: Error threshold to exit AOT mode
        Public L1_KPWM As New stRegisterList("L1_kpwm", 2084, 12, 4)  ' Word 0824  '' PI-Control: coefficient for PWM
        Public L1_VIN_UVP_EN As New stRegisterList("L1_vin_uvp_en", 2086, 0, 1)  ' Word 0826  '' Fault handling: Enable Vin UV fault protection
        Public L1_DIODE_EMU_THRESH As New stRegisterList("L1_diode_emu_thresh", 2086, 1, 3)  ' Word 0826  '' AOT Mode: Error threshold to start new pulse
        Public L1_FIXED_OVP_THRESH As New stRegisterList("L1_fixed_ovp_thresh", 2086, 4, 1)  ' Word 0826  '' Fault handling: Sets fixed OVP threshold
        Public L1_DIODE_EMU_PW As New stRegisterList("L1_diode_emu_pw", 2086, 5, 3)  ' Word 0826  '' AOT Mode: Pulse width during AOT mode
        Public L1_POST_DE_PW As New stRegisterList("L1_post_de_pw", 2086, 8, 2)  ' Word 0826  '' AOT Mode: Pulse width of 1st pulse after exiting AOT mode
        Public L1_INDUCTOR_NI_THRESH As New stRegisterList("L1_inductor_ni_thresh", 2086, 10, 6)  ' Word 0826  '' AOT Mode: Current threshold for inductor entering negative current range
        Public L1_D2A_PWS_DRV_SEL As New stRegisterList("L1_d2a_pws_drv_sel", 2088, 0, 1)  ' Word 0828  '' Regulation settings: MOSFET gate drive strength
        Public L1_PHASE_PULLDN_EN As New stRegisterList("L1_phase_pulldn_en", 2088, 4, 1)  ' Word 0828  '' Regulation settings: Enable 1k pull down in Tristate when Vout<1V
        Public L1_MIN_OFF_TIME As New stRegisterList("L1_min_off_time", 2088, 5, 1)  ' Word 0828  '' Regulation settings: Minimum off time of PWM signal
        Public L1_D2A_LV_EN As New stRegisterList("L1_d2a_lv_en", 2088, 6, 1)  ' Word 0828  '' Telemetry: Increase accuracy for Vin measurement below 3.5V
        Public L1_ECS_NULL_BELOW_200MV As New stRegisterList("L1_ecs_null_below_200mv", 2088, 7, 1)  ' Word 0828  '' Telemetry: Sets Isense input to zero when VID<200mV
        Public L1_DUTYC_ADJ As New stRegisterList("L1_dutyc_adj", 2088, 8, 4)  ' Word 0828  '' Telemetry: Duty cycle adjust for input current telemetry
        Public L1_DE_OFF_TIME_ADJ As New stRegisterList("L1_de_off_time_adj", 2088, 12, 4)  ' Word 0828  '' AOT Mode: Diode emulation off-time adjustment for external powerstage
        Public L1_DAC_RESOLUTION As New stRegisterList("L1_dac_resolution", 2090, 2, 1)  ' Word 082A  '' Regulation settings: Sets VDAC resolution
        Public L1_FINE_CST_ADJ As New stRegisterList("L1_fine_cst_adj", 2090, 3, 5)  ' Word 082A  '' Regulation settings: Adjustment for the current sense timing signal
        Public L1_IOUT_OC_LIMIT_EXT As New stRegisterList("L1_iout_oc_limit_ext", 2090, 8, 4)  ' Word 082A  '' Fault handling: Extended OC limit during output voltage transition
        Public L1_BCC_FREQ As New stRegisterList("L1_bcc_freq", 2090, 12, 1)  ' Word 082A  '' AOT Mode: Boot capacitor charging frequency in Tristate
        Public L1_BCC_WIDTH As New stRegisterList("L1_bcc_width", 2090, 13, 3)  ' Word 082A  '' AOT Mode: SyncFET pulse for boot capacitor recharge in Tristate
#End Region

#Region "Loop 1 PMBus Commands"
        Public L1_CMD_OPERATION As New stRegisterList("L1_CMD_OPERATION", 2562, 8, 8)  ' Word 0A02  '' PMBus: L1_CMD_OPERATION
        Public L1_CMD_ON_OFF_CONFIG As New stRegisterList("L1_CMD_ON_OFF_CONFIG", 2564, 8, 8)  ' Word 0A04  '' PMBus: L1_CMD_ON_OFF_CONFIG
        Public L1_CMD_VOUT_MODE As New stRegisterList("L1_CMD_VOUT_MODE", 2624, 8, 8)  ' Word 0A40  '' PMBus: L1_CMD_VOUT_MODE
        Public L1_CMD_VOUT_COMMAND As New stRegisterList("L1_CMD_VOUT_COMMAND", 2626, 0, 16)  ' Word 0A42  '' PMBus: L1_CMD_VOUT_COMMAND
        Public L1_CMD_VOUT_TRIM As New stRegisterList("L1_CMD_VOUT_TRIM", 2628, 0, 16)  ' Word 0A44  '' PMBus: L1_CMD_VOUT_TRIM
        Public L1_CMD_VOUT_MAX As New stRegisterList("L1_CMD_VOUT_MAX", 2632, 0, 16)  ' Word 0A48  '' PMBus: L1_CMD_VOUT_MAX
        Public L1_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L1_CMD_VOUT_TRANSITION_RATE", 2638, 0, 16)  ' Word 0A4E  '' PMBus: L1_CMD_VOUT_TRANSITION_RATE
        Public L1_CMD_VOUT_SCALE_LOOP As New stRegisterList("L1_CMD_VOUT_SCALE_LOOP", 2642, 0, 16)  ' Word 0A52  '' PMBus: L1_CMD_VOUT_SCALE_LOOP
        Public L1_CMD_FREQUENCY_SWITCH As New stRegisterList("L1_CMD_FREQUENCY_SWITCH", 2662, 0, 16)  ' Word 0A66  '' PMBus: L1_CMD_FREQUENCY_SWITCH
        Public L1_CMD_VIN_ON As New stRegisterList("L1_CMD_VIN_ON", 2666, 0, 16)  ' Word 0A6A  '' PMBus: L1_CMD_VIN_ON
        Public L1_CMD_VIN_OFF As New stRegisterList("L1_CMD_VIN_OFF", 2668, 0, 16)  ' Word 0A6C  '' PMBus: L1_CMD_VIN_OFF
        Public L1_CMD_IOUT_CAL_OFFSET As New stRegisterList("L1_CMD_IOUT_CAL_OFFSET", 2674, 0, 16)  ' Word 0A72  '' PMBus: L1_CMD_IOUT_CAL_OFFSET
        Public L1_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("L1_CMD_VOUT_OV_FAULT_LIMIT", 2688, 0, 16)  ' Word 0A80  '' PMBus: L1_CMD_VOUT_OV_FAULT_LIMIT
        Public L1_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VOUT_OV_FAULT_RESPONSE", 2690, 8, 8)  ' Word 0A82  '' PMBus: L1_CMD_VOUT_OV_FAULT_RESPONSE
        Public L1_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("L1_CMD_VOUT_OV_WARN_LIMIT", 2692, 0, 16)  ' Word 0A84  '' PMBus: L1_CMD_VOUT_OV_WARN_LIMIT
        Public L1_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("L1_CMD_VOUT_UV_WARN_LIMIT", 2694, 0, 16)  ' Word 0A86  '' PMBus: L1_CMD_VOUT_UV_WARN_LIMIT
        Public L1_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("L1_CMD_VOUT_UV_FAULT_LIMIT", 2696, 0, 16)  ' Word 0A88  '' PMBus: L1_CMD_VOUT_UV_FAULT_LIMIT
        Public L1_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VOUT_UV_FAULT_RESPONSE", 2698, 8, 8)  ' Word 0A8A  '' PMBus: L1_CMD_VOUT_UV_FAULT_RESPONSE
        Public L1_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L1_CMD_IOUT_OC_FAULT_LIMIT", 2700, 0, 16)  ' Word 0A8C  '' PMBus: L1_CMD_IOUT_OC_FAULT_LIMIT
        Public L1_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L1_CMD_IOUT_OC_FAULT_RESPONSE", 2702, 8, 8)  ' Word 0A8E  '' PMBus: L1_CMD_IOUT_OC_FAULT_RESPONSE
        Public L1_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("L1_CMD_IOUT_OC_WARN_LIMIT", 2708, 0, 16)  ' Word 0A94  '' PMBus: L1_CMD_IOUT_OC_WARN_LIMIT
        Public L1_CMD_OT_FAULT_LIMIT As New stRegisterList("L1_CMD_OT_FAULT_LIMIT", 2718, 0, 16)  ' Word 0A9E  '' PMBus: L1_CMD_OT_FAULT_LIMIT
        Public L1_CMD_OT_FAULT_RESPONSE As New stRegisterList("L1_CMD_OT_FAULT_RESPONSE", 2720, 8, 8)  ' Word 0AA0  '' PMBus: L1_CMD_OT_FAULT_RESPONSE
        Public L1_CMD_OT_WARN_LIMIT As New stRegisterList("L1_CMD_OT_WARN_LIMIT", 2722, 0, 16)  ' Word 0AA2  '' PMBus: L1_CMD_OT_WARN_LIMIT
        Public L1_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L1_CMD_VIN_OV_FAULT_LIMIT", 2730, 0, 16)  ' Word 0AAA  '' PMBus: L1_CMD_VIN_OV_FAULT_LIMIT
        Public L1_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VIN_OV_FAULT_RESPONSE", 2732, 8, 8)  ' Word 0AAC  '' PMBus: L1_CMD_VIN_OV_FAULT_RESPONSE
        Public L1_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("L1_CMD_VIN_UV_WARN_LIMIT", 2736, 0, 16)  ' Word 0AB0  '' PMBus: L1_CMD_VIN_UV_WARN_LIMIT
        Public L1_CMD_POWER_GOOD_ON As New stRegisterList("L1_CMD_POWER_GOOD_ON", 2748, 0, 16)  ' Word 0ABC  '' PMBus: L1_CMD_POWER_GOOD_ON
        Public L1_CMD_POWER_GOOD_OFF As New stRegisterList("L1_CMD_POWER_GOOD_OFF", 2750, 0, 16)  ' Word 0ABE  '' PMBus: L1_CMD_POWER_GOOD_OFF
        Public L1_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L1_CMD_TON_MAX_FAULT_LIMIT", 2756, 0, 16)  ' Word 0AC4  '' PMBus: L1_CMD_TON_MAX_FAULT_LIMIT
        Public L1_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L1_CMD_TON_MAX_FAULT_RESPONSE", 2758, 8, 8)  ' Word 0AC6  '' PMBus: L1_CMD_TON_MAX_FAULT_RESPONSE
        Public L1_CMD_TOFF_DELAY As New stRegisterList("L1_CMD_TOFF_DELAY", 2760, 0, 16)  ' Word 0AC8  '' PMBus: L1_CMD_TOFF_DELAY
        Public L1_CMD_TOFF_FALL As New stRegisterList("L1_CMD_TOFF_FALL", 2762, 0, 16)  ' Word 0ACA  '' PMBus: L1_CMD_TOFF_FALL
        Public L1_CMD_MFR_TPGDLY As New stRegisterList("L1_CMD_MFR_TPGDLY", 2992, 0, 16)  ' Word 0BB0  '' PMBus: L1_CMD_MFR_TPGDLY
        Public L1_CMD_MFR_FCCM As New stRegisterList("L1_CMD_MFR_FCCM", 2994, 8, 8)  ' Word 0BB2  '' PMBus: L1_CMD_MFR_FCCM
#End Region

#Region "Loop 2 User"
        Public L2_IIN_OFFSET As New stRegisterList("L2_iin_offset", 3104, 0, 8)  ' Word 0C20  '' Telemetry: Input current offset
        Public L2_KPOLE1 As New stRegisterList("L2_kpole1", 3104, 12, 4)  ' Word 0C20  '' PI-Control: High frequency pole
        Public L2_KP As New stRegisterList("L2_kp", 3106, 2, 6)  ' Word 0C22  '' PI-Control: Proportional gain
        Public L2_KI As New stRegisterList("L2_ki", 3106, 10, 6)  ' Word 0C22  '' PI-Control: Integral gain
        Public L2_KD As New stRegisterList("L2_kd", 3108, 2, 6)  ' Word 0C24  '' assumed: D term, in the top byte of the le_th/kpwm word, which no RockyR2 field uses
        Public L2_LE_TH As New stRegisterList("L2_le_th", 3108, 8, 4)  ' Word 0C24  '' AOT Mode: Error threshold to exit AOT mode
        Public L2_KPWM As New stRegisterList("L2_kpwm", 3108, 12, 4)  ' Word 0C24  '' PI-Control: coefficient for PWM
        Public L2_VIN_UVP_EN As New stRegisterList("L2_vin_uvp_en", 3110, 0, 1)  ' Word 0C26  '' Fault handling: Enable Vin UV fault protection
        Public L2_DIODE_EMU_THRESH As New stRegisterList("L2_diode_emu_thresh", 3110, 1, 3)  ' Word 0C26  '' AOT Mode: Error threshold to start new pulse
        Public L2_FIXED_OVP_THRESH As New stRegisterList("L2_fixed_ovp_thresh", 3110, 4, 1)  ' Word 0C26  '' Fault handling: Sets fixed OVP threshold
        Public L2_DIODE_EMU_PW As New stRegisterList("L2_diode_emu_pw", 3110, 5, 3)  ' Word 0C26  '' AOT Mode: Pulse width during AOT mode
        Public L2_POST_DE_PW As New stRegisterList("L2_post_de_pw", 3110, 8, 2)  ' Word 0C26  '' AOT Mode: Pulse width of 1st pulse after exiting AOT mode
        Public L2_INDUCTOR_NI_THRESH As New stRegisterList("L2_inductor_ni_thresh", 3110, 10, 6)  ' Word 0C26  '' AOT Mode: Current threshold for inductor entering negative current range
        Public L2_D2A_PWS_DRV_SEL As New stRegisterList("L2_d2a_pws_drv_sel", 3112, 0, 1)  ' Word 0C28  '' Regulation settings: MOSFET gate drive strength
        Public L2_PHASE_PULLDN_EN As New stRegisterList("L2_phase_pulldn_en", 3112, 4, 1)  ' Word 0C28  '' Regulation settings: Enable 1k pull down in Tristate when Vout<1V
        Public L2_MIN_OFF_TIME As New stRegisterList("L2_min_off_time", 3112, 5, 1)  ' Word 0C28  '' Regulation settings: Minimum off time of PWM signal
        Public L2_D2A_LV_EN As New stRegisterList("L2_d2a_lv_en", 3112, 6, 1)  ' Word 0C28  '' Telemetry: Increase accuracy for Vin measurement below 3.5V
        Public L2_ECS_NULL_BELOW_200MV As New stRegisterList("L2_ecs_null_below_200mv", 3112, 7, 1)  ' Word 0C28  '' Telemetry: Sets Isense input to zero when VID<200mV
        Public L2_DUTYC_ADJ As New stRegisterList("L2_dutyc_adj", 3112, 8, 4)  ' Word 0C28  '' Telemetry: Duty cycle adjust for input current telemetry
        Public L2_DE_OFF_TIME_ADJ As New stRegisterList("L2_de_off_time_adj", 3112, 12, 4)  ' Word 0C28  '' AOT Mode: Diode emulation off-time adjustment for external powerstage
        Public L2_DAC_RESOLUTION As New stRegisterList("L2_dac_resolution", 3114, 2, 1)  ' Word 0C2A  '' Regulation settings: Sets VDAC resolution
        Public L2_FINE_CST_ADJ As New stRegisterList("L2_fine_cst_adj", 3114, 3, 5)  ' Word 0C2A  '' Regulation settings: Adjustment for the current sense timing signal
        Public L2_IOUT_OC_LIMIT_EXT As New stRegisterList("L2_iout_oc_limit_ext", 3114, 8, 4)  ' Word 0C2A  '' Fault handling: Extended OC limit during output voltage transition
        Public L2_BCC_FREQ As New stRegisterList("L2_bcc_freq", 3114, 12, 1)  ' Word 0C2A  '' AOT Mode: Boot capacitor charging frequency in Tristate
        Public L2_BCC_WIDTH As New stRegisterList("L2_bcc_width", 3114, 13, 3)  ' Word 0C2A  '' AOT Mode: SyncFET pulse for boot capacitor recharge in Tristate
#End Region

#Region "Loop 2 PMBus Commands"
        Public L2_CMD_OPERATION As New stRegisterList("L2_CMD_OPERATION", 3586, 8, 8)  ' Word 0E02  '' PMBus: L2_CMD_OPERATION
        Public L2_CMD_ON_OFF_CONFIG As New stRegisterList("L2_CMD_ON_OFF_CONFIG", 3588, 8, 8)  ' Word 0E04  '' PMBus: L2_CMD_ON_OFF_CONFIG
        Public L2_CMD_VOUT_MODE As New stRegisterList("L2_CMD_VOUT_MODE", 3648, 8, 8)  ' Word 0E40  '' PMBus: L2_CMD_VOUT_MODE
        Public L2_CMD_VOUT_COMMAND As New stRegisterList("L2_CMD_VOUT_COMMAND", 3650, 0, 16)  ' Word 0E42  '' PMBus: L2_CMD_VOUT_COMMAND
        Public L2_CMD_VOUT_TRIM As New stRegisterList("L2_CMD_VOUT_TRIM", 3652, 0, 16)  ' Word 0E44  '' PMBus: L2_CMD_VOUT_TRIM
        Public L2_CMD_VOUT_MAX As New stRegisterList("L2_CMD_VOUT_MAX", 3656, 0, 16)  ' Word 0E48  '' PMBus: L2_CMD_VOUT_MAX
        Public L2_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L2_CMD_VOUT_TRANSITION_RATE", 3662, 0, 16)  ' Word 0E4E  '' PMBus: L2_CMD_VOUT_TRANSITION_RATE
        Public L2_CMD_VOUT_SCALE_LOOP As New stRegisterList("L2_CMD_VOUT_SCALE_LOOP", 3666, 0, 16)  ' Word 0E52  '' PMBus: L2_CMD_VOUT_SCALE_LOOP
        Public L2_CMD_FREQUENCY_SWITCH As New stRegisterList("L2_CMD_FREQUENCY_SWITCH", 3686, 0, 16)  ' Word 0E66  '' PMBus: L2_CMD_FREQUENCY_SWITCH
        Public L2_CMD_VIN_ON As New stRegisterList("L2_CMD_VIN_ON", 3690, 0, 16)  ' Word 0E6A  '' PMBus: L2_CMD_VIN_ON
        Public L2_CMD_VIN_OFF As New stRegisterList("L2_CMD_VIN_OFF", 3692, 0, 16)  ' Word 0E6C  '' PMBus: L2_CMD_VIN_OFF
        Public L2_CMD_IOUT_CAL_OFFSET As New stRegisterList("L2_CMD_IOUT_CAL_OFFSET", 3698, 0, 16)  ' Word 0E72  '' PMBus: L2_CMD_IOUT_CAL_OFFSET
        Public L2_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("L2_CMD_VOUT_OV_FAULT_LIMIT", 3712, 0, 16)  ' Word 0E80  '' PMBus: L2_CMD_VOUT_OV_FAULT_LIMIT
        Public L2_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L2_CMD_VOUT_OV_FAULT_RESPONSE", 3714, 8, 8)  ' Word 0E82  '' PMBus: L2_CMD_VOUT_OV_FAULT_RESPONSE
        Public L2_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("L2_CMD_VOUT_OV_WARN_LIMIT", 3716, 0, 16)  ' Word 0E84  '' PMBus: L2_CMD_VOUT_OV_WARN_LIMIT
        Public L2_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("L2_CMD_VOUT_UV_WARN_LIMIT", 3718, 0, 16)  ' Word 0E86  '' PMBus: L2_CMD_VOUT_UV_WARN_LIMIT
        Public L2_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("L2_CMD_VOUT_UV_FAULT_LIMIT", 3720, 0, 16)  ' Word 0E88  '' PMBus: L2_CMD_VOUT_UV_FAULT_LIMIT
        Public L2_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L2_CMD_VOUT_UV_FAULT_RESPONSE", 3722, 8, 8)  ' Word 0E8A  '' PMBus: L2_CMD_VOUT_UV_FAULT_RESPONSE
        Public L2_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L2_CMD_IOUT_OC_FAULT_LIMIT", 3724, 0, 16)  ' Word 0E8C  '' PMBus: L2_CMD_IOUT_OC_FAULT_LIMIT
        Public L2_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L2_CMD_IOUT_OC_FAULT_RESPONSE", 3726, 8, 8)  ' Word 0E8E  '' PMBus: L2_CMD_IOUT_OC_FAULT_RESPONSE
        Public L2_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("L2_CMD_IOUT_OC_WARN_LIMIT", 3732, 0, 16)  ' Word 0E94  '' PMBus: L2_CMD_IOUT_OC_WARN_LIMIT
        Public L2_CMD_OT_FAULT_LIMIT As New stRegisterList("L2_CMD_OT_FAULT_LIMIT", 3742, 0, 16)  ' Word 0E9E  '' PMBus: L2_CMD_OT_FAULT_LIMIT
        Public L2_CMD_OT_FAULT_RESPONSE As New stRegisterList("L2_CMD_OT_FAULT_RESPONSE", 3744, 8, 8)  ' Word 0EA0  '' PMBus: L2_CMD_OT_FAULT_RESPONSE
        Public L2_CMD_OT_WARN_LIMIT As New stRegisterList("L2_CMD_OT_WARN_LIMIT", 3746, 0, 16)  ' Word 0EA2  '' PMBus: L2_CMD_OT_WARN_LIMIT
        Public L2_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L2_CMD_VIN_OV_FAULT_LIMIT", 3754, 0, 16)  ' Word 0EAA  '' PMBus: L2_CMD_VIN_OV_FAULT_LIMIT
        Public L2_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L2_CMD_VIN_OV_FAULT_RESPONSE", 3756, 8, 8)  ' Word 0EAC  '' PMBus: L2_CMD_VIN_OV_FAULT_RESPONSE
        Public L2_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("L2_CMD_VIN_UV_WARN_LIMIT", 3760, 0, 16)  ' Word 0EB0  '' PMBus: L2_CMD_VIN_UV_WARN_LIMIT
        Public L2_CMD_POWER_GOOD_ON As New stRegisterList("L2_CMD_POWER_GOOD_ON", 3772, 0, 16)  ' Word 0EBC  '' PMBus: L2_CMD_POWER_GOOD_ON
        Public L2_CMD_POWER_GOOD_OFF As New stRegisterList("L2_CMD_POWER_GOOD_OFF", 3774, 0, 16)  ' Word 0EBE  '' PMBus: L2_CMD_POWER_GOOD_OFF
        Public L2_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L2_CMD_TON_MAX_FAULT_LIMIT", 3780, 0, 16)  ' Word 0EC4  '' PMBus: L2_CMD_TON_MAX_FAULT_LIMIT
        Public L2_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L2_CMD_TON_MAX_FAULT_RESPONSE", 3782, 8, 8)  ' Word 0EC6  '' PMBus: L2_CMD_TON_MAX_FAULT_RESPONSE
        Public L2_CMD_TOFF_DELAY As New stRegisterList("L2_CMD_TOFF_DELAY", 3784, 0, 16)  ' Word 0EC8  '' PMBus: L2_CMD_TOFF_DELAY
        Public L2_CMD_TOFF_FALL As New stRegisterList("L2_CMD_TOFF_FALL", 3786, 0, 16)  ' Word 0ECA  '' PMBus: L2_CMD_TOFF_FALL
        Public L2_CMD_MFR_TPGDLY As New stRegisterList("L2_CMD_MFR_TPGDLY", 4016, 0, 16)  ' Word 0FB0  '' PMBus: L2_CMD_MFR_TPGDLY
        Public L2_CMD_MFR_FCCM As New stRegisterList("L2_CMD_MFR_FCCM", 4018, 8, 8)  ' Word 0FB2  '' PMBus: L2_CMD_MFR_FCCM
#End Region

#Region "Loop 3 User"
        Public L3_IIN_OFFSET As New stRegisterList("L3_iin_offset", 4128, 0, 8)  ' Word 1020  '' Telemetry: Input current offset
        Public L3_KPOLE1 As New stRegisterList("L3_kpole1", 4128, 12, 4)  ' Word 1020  '' PI-Control: High frequency pole
        Public L3_KP As New stRegisterList("L3_kp", 4130, 2, 6)  ' Word 1022  '' PI-Control: Proportional gain
        Public L3_KI As New stRegisterList("L3_ki", 4130, 10, 6)  ' Word 1022  '' PI-Control: Integral gain
        Public L3_KD As New stRegisterList("L3_kd", 4132, 2, 6)  ' Word 1024  '' assumed: D term, in the top byte of the le_th/kpwm word, which no RockyR2 field uses
        Public L3_LE_TH As New stRegisterList("L3_le_th", 4132, 8, 4)  ' Word 1024  '' AOT Mode: Error threshold to exit AOT mode
        Public L3_KPWM As New stRegisterList("L3_kpwm", 4132, 12, 4)  ' Word 1024  '' PI-Control: coefficient for PWM
        Public L3_VIN_UVP_EN As New stRegisterList("L3_vin_uvp_en", 4134, 0, 1)  ' Word 1026  '' Fault handling: Enable Vin UV fault protection
        Public L3_DIODE_EMU_THRESH As New stRegisterList("L3_diode_emu_thresh", 4134, 1, 3)  ' Word 1026  '' AOT Mode: Error threshold to start new pulse
        Public L3_FIXED_OVP_THRESH As New stRegisterList("L3_fixed_ovp_thresh", 4134, 4, 1)  ' Word 1026  '' Fault handling: Sets fixed OVP threshold
        Public L3_DIODE_EMU_PW As New stRegisterList("L3_diode_emu_pw", 4134, 5, 3)  ' Word 1026  '' AOT Mode: Pulse width during AOT mode
        Public L3_POST_DE_PW As New stRegisterList("L3_post_de_pw", 4134, 8, 2)  ' Word 1026  '' AOT Mode: Pulse width of 1st pulse after exiting AOT mode
        Public L3_INDUCTOR_NI_THRESH As New stRegisterList("L3_inductor_ni_thresh", 4134, 10, 6)  ' Word 1026  '' AOT Mode: Current threshold for inductor entering negative current range
        Public L3_D2A_PWS_DRV_SEL As New stRegisterList("L3_d2a_pws_drv_sel", 4136, 0, 1)  ' Word 1028  '' Regulation settings: MOSFET gate drive strength
        Public L3_PHASE_PULLDN_EN As New stRegisterList("L3_phase_pulldn_en", 4136, 4, 1)  ' Word 1028  '' Regulation settings: Enable 1k pull down in Tristate when Vout<1V
        Public L3_MIN_OFF_TIME As New stRegisterList("L3_min_off_time", 4136, 5, 1)  ' Word 1028  '' Regulation settings: Minimum off time of PWM signal
        Public L3_D2A_LV_EN As New stRegisterList("L3_d2a_lv_en", 4136, 6, 1)  ' Word 1028  '' Telemetry: Increase accuracy for Vin measurement below 3.5V
        Public L3_ECS_NULL_BELOW_200MV As New stRegisterList("L3_ecs_null_below_200mv", 4136, 7, 1)  ' Word 1028  '' Telemetry: Sets Isense input to zero when VID<200mV
        Public L3_DUTYC_ADJ As New stRegisterList("L3_dutyc_adj", 4136, 8, 4)  ' Word 1028  '' Telemetry: Duty cycle adjust for input current telemetry
        Public L3_DE_OFF_TIME_ADJ As New stRegisterList("L3_de_off_time_adj", 4136, 12, 4)  ' Word 1028  '' AOT Mode: Diode emulation off-time adjustment for external powerstage
        Public L3_DAC_RESOLUTION As New stRegisterList("L3_dac_resolution", 4138, 2, 1)  ' Word 102A  '' Regulation settings: Sets VDAC resolution
        Public L3_FINE_CST_ADJ As New stRegisterList("L3_fine_cst_adj", 4138, 3, 5)  ' Word 102A  '' Regulation settings: Adjustment for the current sense timing signal
        Public L3_IOUT_OC_LIMIT_EXT As New stRegisterList("L3_iout_oc_limit_ext", 4138, 8, 4)  ' Word 102A  '' Fault handling: Extended OC limit during output voltage transition
        Public L3_BCC_FREQ As New stRegisterList("L3_bcc_freq", 4138, 12, 1)  ' Word 102A  '' AOT Mode: Boot capacitor charging frequency in Tristate
        Public L3_BCC_WIDTH As New stRegisterList("L3_bcc_width", 4138, 13, 3)  ' Word 102A  '' AOT Mode: SyncFET pulse for boot capacitor recharge in Tristate
#End Region

#Region "Loop 3 PMBus Commands"
        Public L3_CMD_OPERATION As New stRegisterList("L3_CMD_OPERATION", 4610, 8, 8)  ' Word 1202  '' PMBus: L3_CMD_OPERATION
        Public L3_CMD_ON_OFF_CONFIG As New stRegisterList("L3_CMD_ON_OFF_CONFIG", 4612, 8, 8)  ' Word 1204  '' PMBus: L3_CMD_ON_OFF_CONFIG
        Public L3_CMD_VOUT_MODE As New stRegisterList("L3_CMD_VOUT_MODE", 4672, 8, 8)  ' Word 1240  '' PMBus: L3_CMD_VOUT_MODE
        Public L3_CMD_VOUT_COMMAND As New stRegisterList("L3_CMD_VOUT_COMMAND", 4674, 0, 16)  ' Word 1242  '' PMBus: L3_CMD_VOUT_COMMAND
        Public L3_CMD_VOUT_TRIM As New stRegisterList("L3_CMD_VOUT_TRIM", 4676, 0, 16)  ' Word 1244  '' PMBus: L3_CMD_VOUT_TRIM
        Public L3_CMD_VOUT_MAX As New stRegisterList("L3_CMD_VOUT_MAX", 4680, 0, 16)  ' Word 1248  '' PMBus: L3_CMD_VOUT_MAX
        Public L3_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L3_CMD_VOUT_TRANSITION_RATE", 4686, 0, 16)  ' Word 124E  '' PMBus: L3_CMD_VOUT_TRANSITION_RATE
        Public L3_CMD_VOUT_SCALE_LOOP As New stRegisterList("L3_CMD_VOUT_SCALE_LOOP", 4690, 0, 16)  ' Word 1252  '' PMBus: L3_CMD_VOUT_SCALE_LOOP
        Public L3_CMD_FREQUENCY_SWITCH As New stRegisterList("L3_CMD_FREQUENCY_SWITCH", 4710, 0, 16)  ' Word 1266  '' PMBus: L3_CMD_FREQUENCY_SWITCH
        Public L3_CMD_VIN_ON As New stRegisterList("L3_CMD_VIN_ON", 4714, 0, 16)  ' Word 126A  '' PMBus: L3_CMD_VIN_ON
        Public L3_CMD_VIN_OFF As New stRegisterList("L3_CMD_VIN_OFF", 4716, 0, 16)  ' Word 126C  '' PMBus: L3_CMD_VIN_OFF
        Public L3_CMD_IOUT_CAL_OFFSET As New stRegisterList("L3_CMD_IOUT_CAL_OFFSET", 4722, 0, 16)  ' Word 1272  '' PMBus: L3_CMD_IOUT_CAL_OFFSET
        Public L3_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("L3_CMD_VOUT_OV_FAULT_LIMIT", 4736, 0, 16)  ' Word 1280  '' PMBus: L3_CMD_VOUT_OV_FAULT_LIMIT
        Public L3_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L3_CMD_VOUT_OV_FAULT_RESPONSE", 4738, 8, 8)  ' Word 1282  '' PMBus: L3_CMD_VOUT_OV_FAULT_RESPONSE
        Public L3_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("L3_CMD_VOUT_OV_WARN_LIMIT", 4740, 0, 16)  ' Word 1284  '' PMBus: L3_CMD_VOUT_OV_WARN_LIMIT
        Public L3_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("L3_CMD_VOUT_UV_WARN_LIMIT", 4742, 0, 16)  ' Word 1286  '' PMBus: L3_CMD_VOUT_UV_WARN_LIMIT
        Public L3_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("L3_CMD_VOUT_UV_FAULT_LIMIT", 4744, 0, 16)  ' Word 1288  '' PMBus: L3_CMD_VOUT_UV_FAULT_LIMIT
        Public L3_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L3_CMD_VOUT_UV_FAULT_RESPONSE", 4746, 8, 8)  ' Word 128A  '' PMBus: L3_CMD_VOUT_UV_FAULT_RESPONSE
        Public L3_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L3_CMD_IOUT_OC_FAULT_LIMIT", 4748, 0, 16)  ' Word 128C  '' PMBus: L3_CMD_IOUT_OC_FAULT_LIMIT
        Public L3_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L3_CMD_IOUT_OC_FAULT_RESPONSE", 4750, 8, 8)  ' Word 128E  '' PMBus: L3_CMD_IOUT_OC_FAULT_RESPONSE
        Public L3_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("L3_CMD_IOUT_OC_WARN_LIMIT", 4756, 0, 16)  ' Word 1294  '' PMBus: L3_CMD_IOUT_OC_WARN_LIMIT
        Public L3_CMD_OT_FAULT_LIMIT As New stRegisterList("L3_CMD_OT_FAULT_LIMIT", 4766, 0, 16)  ' Word 129E  '' PMBus: L3_CMD_OT_FAULT_LIMIT
        Public L3_CMD_OT_FAULT_RESPONSE As New stRegisterList("L3_CMD_OT_FAULT_RESPONSE", 4768, 8, 8)  ' Word 12A0  '' PMBus: L3_CMD_OT_FAULT_RESPONSE
        Public L3_CMD_OT_WARN_LIMIT As New stRegisterList("L3_CMD_OT_WARN_LIMIT", 4770, 0, 16)  ' Word 12A2  '' PMBus: L3_CMD_OT_WARN_LIMIT
        Public L3_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L3_CMD_VIN_OV_FAULT_LIMIT", 4778, 0, 16)  ' Word 12AA  '' PMBus: L3_CMD_VIN_OV_FAULT_LIMIT
        Public L3_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L3_CMD_VIN_OV_FAULT_RESPONSE", 4780, 8, 8)  ' Word 12AC  '' PMBus: L3_CMD_VIN_OV_FAULT_RESPONSE
        Public L3_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("L3_CMD_VIN_UV_WARN_LIMIT", 4784, 0, 16)  ' Word 12B0  '' PMBus: L3_CMD_VIN_UV_WARN_LIMIT
        Public L3_CMD_POWER_GOOD_ON As New stRegisterList("L3_CMD_POWER_GOOD_ON", 4796, 0, 16)  ' Word 12BC  '' PMBus: L3_CMD_POWER_GOOD_ON
        Public L3_CMD_POWER_GOOD_OFF As New stRegisterList("L3_CMD_POWER_GOOD_OFF", 4798, 0, 16)  ' Word 12BE  '' PMBus: L3_CMD_POWER_GOOD_OFF
        Public L3_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L3_CMD_TON_MAX_FAULT_LIMIT", 4804, 0, 16)  ' Word 12C4  '' PMBus: L3_CMD_TON_MAX_FAULT_LIMIT
        Public L3_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L3_CMD_TON_MAX_FAULT_RESPONSE", 4806, 8, 8)  ' Word 12C6  '' PMBus: L3_CMD_TON_MAX_FAULT_RESPONSE
        Public L3_CMD_TOFF_DELAY As New stRegisterList("L3_CMD_TOFF_DELAY", 4808, 0, 16)  ' Word 12C8  '' PMBus: L3_CMD_TOFF_DELAY
        Public L3_CMD_TOFF_FALL As New stRegisterList("L3_CMD_TOFF_FALL", 4810, 0, 16)  ' Word 12CA  '' PMBus: L3_CMD_TOFF_FALL
        Public L3_CMD_MFR_TPGDLY As New stRegisterList("L3_CMD_MFR_TPGDLY", 5040, 0, 16)  ' Word 13B0  '' PMBus: L3_CMD_MFR_TPGDLY
        Public L3_CMD_MFR_FCCM As New stRegisterList("L3_CMD_MFR_FCCM", 5042, 8, 8)  ' Word 13B2  '' PMBus: L3_CMD_MFR_FCCM
#End Region

#Region "LDO User"
        Public LDO_AAF_EN As New stRegisterList("ldo_aaf_en", 5152, 0, 1)  ' Word 1420  '' Regulation settings: Enable anti-alias filter
        Public LDO_IREPORT_DISABLE As New stRegisterList("ldo_ireport_disable", 5152, 3, 1)  ' Word 1420  '' Power savings: Disable current reporting
        Public LDO_DISABLE As New stRegisterList("ldo_disable", 5152, 6, 1)  ' Word 1420  '' Power savings: Disable LDO
        Public LDO_TRACK_CONFIG As New stRegisterList("ldo_track_config", 5152, 7, 1)  ' Word 1420  '' Regulation settings: Enable tracking mode
        Public LDO_TARGET_VOUT As New stRegisterList("ldo_target_vout", 5152, 8, 8)  ' Word 1420  '' Regulation settings: Output target voltage
#End Region

#Region "LDO PMBus Commands"
        Public LDO_CMD_OPERATION As New stRegisterList("LDO_CMD_OPERATION", 5634, 8, 8)  ' Word 1602  '' PMBus: LDO_CMD_OPERATION
        Public LDO_CMD_ON_OFF_CONFIG As New stRegisterList("LDO_CMD_ON_OFF_CONFIG", 5636, 8, 8)  ' Word 1604  '' PMBus: LDO_CMD_ON_OFF_CONFIG
        Public LDO_CMD_VOUT_MODE As New stRegisterList("LDO_CMD_VOUT_MODE", 5696, 8, 8)  ' Word 1640  '' PMBus: LDO_CMD_VOUT_MODE
        Public LDO_CMD_VIN_ON As New stRegisterList("LDO_CMD_VIN_ON", 5738, 0, 16)  ' Word 166A  '' PMBus: LDO_CMD_VIN_ON
        Public LDO_CMD_VIN_OFF As New stRegisterList("LDO_CMD_VIN_OFF", 5740, 0, 16)  ' Word 166C  '' PMBus: LDO_CMD_VIN_OFF
        Public LDO_CMD_IOUT_CAL_OFFSET As New stRegisterList("LDO_CMD_IOUT_CAL_OFFSET", 5746, 0, 16)  ' Word 1672  '' PMBus: LDO_CMD_IOUT_CAL_OFFSET
        Public LDO_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("LDO_CMD_VOUT_OV_FAULT_RESPONSE", 5762, 8, 8)  ' Word 1682  '' PMBus: LDO_CMD_VOUT_OV_FAULT_RESPONSE
        Public LDO_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("LDO_CMD_IOUT_OC_FAULT_RESPONSE", 5774, 8, 8)  ' Word 168E  '' PMBus: LDO_CMD_IOUT_OC_FAULT_RESPONSE
        Public LDO_CMD_OT_FAULT_LIMIT As New stRegisterList("LDO_CMD_OT_FAULT_LIMIT", 5790, 0, 16)  ' Word 169E  '' PMBus: LDO_CMD_OT_FAULT_LIMIT
        Public LDO_CMD_OT_FAULT_RESPONSE As New stRegisterList("LDO_CMD_OT_FAULT_RESPONSE", 5792, 8, 8)  ' Word 16A0  '' PMBus: LDO_CMD_OT_FAULT_RESPONSE
        Public LDO_CMD_OT_WARN_LIMIT As New stRegisterList("LDO_CMD_OT_WARN_LIMIT", 5794, 0, 16)  ' Word 16A2  '' PMBus: LDO_CMD_OT_WARN_LIMIT
        Public LDO_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("LDO_CMD_VIN_OV_FAULT_LIMIT", 5802, 0, 16)  ' Word 16AA  '' PMBus: LDO_CMD_VIN_OV_FAULT_LIMIT
        Public LDO_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("LDO_CMD_VIN_OV_FAULT_RESPONSE", 5804, 8, 8)  ' Word 16AC  '' PMBus: LDO_CMD_VIN_OV_FAULT_RESPONSE
        Public LDO_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("LDO_CMD_VIN_UV_WARN_LIMIT", 5808, 0, 16)  ' Word 16B0  '' PMBus: LDO_CMD_VIN_UV_WARN_LIMIT
        Public LDO_CMD_POWER_GOOD_ON As New stRegisterList("LDO_CMD_POWER_GOOD_ON", 5820, 0, 16)  ' Word 16BC  '' PMBus: LDO_CMD_POWER_GOOD_ON
        Public LDO_CMD_POWER_GOOD_OFF As New stRegisterList("LDO_CMD_POWER_GOOD_OFF", 5822, 0, 16)  ' Word 16BE  '' PMBus: LDO_CMD_POWER_GOOD_OFF
        Public LDO_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("LDO_CMD_TON_MAX_FAULT_RESPONSE", 5830, 8, 8)  ' Word 16C6  '' PMBus: LDO_CMD_TON_MAX_FAULT_RESPONSE
        Public LDO_CMD_MFR_TPGDLY As New stRegisterList("LDO_CMD_MFR_TPGDLY", 6064, 0, 16)  ' Word 17B0  '' PMBus: LDO_CMD_MFR_TPGDLY
        Public LDO_CMD_MFR_LDO_MARGIN As New stRegisterList("LDO_CMD_MFR_LDO_MARGIN", 6076, 8, 8)  ' Word 17BC  '' PMBus: MFR_LDO_MARGIN (0xDE), the last LDO command kept in the image
#End Region
    End Class

End Module
