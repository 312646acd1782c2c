''' <summary>
''' Register map of the AcadieR0 two-loop controller: common registers at &amp;H00 to &amp;HFD, loop 0
''' at &amp;H400 and loop 1 at &amp;H800, each loop with its PMBus command words at block base + &amp;H200
''' + 2 × command code. Only the fields the program uses are listed. Each entry is name, word
''' address, bit offset and width, with the same numbers as the rows of AcadieR0RegisterDesigner.
''' Against EvsanorRegisterList and AcadiaR1RegisterList, the common user words from &amp;H30 on sit
''' one word (2 bytes) higher, because &amp;H30 holds the two SVID power-in maxima; the loop blocks
''' are longer by one word. Fields that table lacks follow EvsanorRegisterList with that shift, and
''' SVID fields follow AcadiaRegisterList; a trailing comment names the source of each such field.
''' </summary>
Module AcadieR0RegisterList
    ''' <summary>
    ''' The one shared instance. Its fields are public and writable, so every caller sees the same
    ''' entries.
    ''' </summary>
    Public AcadieR0 As New AcadieR0RegisterClass
    ''' <summary>
    ''' Device Specific Register Implementation
    ''' </summary>
    Public Class AcadieR0RegisterClass
        Inherits DeviceRegisterClass

        'nvm_image
        ''' <summary>
        ''' End values are inclusive and odd. The user block runs one word further than Evsanor's, to
        ''' &amp;H5E, which holds user_password; the other common blocks are Evsanor's.
        ''' </summary>
        Public ComCnfgEnd As Integer = &H3
        Public ComTrimStart As Integer = &H8
        Public ComTrimEnd As Integer = &H1F
        Public ComUserStart As Integer = &H20
        Public ComUserEnd As Integer = &H5F
        Public ComROStart As Integer = &H60
        Public ComROEnd As Integer = &H7F
        Public ComRWStart As Integer = &H80
        Public ComRWEnd As Integer = &HA9
        Public ComUserROStart As Integer = &HF6
        Public ComUserROEnd As Integer = &HFD

        ''' <summary>
        ''' Offsets inside one loop's block (base &amp;H400 for loop 0, &amp;H800 for loop 1). The last
        ''' loop user word is &amp;H48, which holds the current-synthesis fields.
        ''' </summary>
        Public LoopTrimEnd As Integer = &H5
        Public LoopUserStart As Integer = &H20
        Public LoopUserEnd As Integer = &H49
        Public LoopROStart As Integer = &H60
        Public LoopROEnd As Integer = &H6B
        Public LoopRWStart As Integer = &H80
        Public LoopRWEnd As Integer = &H85

        'common registers
        Public CNFG_TSEN_SEL_MODE_TSEN1 As New stRegisterList("cnfg_tsen_sel_mode_tsen1", &H0, &HC, 2)
        Public CNFG_TSEN_SEL_MODE_TSEN2 As New stRegisterList("cnfg_tsen_sel_mode_tsen2", &H0, &HE, 2)
        Public CNFG_MFR_EN_HP As New stRegisterList("cnfg_mfr_en_hp", &H2, &HE, 1) 'as EvsanorRegisterList
        Public CNFG_MFR_EN_TORRITIX As New stRegisterList("cnfg_mfr_en_torritix", &H2, &HF, 1) 'as EvsanorRegisterList
        Public LOOP_2_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_2_phase_active_max_trim", &H18, &H2, 2) 'as EvsanorRegisterList
        Public LOOP_1_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_1_phase_active_max_trim", &H18, &H5, 3) 'as EvsanorRegisterList
        Public I2C_DEVICE_ADDR As New stRegisterList("i2c_device_addr", &H20, &H1, 7)
        Public PMB_DEVICE_ADDR As New stRegisterList("pmb_device_addr", &H20, &H9, 7)
        Public VAUX_UV_EN As New stRegisterList("vaux_uv_en", &H22, &H1, 1)
        Public FIXED_OVP_THRESH As New stRegisterList("fixed_ovp_thresh", &H22, &H3, 2)
        Public PS4_DVID_OR_DECAY As New stRegisterList("ps4_dvid_or_decay", &H24, &H6, 1) 'assumed: a free bit of &H24 (&H30 and &H32 are full here)
        Public PS4_ENABLE As New stRegisterList("ps4_enable", &H24, &H7, 1) 'assumed: a free bit of &H24 (&H30 and &H32 are full here)
        Public LOOP_1_READ_IOUT_SCALE As New stRegisterList("loop_1_read_iout_scale", &H24, &H8, 1)
        Public LOOP_2_PHASE_ACTIVE_MAX As New stRegisterList("loop_2_phase_active_max", &H24, &HA, 2)
        Public LOOP_1_PHASE_ACTIVE_MAX As New stRegisterList("loop_1_phase_active_max", &H24, &HD, 3)
        Public INPUT_CURRENT_SCALE As New stRegisterList("input_current_scale", &H2A, &HA, 2)
        Public D2P_SVID_PAD_OUTPUT_MODE As New stRegisterList("d2p_svid_pad_output_mode", &H2C, &HE, 2) 'as AcadiaRegisterList
        Public SVID_DISABLE_PS_IN_DVID As New stRegisterList("svid_disable_ps_in_dvid", &H2E, &HA, 1) 'as AcadiaRegisterList
        Public SVID_PROTOCOL_ID As New stRegisterList("svid_protocol_id", &H2E, &HB, 5)
        Public PMB_MFR_ID As New stRegisterList("pmb_mfr_id", &H34, &H0, 16) 'EvsanorRegisterList address + 2
        Public PMB_MFR_DATE As New stRegisterList("pmb_mfr_date", &H36, &H0, 16) 'EvsanorRegisterList address + 2
        Public PWM_EN_ATS_LOOP_1 As New stRegisterList("pwm_en_ats_loop_1", &H40, &H6, 1) 'EvsanorRegisterList address + 2
        Public PWM_EN_ATS_LOOP_2 As New stRegisterList("pwm_en_ats_loop_2", &H40, &H7, 1) 'EvsanorRegisterList address + 2
        Public AUTO_LOW_POWER_EN As New stRegisterList("auto_low_power_en", &H42, &H5, 1)
        Public DISABLE_OUTPUT As New stRegisterList("disable_output", &H42, &H6, 2)
        Public VAUX_UV_HTH As New stRegisterList("vaux_uv_hth", &H44, &H0, 8)
        Public VAUX_UV_LTH As New stRegisterList("vaux_uv_lth", &H44, &H8, 8)
        Public ISNS_USER_GAIN_PHASE_1 As New stRegisterList("isns_user_gain_phase_1", &H46, &H2, 6)
        Public ISNS_USER_GAIN_PHASE_2 As New stRegisterList("isns_user_gain_phase_2", &H46, &HA, 6)
        Public ISNS_USER_GAIN_PHASE_3 As New stRegisterList("isns_user_gain_phase_3", &H48, &H2, 6)
        Public ISNS_USER_GAIN_PHASE_4 As New stRegisterList("isns_user_gain_phase_4", &H48, &HA, 6)
        Public ISNS_USER_GAIN_PHASE_5 As New stRegisterList("isns_user_gain_phase_5", &H4A, &H2, 6)
        Public ISNS_USER_GAIN_PHASE_6 As New stRegisterList("isns_user_gain_phase_6", &H4A, &HA, 6)
        Public ISNS_USER_GAIN_PHASE_7 As New stRegisterList("isns_user_gain_phase_7", &H4C, &H2, 6)
        Public ISNS_USER_GAIN_PHASE_8 As New stRegisterList("isns_user_gain_phase_8", &H4C, &HA, 6)
        Public PH1_CURRENT_OFFSET As New stRegisterList("ph1_current_offset", &H4E, &H2, 6)
        Public PH2_CURRENT_OFFSET As New stRegisterList("ph2_current_offset", &H4E, &HA, 6)
        Public PH3_CURRENT_OFFSET As New stRegisterList("ph3_current_offset", &H50, &H2, 6)
        Public PH4_CURRENT_OFFSET As New stRegisterList("ph4_current_offset", &H50, &HA, 6)
        Public PH5_CURRENT_OFFSET As New stRegisterList("ph5_current_offset", &H52, &H2, 6)
        Public PH6_CURRENT_OFFSET As New stRegisterList("ph6_current_offset", &H52, &HA, 6)
        Public PH7_CURRENT_OFFSET As New stRegisterList("ph7_current_offset", &H54, &H2, 6)
        Public PH8_CURRENT_OFFSET As New stRegisterList("ph8_current_offset", &H54, &HA, 6)
        Public PMB_USER_DATA_00 As New stRegisterList("pmb_user_data_00", &H56, &H0, 16) 'EvsanorRegisterList address + 2
        Public PACKAGE_CONFIG As New stRegisterList("package_config", &H5A, &HC, 4)
        Public PI_CAL_CORRECT_EN As New stRegisterList("pi_cal_correct_en", &H5C, &H2, 1)
        Public IIN_GAIN_ADJ As New stRegisterList("iin_gain_adj", &H5C, &H3, 5)
        Public PI_IIN_OUTPUT_AMP_GAIN As New stRegisterList("pi_iin_output_amp_gain", &H5C, &H8, 1)
        Public IIN_CONFIG_SELECT As New stRegisterList("iin_config_select", &H5C, &H9, 3)
        Public USER_PASSWORD As New stRegisterList("user_password", &H5E, &H0, 16)
        Public CHIP_ENABLES_EFF As New stRegisterList("chip_enables_eff", &H6E, &H2, 2) 'as EvsanorRegisterList
        Public LATCHED_PROG As New stRegisterList("latched_prog", &H74, &H0, 4) 'as EvsanorRegisterList
        Public VIN_UVP_EN As New stRegisterList("vin_uvp_en", &H80, &H4, 1)
        Public SVID_CLK_DATA_PULLUP_EN As New stRegisterList("svid_clk_data_pullup_en", &H82, &H0, 1) 'as AcadiaRegisterList
        Public SVID_ALERT_PULLUP_EN As New stRegisterList("svid_alert_pullup_en", &H82, &H1, 1) 'as AcadiaRegisterList
        Public PHASE_GATE As New stRegisterList("phase_gate", &H82, &H7, 1)
        Public L0_SELECT_PHASE As New stRegisterList("L0_select_phase", &H94, &H3, 3)
        Public L1_SELECT_PHASE As New stRegisterList("L1_select_phase", &H94, &H6, 2)
        Public PX_SELECT As New stRegisterList("px_select", &H94, &H9, 3) 'as EvsanorRegisterList
        Public IR_DEBUG_LOCK As New stRegisterList("ir_debug_lock", &H94, &HE, 1) 'as EvsanorRegisterList
        Public IR_TRIM_LOCK As New stRegisterList("ir_trim_lock", &H94, &HF, 1) 'as EvsanorRegisterList
        Public NVM_COMMAND As New stRegisterList("nvm_command", &H96, &H0, 16) 'as EvsanorRegisterList
        Public TRIM_TRY_PASSWORD As New stRegisterList("trim_try_password", &H9A, &H0, 16) 'as EvsanorRegisterList

        ''' <summary>
        ''' Loop 0 block. Each L1_ field below sits &amp;H400 above its L0_ twin with the same offset and
        ''' width.
        ''' </summary>
        Public L0_RELATIVE_OVP_THRESH_EN As New stRegisterList("L0_relative_ovp_thresh_en", &H420, &H0, 1)
        Public L0_RELATIVE_OVP_THRESH As New stRegisterList("L0_relative_ovp_thresh", &H420, &H1, 3)
        Public L0_RELATIVE_UVP_THRESH_EN As New stRegisterList("L0_relative_uvp_thresh_en", &H420, &H4, 1)
        Public L0_RELATIVE_UVP_THRESH As New stRegisterList("L0_relative_uvp_thresh", &H420, &H5, 3)
        Public L0_KP As New stRegisterList("L0_kp", &H422, &H2, 6)
        Public L0_KI As New stRegisterList("L0_ki", &H422, &HA, 6)
        Public L0_KD As New stRegisterList("L0_kd", &H424, &H2, 6)
        Public L0_KPOLE1 As New stRegisterList("L0_kpole1", &H424, &H8, 4)
        Public L0_KPOLE2 As New stRegisterList("L0_kpole2", &H424, &HC, 4)
        Public L0_SEL_SVID_OR_PMBUS As New stRegisterList("L0_sel_svid_or_pmbus", &H42A, &H9, 1)
        Public L0_ADD_ICC_MAX As New stRegisterList("L0_add_icc_max", &H42C, &H0, 8)
        Public L0_ICC_MAX As New stRegisterList("L0_icc_max", &H42C, &H8, 8)
        Public L0_SVID_ALERT_IN_DECAY As New stRegisterList("L0_svid_alert_in_decay", &H42E, &H9, 1)
        Public L0_SVID_ALERT_ON_0V As New stRegisterList("L0_svid_alert_on_0v", &H42E, &HA, 1)
        Public L0_SVID_ALERT_ON_STARTUP As New stRegisterList("L0_svid_alert_on_startup", &H42E, &HC, 1)
        Public L0_SVID_VID_STEP_SEL As New stRegisterList("L0_svid_vid_step_sel", &H42E, &HD, 1)
        Public L0_DVID_DELAY As New stRegisterList("L0_dvid_delay", &H430, &H4, 4)
        Public L0_VR13_HC_SUPPORT As New stRegisterList("L0_vr13_hc_support", &H434, &H4, 1)
        Public L0_VR13_HC_ACTIVE As New stRegisterList("L0_vr13_hc_active", &H434, &H5, 1)
        Public L0_FC_D As New stRegisterList("L0_fc_d", &H436, &H0, 4)
        Public L0_FC_HTH As New stRegisterList("L0_fc_hth", &H436, &H4, 4)
        Public L0_FC_SHAPE As New stRegisterList("L0_fc_shape", &H436, &H8, 3)
        Public L0_FC_P As New stRegisterList("L0_fc_p", &H436, &HB, 5)
        Public L0_LOADLINE_BW As New stRegisterList("L0_loadline_bw", &H43C, &H3, 5)
        Public L0_ERR_LTH As New stRegisterList("L0_err_lth", &H43C, &H8, 4)
        Public L0_PHASE_CURRENT_LIMIT As New stRegisterList("L0_phase_current_limit", &H43E, &H8, 8)
        Public L0_DIODE_BRAKE As New stRegisterList("L0_diode_brake", &H442, &H8, 1)

        'loop 1 registers
        Public L1_RELATIVE_OVP_THRESH_EN As New stRegisterList("L1_relative_ovp_thresh_en", &H820, &H0, 1)
        Public L1_RELATIVE_OVP_THRESH As New stRegisterList("L1_relative_ovp_thresh", &H820, &H1, 3)
        Public L1_RELATIVE_UVP_THRESH_EN As New stRegisterList("L1_relative_uvp_thresh_en", &H820, &H4, 1)
        Public L1_RELATIVE_UVP_THRESH As New stRegisterList("L1_relative_uvp_thresh", &H820, &H5, 3)
        Public L1_KP As New stRegisterList("L1_kp", &H822, &H2, 6)
        Public L1_KI As New stRegisterList("L1_ki", &H822, &HA, 6)
        Public L1_KD As New stRegisterList("L1_kd", &H824, &H2, 6)
        Public L1_KPOLE1 As New stRegisterList("L1_kpole1", &H824, &H8, 4)
        Public L1_KPOLE2 As New stRegisterList("L1_kpole2", &H824, &HC, 4)
        Public L1_SEL_SVID_OR_PMBUS As New stRegisterList("L1_sel_svid_or_pmbus", &H82A, &H9, 1)
        Public L1_ADD_ICC_MAX As New stRegisterList("L1_add_icc_max", &H82C, &H0, 8)
        Public L1_ICC_MAX As New stRegisterList("L1_icc_max", &H82C, &H8, 8)
        Public L1_SVID_ALERT_IN_DECAY As New stRegisterList("L1_svid_alert_in_decay", &H82E, &H9, 1)
        Public L1_SVID_ALERT_ON_0V As New stRegisterList("L1_svid_alert_on_0v", &H82E, &HA, 1)
        Public L1_SVID_ALERT_ON_STARTUP As New stRegisterList("L1_svid_alert_on_startup", &H82E, &HC, 1)
        Public L1_SVID_VID_STEP_SEL As New stRegisterList("L1_svid_vid_step_sel", &H82E, &HD, 1)
        Public L1_DVID_DELAY As New stRegisterList("L1_dvid_delay", &H830, &H4, 4)
        Public L1_VR13_HC_SUPPORT As New stRegisterList("L1_vr13_hc_support", &H834, &H4, 1)
        Public L1_VR13_HC_ACTIVE As New stRegisterList("L1_vr13_hc_active", &H834, &H5, 1)
        Public L1_FC_D As New stRegisterList("L1_fc_d", &H836, &H0, 4)
        Public L1_FC_HTH As New stRegisterList("L1_fc_hth", &H836, &H4, 4)
        Public L1_FC_SHAPE As New stRegisterList("L1_fc_shape", &H836, &H8, 3)
        Public L1_FC_P As New stRegisterList("L1_fc_p", &H836, &HB, 5)
        Public L1_LOADLINE_BW As New stRegisterList("L1_loadline_bw", &H83C, &H3, 5)
        Public L1_ERR_LTH As New stRegisterList("L1_err_lth", &H83C, &H8, 4)
        Public L1_PHASE_CURRENT_LIMIT As New stRegisterList("L1_phase_current_limit", &H83E, &H8, 8)
        Public L1_DIODE_BRAKE As New stRegisterList("L1_diode_brake", &H842, &H8, 1)

        'power saving (AcadieR0PowerSaving), as AcadieR0RegisterDesigner
        Public PHASE_CURRENT_THRESH_SCALE As New stRegisterList("phase_current_thresh_scale", &H24, &H0, 1)
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", &H26, &H0, 4)
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", &H26, &H4, 4)
        Public LOOP_1_PHASE3_DELTA As New stRegisterList("loop_1_phase3_delta", &H26, &H8, 4)
        Public LOOP_1_PHASE4_DELTA As New stRegisterList("loop_1_phase4_delta", &H26, &HC, 4)
        Public LOOP_1_PHASE5_DELTA As New stRegisterList("loop_1_phase5_delta", &H28, &H0, 4)
        Public LOOP_1_PHASE6_DELTA As New stRegisterList("loop_1_phase6_delta", &H28, &H4, 4)
        Public LOOP_2_PHASE1_THRESH As New stRegisterList("loop_2_phase1_thresh", &H28, &H8, 4)
        Public LOOP_2_PHASE2_DELTA As New stRegisterList("loop_2_phase2_delta", &H28, &HC, 4)
        Public L0_DIODE_EMU_PW As New stRegisterList("L0_diode_emu_pw", &H428, &H5, 3)
        Public L0_DIODE_EMU_THRESH As New stRegisterList("L0_diode_emu_thresh", &H428, &H9, 3)
        Public L0_DE_OFF_TIME_ADJ As New stRegisterList("L0_de_off_time_adj", &H428, &HC, 4)
        Public L0_LE_TH As New stRegisterList("L0_le_th", &H42A, &HC, 4)
        Public L0_AUTO_PS_MODE As New stRegisterList("L0_auto_ps_mode", &H434, &HB, 1)
        Public L0_INDUCTOR_NI_THRESH As New stRegisterList("L0_inductor_ni_thresh", &H442, &HA, 6)
        Public L1_DIODE_EMU_PW As New stRegisterList("L1_diode_emu_pw", &H828, &H5, 3)
        Public L1_DIODE_EMU_THRESH As New stRegisterList("L1_diode_emu_thresh", &H828, &H9, 3)
        Public L1_DE_OFF_TIME_ADJ As New stRegisterList("L1_de_off_time_adj", &H828, &HC, 4)
        Public L1_LE_TH As New stRegisterList("L1_le_th", &H82A, &HC, 4)
        Public L1_AUTO_PS_MODE As New stRegisterList("L1_auto_ps_mode", &H834, &HB, 1)
        Public L1_INDUCTOR_NI_THRESH As New stRegisterList("L1_inductor_ni_thresh", &H842, &HA, 6)

        ''' <summary>
        ''' PMBus command words of loop 0 at &amp;H600 + 2 × command code, for example OPERATION (01h) at
        ''' &amp;H602; loop 1's are &amp;H400 higher.
        ''' </summary>
        Public L0_CMD_VOUT_DROOP As New stRegisterList("L0_CMD_VOUT_DROOP", &H650, &H0, 16)
        Public L0_CMD_FREQUENCY_SWITCH As New stRegisterList("L0_CMD_FREQUENCY_SWITCH", &H666, &H0, 16)
        Public L0_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L0_CMD_IOUT_OC_FAULT_RESPONSE", &H68E, &H8, 8)
        Public L0_CMD_OT_FAULT_LIMIT As New stRegisterList("L0_CMD_OT_FAULT_LIMIT", &H69E, &H0, 16)
        Public L0_CMD_OT_WARN_LIMIT As New stRegisterList("L0_CMD_OT_WARN_LIMIT", &H6A2, &H0, 16)
        Public L0_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VIN_OV_FAULT_RESPONSE", &H6AC, &H8, 8) 'as EvsanorRegisterList

        'loop 1 PMBus command words
        Public L1_CMD_VOUT_DROOP As New stRegisterList("L1_CMD_VOUT_DROOP", &HA50, &H0, 16)
        Public L1_CMD_FREQUENCY_SWITCH As New stRegisterList("L1_CMD_FREQUENCY_SWITCH", &HA66, &H0, 16)
        Public L1_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L1_CMD_IOUT_OC_FAULT_RESPONSE", &HA8E, &H8, 8)
        Public L1_CMD_OT_FAULT_LIMIT As New stRegisterList("L1_CMD_OT_FAULT_LIMIT", &HA9E, &H0, 16)
        Public L1_CMD_OT_WARN_LIMIT As New stRegisterList("L1_CMD_OT_WARN_LIMIT", &HAA2, &H0, 16)
        Public L1_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VIN_OV_FAULT_RESPONSE", &HAAC, &H8, 8) 'as EvsanorRegisterList

        ''' <summary>
        ''' PMBus command shadow words of both loops, each with the bits it holds, for
        ''' UtilityModule.PMBusPackData. A mask character stands for one character of the word read as
        ''' 16 binary digits, high byte first, and is 1 from Offset for Length characters, the same
        ''' positions GetWordRegisterValue reads. Each address appears once.
        ''' </summary>
        Public dictPMBusOTPRegisters As New Dictionary(Of stRegisterList, String) From
        {
            {L0_CMD_VOUT_DROOP, "1111111111111111"},
            {L0_CMD_FREQUENCY_SWITCH, "1111111111111111"},
            {L0_CMD_IOUT_OC_FAULT_RESPONSE, "0000000011111111"},
            {L0_CMD_OT_FAULT_LIMIT, "1111111111111111"},
            {L0_CMD_OT_WARN_LIMIT, "1111111111111111"},
            {L0_CMD_VIN_OV_FAULT_RESPONSE, "0000000011111111"},
            {L1_CMD_VOUT_DROOP, "1111111111111111"},
            {L1_CMD_FREQUENCY_SWITCH, "1111111111111111"},
            {L1_CMD_IOUT_OC_FAULT_RESPONSE, "0000000011111111"},
            {L1_CMD_OT_FAULT_LIMIT, "1111111111111111"},
            {L1_CMD_OT_WARN_LIMIT, "1111111111111111"},
            {L1_CMD_VIN_OV_FAULT_RESPONSE, "0000000011111111"}
        }

        '********************************************
        'conversion register list for upgrade method
        '********************************************
        ''' <summary>
        ''' Every field above that lies in the config words, the common user block, a loop user block or
        ''' a PMBus command page. Field initializers run in declaration order, so this list stays below
        ''' the fields it names.
        ''' </summary>
        Public Overrides Property ConversionRegisterList As New System.Collections.Generic.List(Of stRegisterList) From
        {
            CNFG_TSEN_SEL_MODE_TSEN1, CNFG_TSEN_SEL_MODE_TSEN2, CNFG_MFR_EN_HP, CNFG_MFR_EN_TORRITIX, I2C_DEVICE_ADDR, PMB_DEVICE_ADDR, VAUX_UV_EN, _
            FIXED_OVP_THRESH, PS4_DVID_OR_DECAY, PS4_ENABLE, LOOP_1_READ_IOUT_SCALE, LOOP_2_PHASE_ACTIVE_MAX, LOOP_1_PHASE_ACTIVE_MAX, _
            INPUT_CURRENT_SCALE, D2P_SVID_PAD_OUTPUT_MODE, SVID_DISABLE_PS_IN_DVID, SVID_PROTOCOL_ID, PMB_MFR_ID, PMB_MFR_DATE, PWM_EN_ATS_LOOP_1, _
            PWM_EN_ATS_LOOP_2, AUTO_LOW_POWER_EN, DISABLE_OUTPUT, VAUX_UV_HTH, VAUX_UV_LTH, ISNS_USER_GAIN_PHASE_1, ISNS_USER_GAIN_PHASE_2, _
            ISNS_USER_GAIN_PHASE_3, ISNS_USER_GAIN_PHASE_4, ISNS_USER_GAIN_PHASE_5, ISNS_USER_GAIN_PHASE_6, ISNS_USER_GAIN_PHASE_7, _
            ISNS_USER_GAIN_PHASE_8, PH1_CURRENT_OFFSET, PH2_CURRENT_OFFSET, PH3_CURRENT_OFFSET, PH4_CURRENT_OFFSET, PH5_CURRENT_OFFSET, _
            PH6_CURRENT_OFFSET, PH7_CURRENT_OFFSET, PH8_CURRENT_OFFSET, PMB_USER_DATA_00, PACKAGE_CONFIG, PI_CAL_CORRECT_EN, IIN_GAIN_ADJ, _
            PI_IIN_OUTPUT_AMP_GAIN, IIN_CONFIG_SELECT, USER_PASSWORD, L0_RELATIVE_OVP_THRESH_EN, L0_RELATIVE_OVP_THRESH, L0_RELATIVE_UVP_THRESH_EN, _
            L0_RELATIVE_UVP_THRESH, L0_KP, L0_KI, L0_KD, L0_KPOLE1, L0_KPOLE2, L0_SEL_SVID_OR_PMBUS, L0_ADD_ICC_MAX, L0_ICC_MAX, _
            L0_SVID_ALERT_IN_DECAY, L0_SVID_ALERT_ON_0V, L0_SVID_ALERT_ON_STARTUP, L0_SVID_VID_STEP_SEL, L0_DVID_DELAY, L0_VR13_HC_SUPPORT, _
            L0_VR13_HC_ACTIVE, L0_FC_D, L0_FC_HTH, L0_FC_SHAPE, L0_FC_P, L0_LOADLINE_BW, L0_ERR_LTH, L0_PHASE_CURRENT_LIMIT, L0_DIODE_BRAKE, _
            L1_RELATIVE_OVP_THRESH_EN, L1_RELATIVE_OVP_THRESH, L1_RELATIVE_UVP_THRESH_EN, L1_RELATIVE_UVP_THRESH, L1_KP, L1_KI, L1_KD, L1_KPOLE1, _
            L1_KPOLE2, L1_SEL_SVID_OR_PMBUS, L1_ADD_ICC_MAX, L1_ICC_MAX, L1_SVID_ALERT_IN_DECAY, L1_SVID_ALERT_ON_0V, L1_SVID_ALERT_ON_STARTUP, _
            L1_SVID_VID_STEP_SEL, L1_DVID_DELAY, L1_VR13_HC_SUPPORT, L1_VR13_HC_ACTIVE, L1_FC_D, L1_FC_HTH, L1_FC_SHAPE, L1_FC_P, L1_LOADLINE_BW, _
            L1_ERR_LTH, L1_PHASE_CURRENT_LIMIT, L1_DIODE_BRAKE, L0_CMD_VOUT_DROOP, L0_CMD_FREQUENCY_SWITCH, L0_CMD_IOUT_OC_FAULT_RESPONSE, _
            L0_CMD_OT_FAULT_LIMIT, L0_CMD_OT_WARN_LIMIT, L0_CMD_VIN_OV_FAULT_RESPONSE, L1_CMD_VOUT_DROOP, L1_CMD_FREQUENCY_SWITCH, _
            L1_CMD_IOUT_OC_FAULT_RESPONSE, L1_CMD_OT_FAULT_LIMIT, L1_CMD_OT_WARN_LIMIT, L1_CMD_VIN_OV_FAULT_RESPONSE _
        }

    End Class
End Module
