''' <summary>
''' Register map of the AcadiaR1 two-loop controller: common registers at &amp;H00 to &amp;HFD, loop 0
''' at &amp;H400 and loop 1 at &amp;H800, each loop with its PMBus command words at block base + &amp;H200
''' + 2 × command code. Only the fields the program uses are listed. Each entry is name, word
''' address, bit offset and width, with the same numbers as the rows of AcadiaR1RegisterDesigner.
''' Fields that table lacks follow EvsanorRegisterList, the map this one shares its layout with, and
''' the SVID fields Evsanor has no use for follow AcadiaRegisterList; a trailing comment names the
''' source of each such field.
''' </summary>
Module AcadiaR1RegisterList
    ''' <summary>
    ''' The one shared instance. Its fields are public and writable, so every caller sees the same
    ''' entries.
    ''' </summary>
    Public AcadiaR1 As New AcadiaR1RegisterClass
    ''' <summary>
    ''' Device Specific Register Implementation
    ''' </summary>
    Public Class AcadiaR1RegisterClass
        Inherits DeviceRegisterClass

        'nvm_image
        ''' <summary>
        ''' End values are inclusive and odd, as in EvsanorRegisterList, whose block layout this map has.
        ''' The last word of the user block, &amp;H5C, holds user_password.
        ''' </summary>
        Public ComCnfgEnd As Integer = &H3
        ''' <summary>
        ''' The four bytes &amp;H4 to &amp;H7 lie between ComCnfgEnd and this start, so NvmImageMask
        ''' gives them "00". The trim block runs &amp;H8 to &amp;H1F, 24 bytes or 12 words. The mask
        ''' marks the phase trims at &amp;H18 and both passwords at &amp;H1C and &amp;H1E as stored,
        ''' but none of them is in ConversionRegisterList.
        ''' </summary>
        Public ComTrimStart As Integer = &H8
        Public ComTrimEnd As Integer = &H1F
        Public ComUserStart As Integer = &H20
        ''' <summary>
        ''' &amp;H5D is the odd second byte of word &amp;H5C, so the inclusive test in NvmImageMask
        ''' marks both bytes of user_password. The user block runs &amp;H20 to &amp;H5D, 62 bytes or
        ''' 31 words, and every one of them gets "FF".
        ''' </summary>
        Public ComUserEnd As Integer = &H5D
        ''' <summary>
        ''' Read-only block &amp;H60 to &amp;H7F. NvmImageMask does not test this range or the two
        ''' ranges below, so their bytes get "00". RO_SALERT (&amp;H60), CHIP_ENABLES_EFF (&amp;H6E)
        ''' and LATCHED_PROG (&amp;H74) fall here and are not in ConversionRegisterList.
        ''' </summary>
        Public ComROStart As Integer = &H60
        Public ComROEnd As Integer = &H7F
        ''' <summary>
        ''' Read/write block &amp;H80 to &amp;HA9. The pull-up word &amp;H82, the per-input word
        ''' &amp;H90, the lock word &amp;H94, NVM_COMMAND, the three try-password words and both
        ''' FPGA words all fall inside it. The last whole word it covers is &amp;HA8.
        ''' </summary>
        Public ComRWStart As Integer = &H80
        Public ComRWEnd As Integer = &HA9
        ''' <summary>
        ''' &amp;HF6 to &amp;HFD is 8 bytes, or four words, and no field of this map lies there.
        ''' </summary>
        Public ComUserROStart As Integer = &HF6
        Public ComUserROEnd As Integer = &HFD

        ''' <summary>
        ''' Offsets inside one loop's block. L0_ and L1_ bounds add the block bases &amp;H400 and &amp;H800.
        ''' </summary>
        Public LoopTrimEnd As Integer = &H5
        ''' <summary>
        ''' The loop user range &amp;H20 to &amp;H4F is 48 bytes. The L0_ fields use offsets
        ''' &amp;H20 to &amp;H47 (words &amp;H420 to &amp;H446), so the mask marks the last eight
        ''' bytes of the range "FF" although no field here lies in them.
        ''' </summary>
        Public LoopUserStart As Integer = &H20
        Public LoopUserEnd As Integer = &H4F
        ''' <summary>
        ''' NvmImageMask does not test the loop read-only range (&amp;H60 to &amp;H6B) or the
        ''' read/write range (&amp;H80 to &amp;H85), so those bytes of both loops get "00". No field
        ''' in this map lies in either range.
        ''' </summary>
        Public LoopROStart As Integer = &H60
        Public LoopROEnd As Integer = &H6B
        Public LoopRWStart As Integer = &H80
        Public LoopRWEnd As Integer = &H85

        ''' <summary>
        ''' These bounds are the block base plus 0 and plus LoopTrimEnd: &amp;H400 + &amp;H5 =
        ''' &amp;H405 and &amp;H800 + &amp;H5 = &amp;H805. They are literals, so a change to
        ''' LoopTrimEnd does not reach them and must be copied here by hand.
        ''' </summary>
        Public L0_TrimStart As Integer = &H400
        Public L0_TrimEnd As Integer = &H405
        Public L1_TrimStart As Integer = &H800
        Public L1_TrimEnd As Integer = &H805

        'common registers
        Public CNFG_TSEN_SEL_MODE_TSEN1 As New stRegisterList("cnfg_tsen_sel_mode_tsen1", &H0, &H8, 2)
        ''' <summary>
        ''' Word &amp;H0 holds the two sensor selects at positions 8-9 and 10-11, and word &amp;H2
        ''' holds the two manufacturer enables at 14 and 15. Both words lie inside ComCnfgEnd, the
        ''' mask's config range, and these four fields are the first entries of
        ''' ConversionRegisterList.
        ''' </summary>
        Public CNFG_TSEN_SEL_MODE_TSEN2 As New stRegisterList("cnfg_tsen_sel_mode_tsen2", &H0, &HA, 2)
        Public CNFG_MFR_EN_HP As New stRegisterList("cnfg_mfr_en_hp", &H2, &HE, 1) 'as EvsanorRegisterList
        Public CNFG_MFR_EN_TORRITIX As New stRegisterList("cnfg_mfr_en_torritix", &H2, &HF, 1) 'as EvsanorRegisterList
        ''' <summary>
        ''' Word &amp;H18 lies in the trim block. These two fields have widths 2 and 3, the same as
        ''' LOOP_2_PHASE_ACTIVE_MAX and LOOP_1_PHASE_ACTIVE_MAX at &amp;H24. Here they sit at
        ''' positions 2-3 and 5-7; there they sit at 10-11 and 13-15.
        ''' </summary>
        Public LOOP_2_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_2_phase_active_max_trim", &H18, &H2, 2) 'as EvsanorRegisterList
        Public LOOP_1_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_1_phase_active_max_trim", &H18, &H5, 3) 'as EvsanorRegisterList
        ''' <summary>
        ''' Both passwords fill all 16 positions and take the last two words of the trim block.
        ''' CNFG_TRY_PASSWORD and TRIM_TRY_PASSWORD, also 16 wide, are at &amp;H98 and &amp;H9A in
        ''' the read/write block.
        ''' </summary>
        Public TRIM_PASSWORD As New stRegisterList("trim_password", &H1C, &H0, 16) 'as EvsanorRegisterList
        Public CNFG_PASSWORD As New stRegisterList("cnfg_password", &H1E, &H0, 16) 'as EvsanorRegisterList
        ''' <summary>
        ''' Each device address takes 7 positions: 1-7 of the first byte and 9-15 of the second.
        ''' That leaves positions 0 and 8 of word &amp;H20 without a field.
        ''' </summary>
        Public I2C_DEVICE_ADDR As New stRegisterList("i2c_device_addr", &H20, &H1, 7)
        Public PMB_DEVICE_ADDR As New stRegisterList("pmb_device_addr", &H20, &H9, 7)
        ''' <summary>
        ''' Word &amp;H22 is split at positions 0, 1, 2, 3-4, 5-7, 8, 10, 11, 12 and 13-15. Position
        ''' 9 has no field in this map.
        ''' </summary>
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", &H22, &H0, 1)
        Public VAUX_UV_EN As New stRegisterList("vaux_uv_en", &H22, &H1, 1)
        Public VCC_UV_EN As New stRegisterList("vcc_uv_en", &H22, &H2, 1)
        Public FIXED_OVP_THRESH As New stRegisterList("fixed_ovp_thresh", &H22, &H3, 2)
        Public IMON_MAX_CODE As New stRegisterList("imon_max_code", &H22, &H5, 3) 'as EvsanorRegisterList
        Public PMB_NO_CML_ON_BUS_SCAN As New stRegisterList("pmb_no_cml_on_bus_scan", &H22, &H8, 1)
        Public COMP_PWR_DN_DISABLE As New stRegisterList("comp_pwr_dn_disable", &H22, &HA, 1) 'as EvsanorRegisterList
        Public GLOBAL_FAULT_EN As New stRegisterList("global_fault_en", &H22, &HB, 1)
        Public POR_SLEEP_MODE_EN As New stRegisterList("por_sleep_mode_en", &H22, &HC, 1)
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", &H22, &HD, 3)
        ''' <summary>
        ''' Word &amp;H24 holds SVID_PWR_IN_MAX in positions 0-7 and the phase-count fields in 8, 9,
        ''' 10-11, 12 and 13-15, so all 16 positions are used.
        ''' </summary>
        Public SVID_PWR_IN_MAX As New stRegisterList("svid_pwr_in_max", &H24, &H0, 8)
        Public LOOP_1_READ_IOUT_SCALE As New stRegisterList("loop_1_read_iout_scale", &H24, &H8, 1)
        Public LOOP_2_PHASE_ACTIVE_PS1 As New stRegisterList("loop_2_phase_active_ps1", &H24, &H9, 1)
        Public LOOP_2_PHASE_ACTIVE_MAX As New stRegisterList("loop_2_phase_active_max", &H24, &HA, 2)
        Public LOOP_1_PHASE_ACTIVE_PS1 As New stRegisterList("loop_1_phase_active_ps1", &H24, &HC, 1)
        ''' <summary>
        ''' With three positions this field reads 0 to 7, while the two-position loop 2 field at
        ''' 10-11 reads 0 to 3.
        ''' </summary>
        Public LOOP_1_PHASE_ACTIVE_MAX As New stRegisterList("loop_1_phase_active_max", &H24, &HD, 3)
        ''' <summary>
        ''' Words &amp;H26 and &amp;H28 are cut into 4-position fields, each 0 to 15. Loop 1 has a
        ''' threshold and five deltas: all four nibbles of &amp;H26 and the first two of &amp;H28.
        ''' Loop 2 has a threshold and one delta in the last two nibbles of &amp;H28.
        ''' </summary>
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", &H26, &H0, 4)
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", &H26, &H4, 4)
        Public LOOP_1_PHASE3_DELTA As New stRegisterList("loop_1_phase3_delta", &H26, &H8, 4)
        Public LOOP_1_PHASE4_DELTA As New stRegisterList("loop_1_phase4_delta", &H26, &HC, 4)
        Public LOOP_1_PHASE5_DELTA As New stRegisterList("loop_1_phase5_delta", &H28, &H0, 4)
        Public LOOP_1_PHASE6_DELTA As New stRegisterList("loop_1_phase6_delta", &H28, &H4, 4)
        Public LOOP_2_PHASE1_THRESH As New stRegisterList("loop_2_phase1_thresh", &H28, &H8, 4)
        Public LOOP_2_PHASE2_DELTA As New stRegisterList("loop_2_phase2_delta", &H28, &HC, 4)
        Public PS3_EXIT_LATENCY As New stRegisterList("ps3_exit_latency", &H2A, &H0, 2) 'as AcadieR0RegisterDesigner
        ''' <summary>
        ''' Word &amp;H2A is fully packed: 0-1, 2, 3, 4-5, 6-7, 8, 9, 10-11, 12 and 13-15. Each
        ''' protect mode is one position and each section field is two.
        ''' </summary>
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", &H2A, &H2, 1)
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", &H2A, &H3, 1)
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", &H2A, &H4, 2)
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", &H2A, &H6, 2)
        Public EN_IOUT_OC_ON_CAT_FAULT As New stRegisterList("en_iout_oc_on_cat_fault", &H2A, &H8, 1)
        Public DELAY_OCP As New stRegisterList("delay_ocp", &H2A, &H9, 1) 'as EvsanorRegisterList
        Public INPUT_CURRENT_SCALE As New stRegisterList("input_current_scale", &H2A, &HA, 2)
        Public IIN_OC_WARN_ON_VRHOT_DISABLE As New stRegisterList("iin_oc_warn_on_vrhot_disable", &H2A, &HC, 1) 'as EvsanorRegisterList
        Public VRHOT_MODE As New stRegisterList("vrhot_mode", &H2A, &HD, 3) 'as EvsanorRegisterList
        ''' <summary>
        ''' Word &amp;H2C has SVID_HYSTERESIS_EN at position 0, the three half-drive enables at 11,
        ''' 12 and 13, and the pad mode at 14-15. Positions 1-10 have no field here.
        ''' </summary>
        Public SVID_HYSTERESIS_EN As New stRegisterList("svid_hysteresis_en", &H2C, &H0, 1) 'as EvsanorRegisterList
        Public SVID_CLK_HALF_DRV_EN As New stRegisterList("svid_clk_half_drv_en", &H2C, &HB, 1) 'as AcadiaRegisterList
        Public SVID_DATA_HALF_DRV_EN As New stRegisterList("svid_data_half_drv_en", &H2C, &HC, 1) 'as AcadiaRegisterList
        Public SVID_ALERT_HALF_DRV_EN As New stRegisterList("svid_alert_half_drv_en", &H2C, &HD, 1) 'as AcadiaRegisterList
        Public D2P_SVID_PAD_OUTPUT_MODE As New stRegisterList("d2p_svid_pad_output_mode", &H2C, &HE, 2) 'as AcadiaRegisterList
        ''' <summary>
        ''' Word &amp;H2E holds the timeout in positions 0-7 and one-position flags at 8, 9, 10, 12,
        ''' 13, 14 and 15. Position 11 has no field.
        ''' </summary>
        Public SVID_TIMEOUT_VALUE As New stRegisterList("svid_timeout_value", &H2E, &H0, 8) 'as AcadiaRegisterList
        Public SVID_AUTO_ALERT As New stRegisterList("svid_auto_alert", &H2E, &H8, 1) 'as AcadiaRegisterList
        Public SVID_POWER_STATE_READ_MODE As New stRegisterList("svid_power_state_read_mode", &H2E, &H9, 1)
        Public SVID_DISABLE_PS_IN_DVID As New stRegisterList("svid_disable_ps_in_dvid", &H2E, &HA, 1) 'as AcadiaRegisterList
        Public IMVP8_MODE As New stRegisterList("imvp8_mode", &H2E, &HC, 1)
        Public VR13_MODE As New stRegisterList("vr13_mode", &H2E, &HD, 1)
        Public VR125_LOOP_2_ADDR_ACTIVE As New stRegisterList("vr125_loop_2_addr_active", &H2E, &HE, 1)
        Public VR125_MODE_NVM As New stRegisterList("vr125_mode_nvm", &H2E, &HF, 1)
        Public SVID_PIN_ALERT_THRESH As New stRegisterList("svid_pin_alert_thresh", &H30, &H0, 8)
        Public PS4_ALLOW_SLEEP_MODE As New stRegisterList("ps4_allow_sleep_mode", &H30, &H9, 1) 'assumed: free bit of &H30 (bit &HF holds ps4_enable here)
        ''' <summary>
        ''' The &amp;H30 entries are not declared in position order. By position the word reads: pin
        ''' alert threshold 0-7, then PS4_ALLOW_SLEEP_MODE 9, PS3_ISENSE_SHUTDOWN_DISABLE 10,
        ''' PS4_ACK_RESPONSE 11, PS3_SLOW_CLK_DISABLE 12, PS4_DVID_OR_DECAY 13,
        ''' PS4_ALLOW_LSADC_SHUTDOWN 14 and PS4_ENABLE 15. No field takes position 8.
        ''' </summary>
        Public PS4_DVID_OR_DECAY As New stRegisterList("ps4_dvid_or_decay", &H30, &HD, 1) 'as AcadiaRegisterList
        Public PS4_ACK_RESPONSE As New stRegisterList("ps4_ack_response", &H30, &HB, 1) 'as AcadiaRegisterList
        Public PS3_SLOW_CLK_DISABLE As New stRegisterList("ps3_slow_clk_disable", &H30, &HC, 1) 'as EvsanorRegisterList
        Public PS3_ISENSE_SHUTDOWN_DISABLE As New stRegisterList("ps3_isense_shutdown_disable", &H30, &HA, 1) 'bit 5 of 0x0030, as AcadiaR1Checker names it
        Public PS4_ALLOW_LSADC_SHUTDOWN As New stRegisterList("ps4_allow_lsadc_shutdown", &H30, &HE, 1) 'as EvsanorRegisterList
        Public PS4_ENABLE As New stRegisterList("ps4_enable", &H30, &HF, 1) 'as EvsanorRegisterList
        ''' <summary>
        ''' A full word at &amp;H32. The next field in address order is on &amp;H3A, so words
        ''' &amp;H34 to &amp;H38 have none.
        ''' </summary>
        Public PMB_MFR_ID As New stRegisterList("pmb_mfr_id", &H32, &H0, 16) 'as EvsanorRegisterList
        ''' <summary>
        ''' Word &amp;H3A is fully packed with widths 1, 1, 2, 2, 2, 4 and 4. That gives positions
        ''' 0, 1, 2-3, 4-5, 6-7, 8-11 and 12-15.
        ''' </summary>
        Public PMB_TIMEOUT_DISABLE As New stRegisterList("pmb_timeout_disable", &H3A, &H0, 1) 'as EvsanorRegisterList
        Public PMB_SALERT_DISABLE As New stRegisterList("pmb_salert_disable", &H3A, &H1, 1)
        Public PMB_PEC_MODE As New stRegisterList("pmb_pec_mode", &H3A, &H2, 2)
        Public SVID_ALLCALL_ADDR_1 As New stRegisterList("svid_allcall_addr_1", &H3A, &H4, 2)
        Public SVID_ALLCALL_ADDR_2 As New stRegisterList("svid_allcall_addr_2", &H3A, &H6, 2)
        Public SVID_LOCAL_ADDR_1 As New stRegisterList("svid_local_addr_1", &H3A, &H8, 4)
        Public SVID_LOCAL_ADDR_2 As New stRegisterList("svid_local_addr_2", &H3A, &HC, 4)
        ''' <summary>
        ''' Word &amp;H3E uses positions 6 and 7 for the two loop enables, one position each from 9
        ''' to 13 for the tri-state boosts, and 14-15 for the one-shot delay. The boosts run MOD8,
        ''' MOD7, MOD6, MOD5 at 9 to 12, then MOD14 at 13. Positions 0-5 and 8 are unassigned.
        ''' </summary>
        Public PWM_EN_ATS_LOOP_1 As New stRegisterList("pwm_en_ats_loop_1", &H3E, &H6, 1) 'as EvsanorRegisterList
        Public PWM_EN_ATS_LOOP_2 As New stRegisterList("pwm_en_ats_loop_2", &H3E, &H7, 1) 'as EvsanorRegisterList
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD8 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod8", &H3E, &H9, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD7 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod7", &H3E, &HA, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD6 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod6", &H3E, &HB, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD5 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod5", &H3E, &HC, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD14 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod14", &H3E, &HD, 1)
        Public D2P_PWM_TRI_STATE_1SHOT_DEL As New stRegisterList("d2p_pwm_tri_state_1shot_del", &H3E, &HE, 2)
        ''' <summary>
        ''' Word &amp;H40 uses positions 4, 5, 6-7, 9-11 and 13-15. Positions 0-3, 8 and 12 have no
        ''' field.
        ''' </summary>
        Public D2A_SWCAP_REG_FREQ_SEL As New stRegisterList("d2a_swcap_reg_freq_sel", &H40, &H4, 1) 'as EvsanorRegisterList
        Public AUTO_LOW_POWER_EN As New stRegisterList("auto_low_power_en", &H40, &H5, 1) 'as EvsanorRegisterList
        Public DISABLE_OUTPUT As New stRegisterList("disable_output", &H40, &H6, 2)
        ''' <summary>
        ''' This name string starts with upper-case EN, unlike the lower-case name strings around
        ''' it. Any lookup that matches names by exact case must use it as written.
        ''' </summary>
        Public EN_DELAY_MODE As New stRegisterList("EN_delay_mode", &H40, &H9, 3)
        Public EN_DELAY_TIME As New stRegisterList("EN_delay_time", &H40, &HD, 3)
        ''' <summary>
        ''' Word &amp;H42 splits into two 8-position values: HTH in positions 0-7 and LTH in 8-15,
        ''' each 0 to 255.
        ''' </summary>
        Public VAUX_UV_HTH As New stRegisterList("vaux_uv_hth", &H42, &H0, 8)
        Public VAUX_UV_LTH As New stRegisterList("vaux_uv_lth", &H42, &H8, 8)
        ''' <summary>
        ''' Words &amp;H44, &amp;H46 and &amp;H48 carry single-position threshold selects. &amp;H44
        ''' uses positions 0, 1, 8 and 9, &amp;H46 only 8, and &amp;H48 only 0. All three words lie
        ''' in the user block, so the mask stores them and they are in ConversionRegisterList.
        ''' </summary>
        Public D2P_SVID_ALL_LVT_THRESH As New stRegisterList("d2p_svid_all_lvt_thresh", &H44, &H0, 1) 'as EvsanorRegisterList
        Public ENABLE_POC_FLAG As New stRegisterList("enable_poc_flag", &H44, &H1, 1) 'as EvsanorRegisterList
        Public D2P_VRHOT_LVT_THRESH As New stRegisterList("d2p_vrhot_lvt_thresh", &H44, &H8, 1) 'as EvsanorRegisterList
        Public D2P_VRRDY_LVT_THRESH As New stRegisterList("d2p_vrrdy_lvt_thresh", &H44, &H9, 1) 'as EvsanorRegisterList
        Public D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH As New stRegisterList("d2p_imon_smb_alert_catflt_lvt_thresh", &H46, &H8, 1) 'as EvsanorRegisterList
        Public D2P_ENABLE_LVT_THRESH As New stRegisterList("d2p_enable_lvt_thresh", &H48, &H0, 1) 'as EvsanorRegisterList
        ''' <summary>
        ''' A full user word at &amp;H54, listed in ConversionRegisterList. Words &amp;H4A to
        ''' &amp;H52 and &amp;H56 have no field in this map.
        ''' </summary>
        Public PMB_USER_DATA_00 As New stRegisterList("pmb_user_data_00", &H54, &H0, 16) 'as EvsanorRegisterList
        ''' <summary>
        ''' Word &amp;H58 uses positions 0, 3, 4, 5 and 6-15. PACKAGE_CONFIG's 10 positions end
        ''' exactly at the last position, since 6 + 10 - 1 = 15, and positions 1-2 are unassigned.
        ''' </summary>
        Public FAULT_PIN_POLARITY As New stRegisterList("fault_pin_polarity", &H58, &H0, 1)
        Public I2C_USE_ADDR_OFFSET As New stRegisterList("i2c_use_addr_offset", &H58, &H3, 1)
        Public I2C_ADD_DOUT_HOLD As New stRegisterList("i2c_add_dout_hold", &H58, &H4, 1)
        Public I2C_ADD_DIN_HOLD As New stRegisterList("i2c_add_din_hold", &H58, &H5, 1)
        Public PACKAGE_CONFIG As New stRegisterList("package_config", &H58, &H6, 10)
        ''' <summary>
        ''' Word &amp;H5A uses positions 2, 3-7, 8, 9-11 and 12-15, with 0-1 unassigned.
        ''' IIN_GAIN_ADJ's five positions give 0 to 31.
        ''' </summary>
        Public PI_CAL_CORRECT_EN As New stRegisterList("pi_cal_correct_en", &H5A, &H2, 1)
        Public IIN_GAIN_ADJ As New stRegisterList("iin_gain_adj", &H5A, &H3, 5)
        Public PI_IIN_OUTPUT_AMP_GAIN As New stRegisterList("pi_iin_output_amp_gain", &H5A, &H8, 1)
        Public IIN_CONFIG_SELECT As New stRegisterList("iin_config_select", &H5A, &H9, 3)
        Public BCC_TIME As New stRegisterList("bcc_time", &H5A, &HC, 4)
        ''' <summary>
        ''' user_password is the only one of the three password words in ConversionRegisterList. The
        ''' trim and config passwords at &amp;H1C and &amp;H1E sit in the trim block, which the list
        ''' leaves out.
        ''' </summary>
        Public USER_PASSWORD As New stRegisterList("user_password", &H5C, &H0, 16)
        ''' <summary>
        ''' These three read-only fields get "00" from the mask and are not in
        ''' ConversionRegisterList.
        ''' </summary>
        Public RO_SALERT As New stRegisterList("ro_salert", &H60, &H4, 2) 'as EvsanorRegisterList
        Public CHIP_ENABLES_EFF As New stRegisterList("chip_enables_eff", &H6E, &H2, 2) 'as EvsanorRegisterList
        Public LATCHED_PROG As New stRegisterList("latched_prog", &H74, &H0, 4) 'as EvsanorRegisterList
        ''' <summary>
        ''' Word &amp;H82 lies in the read/write block, so the mask gives its bytes "00". These
        ''' pull-up enables are not in ConversionRegisterList, unlike the half-drive enables in user
        ''' word &amp;H2C.
        ''' </summary>
        Public SVID_CLK_DATA_PULLUP_EN As New stRegisterList("svid_clk_data_pullup_en", &H82, &H0, 1) 'as AcadiaRegisterList
        Public SVID_ALERT_PULLUP_EN As New stRegisterList("svid_alert_pullup_en", &H82, &H1, 1) 'as AcadiaRegisterList
        ''' <summary>
        ''' Word &amp;H90 has one field per position. The HSA inputs run from 8 at position 0 down
        ''' to 1 at position 7, and the AFE inputs from 7 at position 8 down to 0 at position 15, so
        ''' input numbers fall as positions rise.
        ''' </summary>
        Public D2A_ISNS_HSA_PD_INPUT8 As New stRegisterList("d2a_isns_hsa_pd_input8", &H90, &H0, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_HSA_PD_INPUT7 As New stRegisterList("d2a_isns_hsa_pd_input7", &H90, &H1, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_HSA_PD_INPUT6 As New stRegisterList("d2a_isns_hsa_pd_input6", &H90, &H2, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_HSA_PD_INPUT5 As New stRegisterList("d2a_isns_hsa_pd_input5", &H90, &H3, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_HSA_PD_INPUT4 As New stRegisterList("d2a_isns_hsa_pd_input4", &H90, &H4, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_HSA_PD_INPUT3 As New stRegisterList("d2a_isns_hsa_pd_input3", &H90, &H5, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_HSA_PD_INPUT2 As New stRegisterList("d2a_isns_hsa_pd_input2", &H90, &H6, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_HSA_PD_INPUT1 As New stRegisterList("d2a_isns_hsa_pd_input1", &H90, &H7, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_AFE_PD_INPUT7 As New stRegisterList("d2a_isns_afe_pd_input7", &H90, &H8, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_AFE_PD_INPUT6 As New stRegisterList("d2a_isns_afe_pd_input6", &H90, &H9, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_AFE_PD_INPUT5 As New stRegisterList("d2a_isns_afe_pd_input5", &H90, &HA, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_AFE_PD_INPUT4 As New stRegisterList("d2a_isns_afe_pd_input4", &H90, &HB, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_AFE_PD_INPUT3 As New stRegisterList("d2a_isns_afe_pd_input3", &H90, &HC, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_AFE_PD_INPUT2 As New stRegisterList("d2a_isns_afe_pd_input2", &H90, &HD, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_AFE_PD_INPUT1 As New stRegisterList("d2a_isns_afe_pd_input1", &H90, &HE, 1) 'as EvsanorRegisterList
        Public D2A_ISNS_AFE_PD_INPUT0 As New stRegisterList("d2a_isns_afe_pd_input0", &H90, &HF, 1) 'as EvsanorRegisterList
        ''' <summary>
        ''' Word &amp;H94 uses only its top three positions, 13, 14 and 15, for the three lock
        ''' flags. Positions 0-12 have no field.
        ''' </summary>
        Public I2C_PMB_ADDR_LOCK As New stRegisterList("i2c_pmb_addr_lock", &H94, &HD, 1)
        Public IR_DEBUG_LOCK As New stRegisterList("ir_debug_lock", &H94, &HE, 1) 'as EvsanorRegisterList
        Public IR_TRIM_LOCK As New stRegisterList("ir_trim_lock", &H94, &HF, 1) 'as EvsanorRegisterList
        ''' <summary>
        ''' NVM_COMMAND and the three try-password words fill the consecutive full words &amp;H96 to
        ''' &amp;H9C of the read/write block. &amp;H9E and &amp;HA0 have no field.
        ''' </summary>
        Public NVM_COMMAND As New stRegisterList("nvm_command", &H96, &H0, 16) 'as EvsanorRegisterList
        Public CNFG_TRY_PASSWORD As New stRegisterList("cnfg_try_password", &H98, &H0, 16) 'as EvsanorRegisterList
        Public TRIM_TRY_PASSWORD As New stRegisterList("trim_try_password", &H9A, &H0, 16) 'as EvsanorRegisterList
        Public USER_TRY_PASSWORD As New stRegisterList("user_try_password", &H9C, &H0, 16) 'as EvsanorRegisterList
        ''' <summary>
        ''' The FPGA fields take positions 0-7 of &amp;HA2 and &amp;HA4. ComRWEnd &amp;HA9 also
        ''' covers &amp;HA6 and &amp;HA8, which have no field.
        ''' </summary>
        Public FPGA_RW_4 As New stRegisterList("fpga_rw_4", &HA2, &H0, 8) 'as EvsanorRegisterList
        Public FPGA_RW_6 As New stRegisterList("fpga_rw_6", &HA4, &H0, 8) 'as EvsanorRegisterList

        ''' <summary>
        ''' Loop 0 block. Each L1_ field below sits &amp;H400 above its L0_ twin with the same offset and
        ''' width.
        ''' </summary>
        Public L0_RELATIVE_OVP_THRESH_EN As New stRegisterList("L0_relative_ovp_thresh_en", &H420, &H0, 1)
        ''' <summary>
        ''' Word &amp;H420 is the first loop user word (offset &amp;H20) and is fully packed: 0,
        ''' 1-3, 4, 5-7, 8-9, 10, 11, 12-15. The OVP and UVP pairs share one layout: a one-position
        ''' enable followed by a three-position threshold.
        ''' </summary>
        Public L0_RELATIVE_OVP_THRESH As New stRegisterList("L0_relative_ovp_thresh", &H420, &H1, 3)
        Public L0_RELATIVE_UVP_THRESH_EN As New stRegisterList("L0_relative_uvp_thresh_en", &H420, &H4, 1) 'as EvsanorRegisterList
        Public L0_RELATIVE_UVP_THRESH As New stRegisterList("L0_relative_uvp_thresh", &H420, &H5, 3)
        Public L0_SVID_SLEW_RATE_SLOW_DFLT As New stRegisterList("L0_svid_slew_rate_slow_dflt", &H420, &H8, 2)
        Public L0_TSEN_FAULT_SHUTDOWN As New stRegisterList("L0_tsen_fault_shutdown", &H420, &HA, 1)
        Public L0_TSEN_FAULT_EN As New stRegisterList("L0_tsen_fault_en", &H420, &HB, 1)
        Public L0_DUTYC_ADJ As New stRegisterList("L0_dutyc_adj", &H420, &HC, 4)
        ''' <summary>
        ''' KP and KI each take six positions, 2-7 and 10-15, for a range of 0 to 63, leaving
        ''' positions 0-1 and 8-9 of &amp;H422 unassigned. KD uses the same 2-7 positions in
        ''' &amp;H424, beside the two four-position pole fields.
        ''' </summary>
        Public L0_KP As New stRegisterList("L0_kp", &H422, &H2, 6)
        Public L0_KI As New stRegisterList("L0_ki", &H422, &HA, 6)
        Public L0_KD As New stRegisterList("L0_kd", &H424, &H2, 6)
        Public L0_KPOLE1 As New stRegisterList("L0_kpole1", &H424, &H8, 4)
        Public L0_KPOLE2 As New stRegisterList("L0_kpole2", &H424, &HC, 4)
        ''' <summary>
        ''' Word &amp;H426 exists only for loop 0. The L1_ list goes straight from &amp;H824 to
        ''' &amp;H828, so DVID_CAP_UP and DVID_CAP_DOWN have no L1_ twin.
        ''' </summary>
        Public L0_DVID_CAP_UP As New stRegisterList("L0_dvid_cap_up", &H426, &H0, 8)
        Public L0_DVID_CAP_DOWN As New stRegisterList("L0_dvid_cap_down", &H426, &H8, 8)
        ''' <summary>
        ''' Word &amp;H428 uses positions 0-3, 4, 5-7, 9-11 and 12-15. Position 8 has no field.
        ''' </summary>
        Public L0_TC_OFFSET As New stRegisterList("L0_tc_offset", &H428, &H0, 4)
        Public L0_DIODE_EMU_X2 As New stRegisterList("L0_diode_emu_x2", &H428, &H4, 1)
        Public L0_DIODE_EMU_PW As New stRegisterList("L0_diode_emu_pw", &H428, &H5, 3)
        Public L0_DIODE_EMU_THRESH As New stRegisterList("L0_diode_emu_thresh", &H428, &H9, 3)
        Public L0_DE_OFF_TIME_ADJ As New stRegisterList("L0_de_off_time_adj", &H428, &HC, 4)
        ''' <summary>
        ''' Word &amp;H42A holds ICC_MAX in 0-7, flags at 8 and 9, and LE_TH in 12-15. Positions
        ''' 10-11 are unassigned.
        ''' </summary>
        Public L0_ICC_MAX As New stRegisterList("L0_icc_max", &H42A, &H0, 8)
        Public L0_DCR_SENSE As New stRegisterList("L0_dcr_sense", &H42A, &H8, 1)
        Public L0_SEL_SVID_OR_PMBUS As New stRegisterList("L0_sel_svid_or_pmbus", &H42A, &H9, 1)
        Public L0_LE_TH As New stRegisterList("L0_le_th", &H42A, &HC, 4)
        ''' <summary>
        ''' In &amp;H42C, VBOOT fills positions 0-7. The eight one-position SVID flags fill 8-15 in
        ''' declaration order.
        ''' </summary>
        Public L0_SVID_VBOOT As New stRegisterList("L0_svid_vboot", &H42C, &H0, 8)
        Public L0_DVID_ALERT_MODE As New stRegisterList("L0_dvid_alert_mode", &H42C, &H8, 1)
        Public L0_SVID_ALERT_IN_DECAY As New stRegisterList("L0_svid_alert_in_decay", &H42C, &H9, 1)
        Public L0_SVID_ALERT_ON_0V As New stRegisterList("L0_svid_alert_on_0v", &H42C, &HA, 1)
        Public L0_SVID_ALERT_ON_SLEW_RATE As New stRegisterList("L0_svid_alert_on_slew_rate", &H42C, &HB, 1)
        Public L0_SVID_ALERT_ON_STARTUP As New stRegisterList("L0_svid_alert_on_startup", &H42C, &HC, 1)
        Public L0_SVID_VID_STEP_SEL As New stRegisterList("L0_svid_vid_step_sel", &H42C, &HD, 1)
        Public L0_SVID_LOCK_VID As New stRegisterList("L0_svid_lock_vid", &H42C, &HE, 1)
        Public L0_SVID_VR_READY_0V As New stRegisterList("L0_svid_vr_ready_0v", &H42C, &HF, 1)
        ''' <summary>
        ''' Word &amp;H42E is fully packed: 0, 1, 2-3, 4-7, and VOUT_MAX in 8-15.
        ''' </summary>
        Public L0_VR_SETTLED_AT_0 As New stRegisterList("L0_vr_settled_at_0", &H42E, &H0, 1)
        Public L0_DVID_SLOW_RAMP_AT_END As New stRegisterList("L0_dvid_slow_ramp_at_end", &H42E, &H1, 1) 'as EvsanorRegisterList
        Public L0_DVID_BODY_BRAKE_DELAY As New stRegisterList("L0_dvid_body_brake_delay", &H42E, &H2, 2) 'as EvsanorRegisterList
        Public L0_DVID_DELAY As New stRegisterList("L0_dvid_delay", &H42E, &H4, 4) 'as EvsanorRegisterList
        Public L0_SVID_VOUT_MAX As New stRegisterList("L0_svid_vout_max", &H42E, &H8, 8)
        ''' <summary>
        ''' Word &amp;H430 is fully packed: two four-position fields in 0-7, then VOUT_OFFSET in
        ''' 8-15.
        ''' </summary>
        Public L0_SVID_SLEW_RATE_FAST As New stRegisterList("L0_svid_slew_rate_fast", &H430, &H0, 4)
        Public L0_SVID_FINE_OFFSET As New stRegisterList("L0_svid_fine_offset", &H430, &H4, 4)
        Public L0_SVID_VOUT_OFFSET As New stRegisterList("L0_svid_vout_offset", &H430, &H8, 8)
        ''' <summary>
        ''' Word &amp;H432 is fully packed: 0-3, 4-5, 6-7, 8-10, 11, 12, 13-15. PS_OVERRIDE_VAL has
        ''' three positions, so it holds 0 to 7.
        ''' </summary>
        Public L0_HSPB_EXIT_LATENCY As New stRegisterList("L0_hspb_exit_latency", &H432, &H0, 4)
        Public L0_REDUCE_DVID_SPEED As New stRegisterList("L0_reduce_dvid_speed", &H432, &H4, 2)
        Public L0_SVID_SLEW_RATE_SLOW As New stRegisterList("L0_svid_slew_rate_slow", &H432, &H6, 2)
        Public L0_HSPB_ENTER_LATENCY As New stRegisterList("L0_hspb_enter_latency", &H432, &H8, 3)
        Public L0_AUTO_PS_MODE As New stRegisterList("L0_auto_ps_mode", &H432, &HB, 1)
        Public L0_PS_OVERRIDE As New stRegisterList("L0_ps_override", &H432, &HC, 1)
        Public L0_PS_OVERRIDE_VAL As New stRegisterList("L0_ps_override_val", &H432, &HD, 3)
        ''' <summary>
        ''' Word &amp;H434 is fully packed: 0-3, 4-7, 8-10 and 11-15. FC_P's five positions give 0
        ''' to 31.
        ''' </summary>
        Public L0_FC_D As New stRegisterList("L0_fc_d", &H434, &H0, 4)
        Public L0_FC_HTH As New stRegisterList("L0_fc_hth", &H434, &H4, 4)
        Public L0_FC_SHAPE As New stRegisterList("L0_fc_shape", &H434, &H8, 3)
        Public L0_FC_P As New stRegisterList("L0_fc_p", &H434, &HB, 5)
        ''' <summary>
        ''' In word &amp;H436, HSPB_THRESH takes positions 3-7 and two four-position fields follow.
        ''' Positions 0-2 are unassigned.
        ''' </summary>
        Public L0_HSPB_THRESH As New stRegisterList("L0_hspb_thresh", &H436, &H3, 5)
        Public L0_HSPB_ERR_TH As New stRegisterList("L0_hspb_err_th", &H436, &H8, 4)
        Public L0_HSPB_FREQ_TH As New stRegisterList("L0_hspb_freq_th", &H436, &HC, 4)
        ''' <summary>
        ''' Word &amp;H438 has four single flags at positions 4 to 7, then two four-position fields.
        ''' Positions 0-3 are unassigned.
        ''' </summary>
        Public L0_C_COMP_OVP_EN As New stRegisterList("L0_c_comp_ovp_en", &H438, &H4, 1)
        Public L0_C_COMP_UVP_EN As New stRegisterList("L0_c_comp_uvp_en", &H438, &H5, 1)
        Public L0_EN_OVP_ON_DISABLE As New stRegisterList("L0_en_ovp_on_disable", &H438, &H6, 1)
        Public L0_LSPB_EN As New stRegisterList("L0_lspb_en", &H438, &H7, 1)
        Public L0_MIN_PULSE_WIDTH As New stRegisterList("L0_min_pulse_width", &H438, &H8, 4)
        Public L0_V_LIFT As New stRegisterList("L0_v_lift", &H438, &HC, 4)
        ''' <summary>
        ''' Word &amp;H43A is fully packed: 0-2, 3-7, 8-11, 12, 13-15.
        ''' </summary>
        Public L0_DB_DURATION As New stRegisterList("L0_db_duration", &H43A, &H0, 3)
        Public L0_LOADLINE_BW As New stRegisterList("L0_loadline_bw", &H43A, &H3, 5)
        Public L0_ERR_LTH As New stRegisterList("L0_err_lth", &H43A, &H8, 4)
        Public L0_FORCE_OFF_TIME As New stRegisterList("L0_force_off_time", &H43A, &HC, 1) 'as EvsanorRegisterList
        Public L0_FC_SLOPE_TH As New stRegisterList("L0_fc_slope_th", &H43A, &HD, 3)
        ''' <summary>
        ''' Word &amp;H43C holds two 8-position values, each 0 to 255.
        ''' </summary>
        Public L0_INDUCTANCE_RECIPROCAL As New stRegisterList("L0_inductance_reciprocal", &H43C, &H0, 8)
        Public L0_PHASE_CURRENT_LIMIT As New stRegisterList("L0_phase_current_limit", &H43C, &H8, 8)
        ''' <summary>
        ''' Word &amp;H43E is fully packed: 0, 1-6, 7-11, 12-15. TEMPERATURE_OFFSET runs over
        ''' positions 7 to 11, across the boundary between the two bytes, so neither byte alone
        ''' holds it.
        ''' </summary>
        Public L0_PSI_OC_EN As New stRegisterList("L0_psi_oc_en", &H43E, &H0, 1)
        Public L0_PSI_OC_LIMIT As New stRegisterList("L0_psi_oc_limit", &H43E, &H1, 6)
        Public L0_TEMPERATURE_OFFSET As New stRegisterList("L0_temperature_offset", &H43E, &H7, 5)
        Public L0_VMAX_VALUE As New stRegisterList("L0_vmax_value", &H43E, &HC, 4)
        ''' <summary>
        ''' Word &amp;H440 is fully packed: 0-3, 4-7, 8, 9, 10-15. INDUCTOR_NI_THRESH's six
        ''' positions give 0 to 63.
        ''' </summary>
        Public L0_DUTYC_NOM As New stRegisterList("L0_dutyc_nom", &H440, &H0, 4) 'as EvsanorRegisterList
        Public L0_ISNS_D_GAIN As New stRegisterList("L0_isns_d_gain", &H440, &H4, 4) 'as EvsanorRegisterList
        Public L0_DIODE_BRAKE As New stRegisterList("L0_diode_brake", &H440, &H8, 1)
        Public L0_PI_FAULT_EN As New stRegisterList("L0_pi_fault_en", &H440, &H9, 1)
        Public L0_INDUCTOR_NI_THRESH As New stRegisterList("L0_inductor_ni_thresh", &H440, &HA, 6)
        ''' <summary>
        ''' Word &amp;H442 is four four-position fields that alternate B and GAIN. Pair 1 is in
        ''' positions 0-7 and pair 2 in 8-15.
        ''' </summary>
        Public L0_VAUX_B1 As New stRegisterList("L0_vaux_b1", &H442, &H0, 4) 'as EvsanorRegisterList
        Public L0_ISNS_VAUX_GAIN1 As New stRegisterList("L0_isns_vaux_gain1", &H442, &H4, 4) 'as EvsanorRegisterList
        Public L0_VAUX_B2 As New stRegisterList("L0_vaux_b2", &H442, &H8, 4) 'as EvsanorRegisterList
        Public L0_ISNS_VAUX_GAIN2 As New stRegisterList("L0_isns_vaux_gain2", &H442, &HC, 4) 'as EvsanorRegisterList
        ''' <summary>
        ''' Word &amp;H444 uses positions 3-7, 9-10 and 11-15, leaving 0-2 and 8 unassigned. The two
        ''' IIN offsets are five positions wide, 0 to 31 each.
        ''' </summary>
        Public L0_IIN_PER_PHASE_OFFSET As New stRegisterList("L0_iin_per_phase_offset", &H444, &H3, 5)
        Public L0_BBRK_FREQ_TH As New stRegisterList("L0_bbrk_freq_th", &H444, &H9, 2)
        Public L0_IIN_FIXED_OFFSET As New stRegisterList("L0_iin_fixed_offset", &H444, &HB, 5)
        ''' <summary>
        ''' Word &amp;H446 is the last loop 0 field word (offset &amp;H46): 1-3, 4-5, 6-7, 8-9,
        ''' 10-11, 12, 13-15, with position 0 unassigned. Its bytes lie inside LoopUserEnd, so the
        ''' mask marks them "FF".
        ''' </summary>
        Public L0_ISYN_P As New stRegisterList("L0_isyn_p", &H446, &H1, 3)
        Public L0_ISYN_IG_WINDOW As New stRegisterList("L0_isyn_ig_window", &H446, &H4, 2)
        Public L0_ISYN_I As New stRegisterList("L0_isyn_i", &H446, &H6, 2)
        Public L0_IOUT_CALC_METHOD As New stRegisterList("L0_iout_calc_method", &H446, &H8, 2) 'as EvsanorRegisterList
        Public L0_PWM_NEG_DLY As New stRegisterList("L0_pwm_neg_dly", &H446, &HA, 2)
        Public L0_DR_BLADE_MODE As New stRegisterList("L0_dr_blade_mode", &H446, &HC, 1)
        Public L0_PWM_POS_DLY As New stRegisterList("L0_pwm_pos_dly", &H446, &HD, 3)

        'loop 1 registers
        Public L1_RELATIVE_OVP_THRESH_EN As New stRegisterList("L1_relative_ovp_thresh_en", &H820, &H0, 1)
        ''' <summary>
        ''' Each address here is its L0_ twin plus &amp;H400, for example &amp;H420 + &amp;H400 =
        ''' &amp;H820. NvmImageMask reduces both with Mod &amp;H400 to the same offset &amp;H20, so
        ''' the two loops get identical mask bytes.
        ''' </summary>
        Public L1_RELATIVE_OVP_THRESH As New stRegisterList("L1_relative_ovp_thresh", &H820, &H1, 3)
        Public L1_RELATIVE_UVP_THRESH_EN As New stRegisterList("L1_relative_uvp_thresh_en", &H820, &H4, 1) 'as EvsanorRegisterList
        Public L1_RELATIVE_UVP_THRESH As New stRegisterList("L1_relative_uvp_thresh", &H820, &H5, 3)
        Public L1_SVID_SLEW_RATE_SLOW_DFLT As New stRegisterList("L1_svid_slew_rate_slow_dflt", &H820, &H8, 2)
        Public L1_TSEN_FAULT_SHUTDOWN As New stRegisterList("L1_tsen_fault_shutdown", &H820, &HA, 1)
        Public L1_TSEN_FAULT_EN As New stRegisterList("L1_tsen_fault_en", &H820, &HB, 1)
        Public L1_DUTYC_ADJ As New stRegisterList("L1_dutyc_adj", &H820, &HC, 4)
        Public L1_KP As New stRegisterList("L1_kp", &H822, &H2, 6)
        Public L1_KI As New stRegisterList("L1_ki", &H822, &HA, 6)
        Public L1_KD As New stRegisterList("L1_kd", &H824, &H2, 6)
        Public L1_KPOLE1 As New stRegisterList("L1_kpole1", &H824, &H8, 4)
        Public L1_KPOLE2 As New stRegisterList("L1_kpole2", &H824, &HC, 4)
        ''' <summary>
        ''' No loop 1 field sits at &amp;H826. This is why ConversionRegisterList has two more L0_
        ''' entries than L1_ entries.
        ''' </summary>
        Public L1_TC_OFFSET As New stRegisterList("L1_tc_offset", &H828, &H0, 4)
        Public L1_DIODE_EMU_X2 As New stRegisterList("L1_diode_emu_x2", &H828, &H4, 1)
        Public L1_DIODE_EMU_PW As New stRegisterList("L1_diode_emu_pw", &H828, &H5, 3)
        Public L1_DIODE_EMU_THRESH As New stRegisterList("L1_diode_emu_thresh", &H828, &H9, 3)
        Public L1_DE_OFF_TIME_ADJ As New stRegisterList("L1_de_off_time_adj", &H828, &HC, 4)
        Public L1_ICC_MAX As New stRegisterList("L1_icc_max", &H82A, &H0, 8)
        Public L1_DCR_SENSE As New stRegisterList("L1_dcr_sense", &H82A, &H8, 1)
        Public L1_SEL_SVID_OR_PMBUS As New stRegisterList("L1_sel_svid_or_pmbus", &H82A, &H9, 1)
        Public L1_LE_TH As New stRegisterList("L1_le_th", &H82A, &HC, 4)
        Public L1_SVID_VBOOT As New stRegisterList("L1_svid_vboot", &H82C, &H0, 8)
        Public L1_DVID_ALERT_MODE As New stRegisterList("L1_dvid_alert_mode", &H82C, &H8, 1)
        Public L1_SVID_ALERT_IN_DECAY As New stRegisterList("L1_svid_alert_in_decay", &H82C, &H9, 1)
        Public L1_SVID_ALERT_ON_0V As New stRegisterList("L1_svid_alert_on_0v", &H82C, &HA, 1)
        Public L1_SVID_ALERT_ON_SLEW_RATE As New stRegisterList("L1_svid_alert_on_slew_rate", &H82C, &HB, 1)
        Public L1_SVID_ALERT_ON_STARTUP As New stRegisterList("L1_svid_alert_on_startup", &H82C, &HC, 1)
        Public L1_SVID_VID_STEP_SEL As New stRegisterList("L1_svid_vid_step_sel", &H82C, &HD, 1)
        Public L1_SVID_LOCK_VID As New stRegisterList("L1_svid_lock_vid", &H82C, &HE, 1)
        Public L1_SVID_VR_READY_0V As New stRegisterList("L1_svid_vr_ready_0v", &H82C, &HF, 1)
        Public L1_VR_SETTLED_AT_0 As New stRegisterList("L1_vr_settled_at_0", &H82E, &H0, 1)
        Public L1_DVID_SLOW_RAMP_AT_END As New stRegisterList("L1_dvid_slow_ramp_at_end", &H82E, &H1, 1) 'as EvsanorRegisterList
        Public L1_DVID_BODY_BRAKE_DELAY As New stRegisterList("L1_dvid_body_brake_delay", &H82E, &H2, 2) 'as EvsanorRegisterList
        Public L1_DVID_DELAY As New stRegisterList("L1_dvid_delay", &H82E, &H4, 4) 'as EvsanorRegisterList
        Public L1_SVID_VOUT_MAX As New stRegisterList("L1_svid_vout_max", &H82E, &H8, 8)
        Public L1_SVID_SLEW_RATE_FAST As New stRegisterList("L1_svid_slew_rate_fast", &H830, &H0, 4)
        Public L1_SVID_FINE_OFFSET As New stRegisterList("L1_svid_fine_offset", &H830, &H4, 4)
        Public L1_SVID_VOUT_OFFSET As New stRegisterList("L1_svid_vout_offset", &H830, &H8, 8)
        Public L1_HSPB_EXIT_LATENCY As New stRegisterList("L1_hspb_exit_latency", &H832, &H0, 4)
        Public L1_REDUCE_DVID_SPEED As New stRegisterList("L1_reduce_dvid_speed", &H832, &H4, 2)
        Public L1_SVID_SLEW_RATE_SLOW As New stRegisterList("L1_svid_slew_rate_slow", &H832, &H6, 2)
        Public L1_HSPB_ENTER_LATENCY As New stRegisterList("L1_hspb_enter_latency", &H832, &H8, 3)
        Public L1_AUTO_PS_MODE As New stRegisterList("L1_auto_ps_mode", &H832, &HB, 1)
        Public L1_PS_OVERRIDE As New stRegisterList("L1_ps_override", &H832, &HC, 1)
        Public L1_PS_OVERRIDE_VAL As New stRegisterList("L1_ps_override_val", &H832, &HD, 3)
        Public L1_FC_D As New stRegisterList("L1_fc_d", &H834, &H0, 4)
        Public L1_FC_HTH As New stRegisterList("L1_fc_hth", &H834, &H4, 4)
        Public L1_FC_SHAPE As New stRegisterList("L1_fc_shape", &H834, &H8, 3)
        Public L1_FC_P As New stRegisterList("L1_fc_p", &H834, &HB, 5)
        Public L1_HSPB_THRESH As New stRegisterList("L1_hspb_thresh", &H836, &H3, 5)
        Public L1_HSPB_ERR_TH As New stRegisterList("L1_hspb_err_th", &H836, &H8, 4)
        Public L1_HSPB_FREQ_TH As New stRegisterList("L1_hspb_freq_th", &H836, &HC, 4)
        Public L1_C_COMP_OVP_EN As New stRegisterList("L1_c_comp_ovp_en", &H838, &H4, 1)
        Public L1_C_COMP_UVP_EN As New stRegisterList("L1_c_comp_uvp_en", &H838, &H5, 1)
        Public L1_EN_OVP_ON_DISABLE As New stRegisterList("L1_en_ovp_on_disable", &H838, &H6, 1)
        Public L1_LSPB_EN As New stRegisterList("L1_lspb_en", &H838, &H7, 1)
        Public L1_MIN_PULSE_WIDTH As New stRegisterList("L1_min_pulse_width", &H838, &H8, 4)
        Public L1_V_LIFT As New stRegisterList("L1_v_lift", &H838, &HC, 4)
        Public L1_DB_DURATION As New stRegisterList("L1_db_duration", &H83A, &H0, 3)
        Public L1_LOADLINE_BW As New stRegisterList("L1_loadline_bw", &H83A, &H3, 5)
        Public L1_ERR_LTH As New stRegisterList("L1_err_lth", &H83A, &H8, 4)
        Public L1_FORCE_OFF_TIME As New stRegisterList("L1_force_off_time", &H83A, &HC, 1) 'as EvsanorRegisterList
        Public L1_FC_SLOPE_TH As New stRegisterList("L1_fc_slope_th", &H83A, &HD, 3)
        Public L1_INDUCTANCE_RECIPROCAL As New stRegisterList("L1_inductance_reciprocal", &H83C, &H0, 8)
        Public L1_PHASE_CURRENT_LIMIT As New stRegisterList("L1_phase_current_limit", &H83C, &H8, 8)
        Public L1_PSI_OC_EN As New stRegisterList("L1_psi_oc_en", &H83E, &H0, 1)
        Public L1_PSI_OC_LIMIT As New stRegisterList("L1_psi_oc_limit", &H83E, &H1, 6)
        Public L1_TEMPERATURE_OFFSET As New stRegisterList("L1_temperature_offset", &H83E, &H7, 5)
        Public L1_VMAX_VALUE As New stRegisterList("L1_vmax_value", &H83E, &HC, 4)
        Public L1_DUTYC_NOM As New stRegisterList("L1_dutyc_nom", &H840, &H0, 4) 'as EvsanorRegisterList
        Public L1_ISNS_D_GAIN As New stRegisterList("L1_isns_d_gain", &H840, &H4, 4) 'as EvsanorRegisterList
        Public L1_DIODE_BRAKE As New stRegisterList("L1_diode_brake", &H840, &H8, 1)
        Public L1_PI_FAULT_EN As New stRegisterList("L1_pi_fault_en", &H840, &H9, 1)
        Public L1_INDUCTOR_NI_THRESH As New stRegisterList("L1_inductor_ni_thresh", &H840, &HA, 6)
        Public L1_VAUX_B1 As New stRegisterList("L1_vaux_b1", &H842, &H0, 4) 'as EvsanorRegisterList
        Public L1_ISNS_VAUX_GAIN1 As New stRegisterList("L1_isns_vaux_gain1", &H842, &H4, 4) 'as EvsanorRegisterList
        Public L1_VAUX_B2 As New stRegisterList("L1_vaux_b2", &H842, &H8, 4) 'as EvsanorRegisterList
        Public L1_ISNS_VAUX_GAIN2 As New stRegisterList("L1_isns_vaux_gain2", &H842, &HC, 4) 'as EvsanorRegisterList
        Public L1_IIN_PER_PHASE_OFFSET As New stRegisterList("L1_iin_per_phase_offset", &H844, &H3, 5)
        Public L1_BBRK_FREQ_TH As New stRegisterList("L1_bbrk_freq_th", &H844, &H9, 2)
        Public L1_IIN_FIXED_OFFSET As New stRegisterList("L1_iin_fixed_offset", &H844, &HB, 5)
        Public L1_ISYN_P As New stRegisterList("L1_isyn_p", &H846, &H1, 3)
        Public L1_ISYN_IG_WINDOW As New stRegisterList("L1_isyn_ig_window", &H846, &H4, 2)
        Public L1_ISYN_I As New stRegisterList("L1_isyn_i", &H846, &H6, 2)
        Public L1_IOUT_CALC_METHOD As New stRegisterList("L1_iout_calc_method", &H846, &H8, 2) 'as EvsanorRegisterList
        Public L1_PWM_NEG_DLY As New stRegisterList("L1_pwm_neg_dly", &H846, &HA, 2)
        Public L1_DR_BLADE_MODE As New stRegisterList("L1_dr_blade_mode", &H846, &HC, 1)
        ''' <summary>
        ''' This is the last loop 1 field, at &amp;H846 = &amp;H800 + &amp;H46. It ends 8 bytes
        ''' short of the loop user end &amp;H84F.
        ''' </summary>
        Public L1_PWM_POS_DLY As New stRegisterList("L1_pwm_pos_dly", &H846, &HD, 3)

        ''' <summary>
        ''' PMBus command words of loop 0 at &amp;H600 + 2 × command code, for example OPERATION (01h) at
        ''' &amp;H602; loop 1's are &amp;H400 higher.
        ''' </summary>
        Public L0_CMD_OPERATION As New stRegisterList("L0_CMD_OPERATION", &H602, &H8, 8)
        ''' <summary>
        ''' ON_OFF_CONFIG is code 02h: &amp;H600 + 2 × &amp;H02 = &amp;H604. Like OPERATION it is a
        ''' byte command in positions 8-15, which is why its dictPMBusOTPRegisters mask has ones
        ''' only in the last eight characters.
        ''' </summary>
        Public L0_CMD_ON_OFF_CONFIG As New stRegisterList("L0_CMD_ON_OFF_CONFIG", &H604, &H8, 8)
        ''' <summary>
        ''' VOUT_MODE is code 20h: &amp;H600 + &amp;H40 = &amp;H640. It is a byte command in
        ''' positions 8-15.
        ''' </summary>
        Public L0_CMD_VOUT_MODE As New stRegisterList("L0_CMD_VOUT_MODE", &H640, &H8, 8) 'as EvsanorRegisterList
        ''' <summary>
        ''' VOUT_COMMAND is 21h at &amp;H642, and VOUT_TRIM (22h) follows at &amp;H644. Both are
        ''' word commands filling all 16 positions.
        ''' </summary>
        Public L0_CMD_VOUT_COMMAND As New stRegisterList("L0_CMD_VOUT_COMMAND", &H642, &H0, 16) 'as EvsanorRegisterList
        Public L0_CMD_VOUT_TRIM As New stRegisterList("L0_CMD_VOUT_TRIM", &H644, &H0, 16) 'as EvsanorRegisterList
        ''' <summary>
        ''' VOUT_MAX is code 24h at &amp;H648. Code 23h has no entry here, so &amp;H646 is skipped,
        ''' and MARGIN_HIGH 25h lands on &amp;H64A.
        ''' </summary>
        Public L0_CMD_VOUT_MAX As New stRegisterList("L0_CMD_VOUT_MAX", &H648, &H0, 16) 'as EvsanorRegisterList
        Public L0_CMD_VOUT_MARGIN_HIGH As New stRegisterList("L0_CMD_VOUT_MARGIN_HIGH", &H64A, &H0, 16) 'as EvsanorRegisterList
        ''' <summary>
        ''' MARGIN_LOW (26h), TRANSITION_RATE (27h) and DROOP (28h) fall on the consecutive words
        ''' &amp;H64C, &amp;H64E and &amp;H650.
        ''' </summary>
        Public L0_CMD_VOUT_MARGIN_LOW As New stRegisterList("L0_CMD_VOUT_MARGIN_LOW", &H64C, &H0, 16) 'as EvsanorRegisterList
        Public L0_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L0_CMD_VOUT_TRANSITION_RATE", &H64E, &H0, 16) 'as EvsanorRegisterList
        Public L0_CMD_VOUT_DROOP As New stRegisterList("L0_CMD_VOUT_DROOP", &H650, &H0, 16)
        ''' <summary>
        ''' FREQUENCY_SWITCH is code 33h: 2 × &amp;H33 = &amp;H66, which gives &amp;H666.
        ''' </summary>
        Public L0_CMD_FREQUENCY_SWITCH As New stRegisterList("L0_CMD_FREQUENCY_SWITCH", &H666, &H0, 16)
        ''' <summary>
        ''' VIN_ON (35h) and VIN_OFF (36h) give &amp;H66A and &amp;H66C, both full words.
        ''' </summary>
        Public L0_CMD_VIN_ON As New stRegisterList("L0_CMD_VIN_ON", &H66A, &H0, 16)
        Public L0_CMD_VIN_OFF As New stRegisterList("L0_CMD_VIN_OFF", &H66C, &H0, 16)
        ''' <summary>
        ''' The fault responses are byte commands in positions 8-15. VOUT_OV (41h) gives &amp;H682
        ''' and VOUT_UV (45h) gives &amp;H68A.
        ''' </summary>
        Public L0_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VOUT_OV_FAULT_RESPONSE", &H682, &H8, 8) 'as EvsanorRegisterList
        Public L0_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VOUT_UV_FAULT_RESPONSE", &H68A, &H8, 8) 'as EvsanorRegisterList
        ''' <summary>
        ''' IOUT_OC_FAULT_LIMIT (46h) at &amp;H68C is a full word. Its response, 47h at &amp;H68E,
        ''' is a byte.
        ''' </summary>
        Public L0_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L0_CMD_IOUT_OC_FAULT_LIMIT", &H68C, &H0, 16)
        Public L0_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L0_CMD_IOUT_OC_FAULT_RESPONSE", &H68E, &H8, 8)
        ''' <summary>
        ''' OT_FAULT_LIMIT is 4Fh: 2 × &amp;H4F = &amp;H9E, so it sits at &amp;H69E. The response
        ''' (50h) and warn limit (51h) follow at &amp;H6A0 and &amp;H6A2.
        ''' </summary>
        Public L0_CMD_OT_FAULT_LIMIT As New stRegisterList("L0_CMD_OT_FAULT_LIMIT", &H69E, &H0, 16)
        Public L0_CMD_OT_FAULT_RESPONSE As New stRegisterList("L0_CMD_OT_FAULT_RESPONSE", &H6A0, &H8, 8) 'as EvsanorRegisterList
        Public L0_CMD_OT_WARN_LIMIT As New stRegisterList("L0_CMD_OT_WARN_LIMIT", &H6A2, &H0, 16)
        ''' <summary>
        ''' VIN_OV_FAULT_LIMIT (55h) sits at &amp;H6AA and its response (56h) at &amp;H6AC.
        ''' </summary>
        Public L0_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L0_CMD_VIN_OV_FAULT_LIMIT", &H6AA, &H0, 16)
        Public L0_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VIN_OV_FAULT_RESPONSE", &H6AC, &H8, 8) 'as EvsanorRegisterList
        ''' <summary>
        ''' Codes 60h to 65h map to the six consecutive words &amp;H6C0 to &amp;H6CA. Of these, only
        ''' TON_MAX_FAULT_RESPONSE (63h) is a byte command.
        ''' </summary>
        Public L0_CMD_TON_DELAY As New stRegisterList("L0_CMD_TON_DELAY", &H6C0, &H0, 16) 'as EvsanorRegisterList
        Public L0_CMD_TON_RISE As New stRegisterList("L0_CMD_TON_RISE", &H6C2, &H0, 16) 'as EvsanorRegisterList
        Public L0_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L0_CMD_TON_MAX_FAULT_LIMIT", &H6C4, &H0, 16) 'as EvsanorRegisterList
        Public L0_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L0_CMD_TON_MAX_FAULT_RESPONSE", &H6C6, &H8, 8) 'as EvsanorRegisterList
        Public L0_CMD_TOFF_DELAY As New stRegisterList("L0_CMD_TOFF_DELAY", &H6C8, &H0, 16) 'as EvsanorRegisterList
        ''' <summary>
        ''' &amp;H6CA is the highest loop 0 command word. Its offset in the loop block is &amp;H2CA,
        ''' which is at least &amp;H200, so NvmImageMask marks both its bytes "FF".
        ''' </summary>
        Public L0_CMD_TOFF_FALL As New stRegisterList("L0_CMD_TOFF_FALL", &H6CA, &H0, 16) 'as EvsanorRegisterList

        'loop 1 PMBus command words
        Public L1_CMD_OPERATION As New stRegisterList("L1_CMD_OPERATION", &HA02, &H8, 8)
        ''' <summary>
        ''' Loop 1 commands repeat loop 0's at +&amp;H400. For example, &amp;H602 + &amp;H400 =
        ''' &amp;HA02, which is &amp;H800 + &amp;H200 + 2 × 01h.
        ''' </summary>
        Public L1_CMD_ON_OFF_CONFIG As New stRegisterList("L1_CMD_ON_OFF_CONFIG", &HA04, &H8, 8)
        Public L1_CMD_VOUT_MODE As New stRegisterList("L1_CMD_VOUT_MODE", &HA40, &H8, 8) 'as EvsanorRegisterList
        Public L1_CMD_VOUT_COMMAND As New stRegisterList("L1_CMD_VOUT_COMMAND", &HA42, &H0, 16) 'as EvsanorRegisterList
        Public L1_CMD_VOUT_TRIM As New stRegisterList("L1_CMD_VOUT_TRIM", &HA44, &H0, 16) 'as EvsanorRegisterList
        Public L1_CMD_VOUT_MAX As New stRegisterList("L1_CMD_VOUT_MAX", &HA48, &H0, 16) 'as EvsanorRegisterList
        Public L1_CMD_VOUT_MARGIN_HIGH As New stRegisterList("L1_CMD_VOUT_MARGIN_HIGH", &HA4A, &H0, 16) 'as EvsanorRegisterList
        Public L1_CMD_VOUT_MARGIN_LOW As New stRegisterList("L1_CMD_VOUT_MARGIN_LOW", &HA4C, &H0, 16) 'as EvsanorRegisterList
        Public L1_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L1_CMD_VOUT_TRANSITION_RATE", &HA4E, &H0, 16) 'as EvsanorRegisterList
        Public L1_CMD_VOUT_DROOP As New stRegisterList("L1_CMD_VOUT_DROOP", &HA50, &H0, 16)
        Public L1_CMD_FREQUENCY_SWITCH As New stRegisterList("L1_CMD_FREQUENCY_SWITCH", &HA66, &H0, 16)
        Public L1_CMD_VIN_ON As New stRegisterList("L1_CMD_VIN_ON", &HA6A, &H0, 16)
        Public L1_CMD_VIN_OFF As New stRegisterList("L1_CMD_VIN_OFF", &HA6C, &H0, 16)
        Public L1_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VOUT_OV_FAULT_RESPONSE", &HA82, &H8, 8) 'as EvsanorRegisterList
        Public L1_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VOUT_UV_FAULT_RESPONSE", &HA8A, &H8, 8) 'as EvsanorRegisterList
        Public L1_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L1_CMD_IOUT_OC_FAULT_LIMIT", &HA8C, &H0, 16)
        Public L1_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L1_CMD_IOUT_OC_FAULT_RESPONSE", &HA8E, &H8, 8)
        Public L1_CMD_OT_FAULT_LIMIT As New stRegisterList("L1_CMD_OT_FAULT_LIMIT", &HA9E, &H0, 16)
        Public L1_CMD_OT_FAULT_RESPONSE As New stRegisterList("L1_CMD_OT_FAULT_RESPONSE", &HAA0, &H8, 8) 'as EvsanorRegisterList
        Public L1_CMD_OT_WARN_LIMIT As New stRegisterList("L1_CMD_OT_WARN_LIMIT", &HAA2, &H0, 16)
        Public L1_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L1_CMD_VIN_OV_FAULT_LIMIT", &HAAA, &H0, 16)
        Public L1_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VIN_OV_FAULT_RESPONSE", &HAAC, &H8, 8) 'as EvsanorRegisterList
        Public L1_CMD_TON_DELAY As New stRegisterList("L1_CMD_TON_DELAY", &HAC0, &H0, 16) 'as EvsanorRegisterList
        Public L1_CMD_TON_RISE As New stRegisterList("L1_CMD_TON_RISE", &HAC2, &H0, 16) 'as EvsanorRegisterList
        Public L1_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L1_CMD_TON_MAX_FAULT_LIMIT", &HAC4, &H0, 16) 'as EvsanorRegisterList
        Public L1_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L1_CMD_TON_MAX_FAULT_RESPONSE", &HAC6, &H8, 8) 'as EvsanorRegisterList
        Public L1_CMD_TOFF_DELAY As New stRegisterList("L1_CMD_TOFF_DELAY", &HAC8, &H0, 16) 'as EvsanorRegisterList
        ''' <summary>
        ''' &amp;HACA reduces by Mod &amp;H400 to &amp;H2CA, the same mask offset as its loop 0
        ''' twin. It is the last entry in both this list and dictPMBusOTPRegisters.
        ''' </summary>
        Public L1_CMD_TOFF_FALL As New stRegisterList("L1_CMD_TOFF_FALL", &HACA, &H0, 16) 'as EvsanorRegisterList

        ''' <summary>
        ''' PMBus command shadow words of both loops, each with the bits it holds, for
        ''' UtilityModule.PMBusPackData. A mask character stands for one character of the word read as
        ''' 16 binary digits, high byte first, and is 1 from Offset for Length characters, the same
        ''' positions GetWordRegisterValue reads. Each address appears once.
        ''' </summary>
        Public dictPMBusOTPRegisters As New Dictionary(Of stRegisterList, String) From
        {
            {L0_CMD_OPERATION, "0000000011111111"},
            {L0_CMD_ON_OFF_CONFIG, "0000000011111111"},
            {L0_CMD_VOUT_MODE, "0000000011111111"},
            {L0_CMD_VOUT_COMMAND, "1111111111111111"},
            {L0_CMD_VOUT_TRIM, "1111111111111111"},
            {L0_CMD_VOUT_MAX, "1111111111111111"},
            {L0_CMD_VOUT_MARGIN_HIGH, "1111111111111111"},
            {L0_CMD_VOUT_MARGIN_LOW, "1111111111111111"},
            {L0_CMD_VOUT_TRANSITION_RATE, "1111111111111111"},
            {L0_CMD_VOUT_DROOP, "1111111111111111"},
            {L0_CMD_FREQUENCY_SWITCH, "1111111111111111"},
            {L0_CMD_VIN_ON, "1111111111111111"},
            {L0_CMD_VIN_OFF, "1111111111111111"},
            {L0_CMD_VOUT_OV_FAULT_RESPONSE, "0000000011111111"},
            {L0_CMD_VOUT_UV_FAULT_RESPONSE, "0000000011111111"},
            {L0_CMD_IOUT_OC_FAULT_LIMIT, "1111111111111111"},
            {L0_CMD_IOUT_OC_FAULT_RESPONSE, "0000000011111111"},
            {L0_CMD_OT_FAULT_LIMIT, "1111111111111111"},
            {L0_CMD_OT_FAULT_RESPONSE, "0000000011111111"},
            {L0_CMD_OT_WARN_LIMIT, "1111111111111111"},
            {L0_CMD_VIN_OV_FAULT_LIMIT, "1111111111111111"},
            {L0_CMD_VIN_OV_FAULT_RESPONSE, "0000000011111111"},
            {L0_CMD_TON_DELAY, "1111111111111111"},
            {L0_CMD_TON_RISE, "1111111111111111"},
            {L0_CMD_TON_MAX_FAULT_LIMIT, "1111111111111111"},
            {L0_CMD_TON_MAX_FAULT_RESPONSE, "0000000011111111"},
            {L0_CMD_TOFF_DELAY, "1111111111111111"},
            {L0_CMD_TOFF_FALL, "1111111111111111"},
            {L1_CMD_OPERATION, "0000000011111111"},
            {L1_CMD_ON_OFF_CONFIG, "0000000011111111"},
            {L1_CMD_VOUT_MODE, "0000000011111111"},
            {L1_CMD_VOUT_COMMAND, "1111111111111111"},
            {L1_CMD_VOUT_TRIM, "1111111111111111"},
            {L1_CMD_VOUT_MAX, "1111111111111111"},
            {L1_CMD_VOUT_MARGIN_HIGH, "1111111111111111"},
            {L1_CMD_VOUT_MARGIN_LOW, "1111111111111111"},
            {L1_CMD_VOUT_TRANSITION_RATE, "1111111111111111"},
            {L1_CMD_VOUT_DROOP, "1111111111111111"},
            {L1_CMD_FREQUENCY_SWITCH, "1111111111111111"},
            {L1_CMD_VIN_ON, "1111111111111111"},
            {L1_CMD_VIN_OFF, "1111111111111111"},
            {L1_CMD_VOUT_OV_FAULT_RESPONSE, "0000000011111111"},
            {L1_CMD_VOUT_UV_FAULT_RESPONSE, "0000000011111111"},
            {L1_CMD_IOUT_OC_FAULT_LIMIT, "1111111111111111"},
            {L1_CMD_IOUT_OC_FAULT_RESPONSE, "0000000011111111"},
            {L1_CMD_OT_FAULT_LIMIT, "1111111111111111"},
            {L1_CMD_OT_FAULT_RESPONSE, "0000000011111111"},
            {L1_CMD_OT_WARN_LIMIT, "1111111111111111"},
            {L1_CMD_VIN_OV_FAULT_LIMIT, "1111111111111111"},
            {L1_CMD_VIN_OV_FAULT_RESPONSE, "0000000011111111"},
            {L1_CMD_TON_DELAY, "1111111111111111"},
            {L1_CMD_TON_RISE, "1111111111111111"},
            {L1_CMD_TON_MAX_FAULT_LIMIT, "1111111111111111"},
            {L1_CMD_TON_MAX_FAULT_RESPONSE, "0000000011111111"},
            {L1_CMD_TOFF_DELAY, "1111111111111111"},
            {L1_CMD_TOFF_FALL, "1111111111111111"}
        }

        ''' <summary>
        ''' One two-digit hex mask per byte of the 3072-byte image, the third column of a 3-column config
        ''' file. Bytes of the config, trim and user blocks of the common area and of both loops, and of
        ''' the two PMBus command pages (loop offset &amp;H200 and up), are &quot;FF&quot;; every other byte is
        ''' &quot;00&quot;.
        ''' </summary>
        Public Mask As String() = NvmImageMask()

        ''' <summary>
        ''' Builds the per-byte mask once, when Mask is initialized. It reads the Com* and Loop*
        ''' bounds, which works only because they are declared above Mask and instance field
        ''' initializers run in source order; if declared below, they would still be 0 here. The
        ''' array is stored, so later writes to those public bounds leave Mask unchanged. With the
        ''' bounds shown, 1222 of the 3072 entries are "FF": 90 common bytes and 566 per loop.
        ''' </summary>
        Private Function NvmImageMask() As String()
            ' A VB array bound is the upper index, so masks(3071) has 3072 slots. They cover byte
            ' addresses &H0 to &HBFF: the common area plus two loop blocks of &H400 bytes each.
            Dim masks(3071) As String
            For i As Integer = 0 To 3071
                ' Offset inside a loop block. For example, i = &H6CA gives &H2CA and i = &H846
                ' gives &H46. It is computed for every i but read only in the loop branch.
                Dim inLoop As Integer = i Mod &H400
                Dim stored As Boolean
                ' Bytes below &H400 are the common area, tested against the Com* bounds. Bytes
                ' from &H400 up are tested on their block offset alone, so one rule serves both
                ' loops.
                If i < &H400 Then
                    ' A common byte is stored if it is in the config range starting at 0, the trim
                    ' range or the user range, with every bound inclusive. For example, i = &H5
                    ' fails all three tests and gets "00"; i = &H5C passes the user test; i = &H60
                    ' lies above ComUserEnd and gets "00". VB's Or and And evaluate both sides,
                    ' which makes no difference for these plain comparisons.
                    stored = i <= ComCnfgEnd Or (i >= ComTrimStart And i <= ComTrimEnd) Or (i >= ComUserStart And i <= ComUserEnd)
                Else
                    ' A loop byte is stored if its offset is in the trim range starting at 0, the
                    ' user range, or anywhere from &H200 to &H3FF. For example, i = &H805 gives
                    ' offset 5 (stored), i = &H860 gives &H60 (not stored), and i = &HA8E gives
                    ' &H28E (stored). Offsets &H6 to &H1F, between the trim and user ranges, get
                    ' "00".
                    stored = inLoop <= LoopTrimEnd Or (inLoop >= LoopUserStart And inLoop <= LoopUserEnd) Or inLoop >= &H200
                End If
                ' Each entry is a two-character upper-case hex string, matching the format of the
                ' config file's third column.
                masks(i) = If(stored, "FF", "00")
            Next
            ' The filled array is returned as is and becomes the value of Mask.
            Return masks
        End Function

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
            CNFG_TSEN_SEL_MODE_TSEN1, CNFG_TSEN_SEL_MODE_TSEN2, CNFG_MFR_EN_HP, CNFG_MFR_EN_TORRITIX, I2C_DEVICE_ADDR, PMB_DEVICE_ADDR, _
            VCPU_HIGH_RELEASE_EN, VAUX_UV_EN, VCC_UV_EN, FIXED_OVP_THRESH, IMON_MAX_CODE, PMB_NO_CML_ON_BUS_SCAN, COMP_PWR_DN_DISABLE, _
            GLOBAL_FAULT_EN, POR_SLEEP_MODE_EN, TELEMETRY_BW, SVID_PWR_IN_MAX, LOOP_1_READ_IOUT_SCALE, LOOP_2_PHASE_ACTIVE_PS1, _
            LOOP_2_PHASE_ACTIVE_MAX, LOOP_1_PHASE_ACTIVE_PS1, LOOP_1_PHASE_ACTIVE_MAX, LOOP_1_PHASE1_THRESH, LOOP_1_PHASE2_DELTA, _
            LOOP_1_PHASE3_DELTA, LOOP_1_PHASE4_DELTA, LOOP_1_PHASE5_DELTA, LOOP_1_PHASE6_DELTA, LOOP_2_PHASE1_THRESH, LOOP_2_PHASE2_DELTA, _
            PS3_EXIT_LATENCY, WRITE_PROTECT_MODE, READ_PROTECT_MODE, WRITE_PROTECT_SECTION, READ_PROTECT_SECTION, EN_IOUT_OC_ON_CAT_FAULT, DELAY_OCP, _
            INPUT_CURRENT_SCALE, IIN_OC_WARN_ON_VRHOT_DISABLE, VRHOT_MODE, SVID_HYSTERESIS_EN, SVID_CLK_HALF_DRV_EN, SVID_DATA_HALF_DRV_EN, _
            SVID_ALERT_HALF_DRV_EN, D2P_SVID_PAD_OUTPUT_MODE, SVID_TIMEOUT_VALUE, SVID_AUTO_ALERT, SVID_POWER_STATE_READ_MODE, _
            SVID_DISABLE_PS_IN_DVID, IMVP8_MODE, VR13_MODE, VR125_LOOP_2_ADDR_ACTIVE, VR125_MODE_NVM, SVID_PIN_ALERT_THRESH, PS4_ALLOW_SLEEP_MODE, _
            PS4_DVID_OR_DECAY, PS4_ACK_RESPONSE, PS3_SLOW_CLK_DISABLE, PS3_ISENSE_SHUTDOWN_DISABLE, PS4_ALLOW_LSADC_SHUTDOWN, PS4_ENABLE, PMB_MFR_ID, _
            PMB_TIMEOUT_DISABLE, PMB_SALERT_DISABLE, PMB_PEC_MODE, SVID_ALLCALL_ADDR_1, SVID_ALLCALL_ADDR_2, SVID_LOCAL_ADDR_1, SVID_LOCAL_ADDR_2, _
            PWM_EN_ATS_LOOP_1, PWM_EN_ATS_LOOP_2, D2P_PWM_EN_TRI_STATE_BOOST_MOD8, D2P_PWM_EN_TRI_STATE_BOOST_MOD7, D2P_PWM_EN_TRI_STATE_BOOST_MOD6, _
            D2P_PWM_EN_TRI_STATE_BOOST_MOD5, D2P_PWM_EN_TRI_STATE_BOOST_MOD14, D2P_PWM_TRI_STATE_1SHOT_DEL, D2A_SWCAP_REG_FREQ_SEL, _
            AUTO_LOW_POWER_EN, DISABLE_OUTPUT, EN_DELAY_MODE, EN_DELAY_TIME, VAUX_UV_HTH, VAUX_UV_LTH, D2P_SVID_ALL_LVT_THRESH, ENABLE_POC_FLAG, _
            D2P_VRHOT_LVT_THRESH, D2P_VRRDY_LVT_THRESH, D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, D2P_ENABLE_LVT_THRESH, PMB_USER_DATA_00, _
            FAULT_PIN_POLARITY, I2C_USE_ADDR_OFFSET, I2C_ADD_DOUT_HOLD, I2C_ADD_DIN_HOLD, PACKAGE_CONFIG, PI_CAL_CORRECT_EN, IIN_GAIN_ADJ, _
            PI_IIN_OUTPUT_AMP_GAIN, IIN_CONFIG_SELECT, BCC_TIME, USER_PASSWORD, L0_RELATIVE_OVP_THRESH_EN, L0_RELATIVE_OVP_THRESH, _
            L0_RELATIVE_UVP_THRESH_EN, L0_RELATIVE_UVP_THRESH, L0_SVID_SLEW_RATE_SLOW_DFLT, L0_TSEN_FAULT_SHUTDOWN, L0_TSEN_FAULT_EN, L0_DUTYC_ADJ, _
            L0_KP, L0_KI, L0_KD, L0_KPOLE1, L0_KPOLE2, L0_DVID_CAP_UP, L0_DVID_CAP_DOWN, L0_TC_OFFSET, L0_DIODE_EMU_X2, L0_DIODE_EMU_PW, _
            L0_DIODE_EMU_THRESH, L0_DE_OFF_TIME_ADJ, L0_ICC_MAX, L0_DCR_SENSE, L0_SEL_SVID_OR_PMBUS, L0_LE_TH, L0_SVID_VBOOT, L0_DVID_ALERT_MODE, _
            L0_SVID_ALERT_IN_DECAY, L0_SVID_ALERT_ON_0V, L0_SVID_ALERT_ON_SLEW_RATE, L0_SVID_ALERT_ON_STARTUP, L0_SVID_VID_STEP_SEL, _
            L0_SVID_LOCK_VID, L0_SVID_VR_READY_0V, L0_VR_SETTLED_AT_0, L0_DVID_SLOW_RAMP_AT_END, L0_DVID_BODY_BRAKE_DELAY, L0_DVID_DELAY, _
            L0_SVID_VOUT_MAX, L0_SVID_SLEW_RATE_FAST, L0_SVID_FINE_OFFSET, L0_SVID_VOUT_OFFSET, L0_HSPB_EXIT_LATENCY, L0_REDUCE_DVID_SPEED, _
            L0_SVID_SLEW_RATE_SLOW, L0_HSPB_ENTER_LATENCY, L0_AUTO_PS_MODE, L0_PS_OVERRIDE, L0_PS_OVERRIDE_VAL, L0_FC_D, L0_FC_HTH, L0_FC_SHAPE, _
            L0_FC_P, L0_HSPB_THRESH, L0_HSPB_ERR_TH, L0_HSPB_FREQ_TH, L0_C_COMP_OVP_EN, L0_C_COMP_UVP_EN, L0_EN_OVP_ON_DISABLE, L0_LSPB_EN, _
            L0_MIN_PULSE_WIDTH, L0_V_LIFT, L0_DB_DURATION, L0_LOADLINE_BW, L0_ERR_LTH, L0_FORCE_OFF_TIME, L0_FC_SLOPE_TH, L0_INDUCTANCE_RECIPROCAL, _
            L0_PHASE_CURRENT_LIMIT, L0_PSI_OC_EN, L0_PSI_OC_LIMIT, L0_TEMPERATURE_OFFSET, L0_VMAX_VALUE, L0_DUTYC_NOM, L0_ISNS_D_GAIN, _
            L0_DIODE_BRAKE, L0_PI_FAULT_EN, L0_INDUCTOR_NI_THRESH, L0_VAUX_B1, L0_ISNS_VAUX_GAIN1, L0_VAUX_B2, L0_ISNS_VAUX_GAIN2, _
            L0_IIN_PER_PHASE_OFFSET, L0_BBRK_FREQ_TH, L0_IIN_FIXED_OFFSET, L0_ISYN_P, L0_ISYN_IG_WINDOW, L0_ISYN_I, L0_IOUT_CALC_METHOD, _
            L0_PWM_NEG_DLY, L0_DR_BLADE_MODE, L0_PWM_POS_DLY, L1_RELATIVE_OVP_THRESH_EN, L1_RELATIVE_OVP_THRESH, L1_RELATIVE_UVP_THRESH_EN, _
            L1_RELATIVE_UVP_THRESH, L1_SVID_SLEW_RATE_SLOW_DFLT, L1_TSEN_FAULT_SHUTDOWN, L1_TSEN_FAULT_EN, L1_DUTYC_ADJ, L1_KP, L1_KI, L1_KD, _
            L1_KPOLE1, L1_KPOLE2, L1_TC_OFFSET, L1_DIODE_EMU_X2, L1_DIODE_EMU_PW, L1_DIODE_EMU_THRESH, L1_DE_OFF_TIME_ADJ, L1_ICC_MAX, L1_DCR_SENSE, _
            L1_SEL_SVID_OR_PMBUS, L1_LE_TH, L1_SVID_VBOOT, L1_DVID_ALERT_MODE, L1_SVID_ALERT_IN_DECAY, L1_SVID_ALERT_ON_0V, _
            L1_SVID_ALERT_ON_SLEW_RATE, L1_SVID_ALERT_ON_STARTUP, L1_SVID_VID_STEP_SEL, L1_SVID_LOCK_VID, L1_SVID_VR_READY_0V, L1_VR_SETTLED_AT_0, _
            L1_DVID_SLOW_RAMP_AT_END, L1_DVID_BODY_BRAKE_DELAY, L1_DVID_DELAY, L1_SVID_VOUT_MAX, L1_SVID_SLEW_RATE_FAST, L1_SVID_FINE_OFFSET, _
            L1_SVID_VOUT_OFFSET, L1_HSPB_EXIT_LATENCY, L1_REDUCE_DVID_SPEED, L1_SVID_SLEW_RATE_SLOW, L1_HSPB_ENTER_LATENCY, L1_AUTO_PS_MODE, _
            L1_PS_OVERRIDE, L1_PS_OVERRIDE_VAL, L1_FC_D, L1_FC_HTH, L1_FC_SHAPE, L1_FC_P, L1_HSPB_THRESH, L1_HSPB_ERR_TH, L1_HSPB_FREQ_TH, _
            L1_C_COMP_OVP_EN, L1_C_COMP_UVP_EN, L1_EN_OVP_ON_DISABLE, L1_LSPB_EN, L1_MIN_PULSE_WIDTH, L1_V_LIFT, L1_DB_DURATION, L1_LOADLINE_BW, _
            L1_ERR_LTH, L1_FORCE_OFF_TIME, L1_FC_SLOPE_TH, L1_INDUCTANCE_RECIPROCAL, L1_PHASE_CURRENT_LIMIT, L1_PSI_OC_EN, L1_PSI_OC_LIMIT, _
            L1_TEMPERATURE_OFFSET, L1_VMAX_VALUE, L1_DUTYC_NOM, L1_ISNS_D_GAIN, L1_DIODE_BRAKE, L1_PI_FAULT_EN, L1_INDUCTOR_NI_THRESH, L1_VAUX_B1, _
            L1_ISNS_VAUX_GAIN1, L1_VAUX_B2, L1_ISNS_VAUX_GAIN2, L1_IIN_PER_PHASE_OFFSET, L1_BBRK_FREQ_TH, L1_IIN_FIXED_OFFSET, L1_ISYN_P, _
            L1_ISYN_IG_WINDOW, L1_ISYN_I, L1_IOUT_CALC_METHOD, L1_PWM_NEG_DLY, L1_DR_BLADE_MODE, L1_PWM_POS_DLY, L0_CMD_OPERATION, _
            L0_CMD_ON_OFF_CONFIG, L0_CMD_VOUT_MODE, L0_CMD_VOUT_COMMAND, L0_CMD_VOUT_TRIM, L0_CMD_VOUT_MAX, L0_CMD_VOUT_MARGIN_HIGH, _
            L0_CMD_VOUT_MARGIN_LOW, L0_CMD_VOUT_TRANSITION_RATE, L0_CMD_VOUT_DROOP, L0_CMD_FREQUENCY_SWITCH, L0_CMD_VIN_ON, L0_CMD_VIN_OFF, _
            L0_CMD_VOUT_OV_FAULT_RESPONSE, L0_CMD_VOUT_UV_FAULT_RESPONSE, L0_CMD_IOUT_OC_FAULT_LIMIT, L0_CMD_IOUT_OC_FAULT_RESPONSE, _
            L0_CMD_OT_FAULT_LIMIT, L0_CMD_OT_FAULT_RESPONSE, L0_CMD_OT_WARN_LIMIT, L0_CMD_VIN_OV_FAULT_LIMIT, L0_CMD_VIN_OV_FAULT_RESPONSE, _
            L0_CMD_TON_DELAY, L0_CMD_TON_RISE, L0_CMD_TON_MAX_FAULT_LIMIT, L0_CMD_TON_MAX_FAULT_RESPONSE, L0_CMD_TOFF_DELAY, L0_CMD_TOFF_FALL, _
            L1_CMD_OPERATION, L1_CMD_ON_OFF_CONFIG, L1_CMD_VOUT_MODE, L1_CMD_VOUT_COMMAND, L1_CMD_VOUT_TRIM, L1_CMD_VOUT_MAX, _
            L1_CMD_VOUT_MARGIN_HIGH, L1_CMD_VOUT_MARGIN_LOW, L1_CMD_VOUT_TRANSITION_RATE, L1_CMD_VOUT_DROOP, L1_CMD_FREQUENCY_SWITCH, L1_CMD_VIN_ON, _
            L1_CMD_VIN_OFF, L1_CMD_VOUT_OV_FAULT_RESPONSE, L1_CMD_VOUT_UV_FAULT_RESPONSE, L1_CMD_IOUT_OC_FAULT_LIMIT, L1_CMD_IOUT_OC_FAULT_RESPONSE, _
            L1_CMD_OT_FAULT_LIMIT, L1_CMD_OT_FAULT_RESPONSE, L1_CMD_OT_WARN_LIMIT, L1_CMD_VIN_OV_FAULT_LIMIT, L1_CMD_VIN_OV_FAULT_RESPONSE, _
            L1_CMD_TON_DELAY, L1_CMD_TON_RISE, L1_CMD_TON_MAX_FAULT_LIMIT, L1_CMD_TON_MAX_FAULT_RESPONSE, L1_CMD_TOFF_DELAY, L1_CMD_TOFF_FALL _
        }

    End Class
End Module
