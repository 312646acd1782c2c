''' <summary>
''' Register map of the AcadiaR2 two-loop controller. The layout is the one EvsanorRegisterList
''' describes: common registers at &amp;H00 to &amp;HFD, the loop 0 block at &amp;H400, the loop 1
''' block at &amp;H800, and the PMBus command words at block base + &amp;H200 and up. Fields come
''' from AcadiaR2RegisterDesigner first (Loop0/Loop1 rows take the L0_/L1_ prefix, command-page
''' rows the L0_CMD_/L1_CMD_ prefix); each later section names the table or list a field was taken
''' from where the AcadiaR2 table has no row for it. Address, offset and width are copied as the
''' tables give them.
''' </summary>
Module AcadiaR2RegisterList
    ''' <summary>
    ''' The one instance the whole program shares.
    ''' </summary>
    Public AcadiaR2 As New AcadiaR2RegisterClass
    ''' <summary>
    ''' Device Specific Register Implementation
    ''' </summary>
    Public Class AcadiaR2RegisterClass
        Inherits DeviceRegisterClass

        ''' <summary>
        ''' Block bounds as in EvsanorRegisterList: each Start is even and each End is odd and
        ''' inclusive. The AcadiaR2 table puts user_password at &amp;H5C, so the user range ends at
        ''' &amp;H5D; its loop user rows reach &amp;H446, and AcadiaR2RegisterMapUC writes the
        ''' loop user bytes &amp;H420 to &amp;H447.
        ''' </summary>
        Public ComCnfgStart As Integer = &H0
        ''' <summary>
        ''' IsNvmAddress counts an address below &amp;H400 as non-volatile only when it lies inside
        ''' the config, trim or user range, and it compares inclusively against these Start and End
        ''' values. The config range &amp;H0..&amp;H3 takes in both config words, so the TSEN select
        ''' fields at &amp;H0 and the two CNFG_MFR_EN bits at &amp;H2 both reach the mask.
        ''' </summary>
        Public ComCnfgEnd As Integer = &H3
        Public ComTrimStart As Integer = &H8
        Public ComTrimEnd As Integer = &H1F
        Public ComUserStart As Integer = &H20
        ''' <summary>
        ''' Moving this bound changes the mask directly. Below &amp;H5C it would drop
        ''' user_password's sixteen bits from bytes &amp;H5C and &amp;H5D. Raising it would admit
        ''' any field declared in the addresses it newly covers.
        ''' </summary>
        Public ComUserEnd As Integer = &H5D
        ''' <summary>
        ''' IsNvmAddress never reads the read-only, read-write or user read-only bounds. A field at
        ''' an address such as &amp;H6E, &amp;H80, &amp;H8C, &amp;H94 or &amp;H96 leaves its mask
        ''' bytes at "00" however these values are set.
        ''' </summary>
        Public ComROStart As Integer = &H60
        Public ComROEnd As Integer = &H7F
        Public ComRWStart As Integer = &H80
        Public ComRWEnd As Integer = &HA9
        Public ComUserROStart As Integer = &HF6
        Public ComUserROEnd As Integer = &HFD

        ''' <summary>
        ''' Offsets inside one loop block; the L0_ and L1_ bounds add &amp;H400 and &amp;H800.
        ''' </summary>
        Public LoopTrimStart As Integer = &H0
        ''' <summary>
        ''' IsNvmAddress reduces a loop address Mod &amp;H400 before comparing it with these
        ''' offsets, so one set of bounds serves both loop blocks. For example, &amp;H405 and
        ''' &amp;H805 both reduce to &amp;H5 and fall in the loop trim range.
        ''' </summary>
        Public LoopTrimEnd As Integer = &H5
        Public LoopUserStart As Integer = &H20
        ''' <summary>
        ''' IsNvmAddress is only given a field's word address, which is even, so an End bound
        ''' decides membership by that even address. &amp;H446 reduces to &amp;H46 and passes as
        ''' long as LoopUserEnd is &amp;H46 or more, and BuildMask then fills both bytes &amp;H446
        ''' and &amp;H447.
        ''' </summary>
        Public LoopUserEnd As Integer = &H47
        ''' <summary>
        ''' IsNvmAddress tests no loop read-only or read-write offset. L0_SST_CURR_STATE at
        ''' &amp;H466 (reduced to &amp;H66) and its twin at &amp;H866 therefore contribute no mask
        ''' bits.
        ''' </summary>
        Public LoopROStart As Integer = &H60
        Public LoopROEnd As Integer = &H6B
        Public LoopRWStart As Integer = &H80
        Public LoopRWEnd As Integer = &H85

        ''' <summary>
        ''' These absolute bounds equal &amp;H400 plus the Loop offsets above. IsNvmAddress reads
        ''' only the Loop offsets, so editing an L0_ value here does not move the mask. A change to
        ''' a Loop offset has to be repeated here and in the L1_ set for the three to agree.
        ''' </summary>
        Public L0_TrimStart As Integer = &H400
        Public L0_TrimEnd As Integer = &H405
        Public L0_UserStart As Integer = &H420
        Public L0_UserEnd As Integer = &H447
        Public L0_ROStart As Integer = &H460
        Public L0_ROEnd As Integer = &H46B
        Public L0_RWStart As Integer = &H480
        Public L0_RWEnd As Integer = &H485

        ''' <summary>
        ''' Each L1_ bound is its L0_ counterpart plus &amp;H400. For example, L1_UserEnd =
        ''' &amp;H447 + &amp;H400 = &amp;H847, which matches the last loop 1 user word at &amp;H846.
        ''' </summary>
        Public L1_TrimStart As Integer = &H800
        Public L1_TrimEnd As Integer = &H805
        Public L1_UserStart As Integer = &H820
        Public L1_UserEnd As Integer = &H847
        Public L1_ROStart As Integer = &H860
        Public L1_ROEnd As Integer = &H86B
        Public L1_RWStart As Integer = &H880
        Public L1_RWEnd As Integer = &H885

        ''' <summary>
        ''' Arguments are name, word address, offset and width. The program reads a field as
        ''' Substring(Offset, Length) of the word written high byte first (UsbCommandModule
        ''' GetWordRegisterValue), and Mask below follows the same reading.
        ''' Word &amp;H30 bits 8 to 15 follow AcadiaRegisterList: the code reads seven PS3/PS4 flags
        ''' there and only that list holds all of them without overlap.
        ''' </summary>

        'common registers (AcadiaR2RegisterDesigner)
        Public CNFG_TSEN_SEL_MODE_TSEN1 As New stRegisterList("cnfg_tsen_sel_mode_tsen1", &H0, 8, 2)
        ''' <summary>
        ''' TSEN1 and TSEN2 take adjacent two-bit slices of word &amp;H0. WordBits gives &amp;HC0
        ''' for offset 8 and &amp;H30 for offset 10, so BuildMask writes "F0" for byte &amp;H0,
        ''' which is the low byte, and "00" for byte &amp;H1, since no field on &amp;H0 starts below
        ''' offset 8.
        ''' </summary>
        Public CNFG_TSEN_SEL_MODE_TSEN2 As New stRegisterList("cnfg_tsen_sel_mode_tsen2", &H0, 10, 2)
        ''' <summary>
        ''' Each seven-bit address leaves the first bit of its byte unclaimed. Offset 1, width 7
        ''' gives &amp;H7F00 and offset 9, width 7 gives &amp;H007F, so bytes &amp;H20 and &amp;H21
        ''' both mask as "7F".
        ''' </summary>
        Public I2C_DEVICE_ADDR As New stRegisterList("i2c_device_addr", &H20, 1, 7)
        Public PMB_DEVICE_ADDR As New stRegisterList("pmb_device_addr", &H20, 9, 7)
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", &H22, 0, 1)
        Public VAUX_UV_EN As New stRegisterList("vaux_uv_en", &H22, 1, 1)
        Public VCC_UV_EN As New stRegisterList("vcc_uv_en", &H22, 2, 1)
        ''' <summary>
        ''' WordBits for this two-bit field is 3 shifted left by 16 - 3 - 2 = 11, or &amp;H1800. Add
        ''' the other fields on &amp;H22, including IMON_MAX_CODE and COMP_PWR_DN_DISABLE from a
        ''' later section, and all sixteen bits are claimed, so bytes &amp;H22 and &amp;H23 both
        ''' mask as "FF".
        ''' </summary>
        Public FIXED_OVP_THRESH As New stRegisterList("fixed_ovp_thresh", &H22, 3, 2)
        Public PMB_NO_CML_ON_BUS_SCAN As New stRegisterList("pmb_no_cml_on_bus_scan", &H22, 8, 1)
        Public PMB_PAGE_PLUS_LATCH_NEW_PAGE As New stRegisterList("pmb_page_plus_latch_new_page", &H22, 9, 1)
        Public GLOBAL_FAULT_EN As New stRegisterList("global_fault_en", &H22, 11, 1)
        Public POR_SLEEP_MODE_EN As New stRegisterList("por_sleep_mode_en", &H22, 12, 1)
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", &H22, 13, 3)
        Public SVID_PWR_IN_MAX As New stRegisterList("svid_pwr_in_max", &H24, 0, 8)
        Public LOOP_1_READ_IOUT_SCALE As New stRegisterList("loop_1_read_iout_scale", &H24, 8, 1)
        Public LOOP_2_PHASE_ACTIVE_PS1 As New stRegisterList("loop_2_phase_active_ps1", &H24, 9, 1)
        ''' <summary>
        ''' The two-bit width limits this loop 2 maximum to codes 0..3, while the three-bit loop 1
        ''' field below holds 0..7.
        ''' </summary>
        Public LOOP_2_PHASE_ACTIVE_MAX As New stRegisterList("loop_2_phase_active_max", &H24, 10, 2)
        Public LOOP_1_PHASE_ACTIVE_PS1 As New stRegisterList("loop_1_phase_active_ps1", &H24, 12, 1)
        Public LOOP_1_PHASE_ACTIVE_MAX As New stRegisterList("loop_1_phase_active_max", &H24, 13, 3)
        ''' <summary>
        ''' Words &amp;H26 and &amp;H28 are cut into four-bit slices, each holding 0..15. Loop 1
        ''' uses all of &amp;H26 and half of &amp;H28, and the two LOOP_2 slices take the other
        ''' half, so both words mask as "FF", "FF".
        ''' </summary>
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", &H26, 0, 4)
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", &H26, 4, 4)
        Public LOOP_1_PHASE3_DELTA As New stRegisterList("loop_1_phase3_delta", &H26, 8, 4)
        Public LOOP_1_PHASE4_DELTA As New stRegisterList("loop_1_phase4_delta", &H26, 12, 4)
        Public LOOP_1_PHASE5_DELTA As New stRegisterList("loop_1_phase5_delta", &H28, 0, 4)
        Public LOOP_1_PHASE6_DELTA As New stRegisterList("loop_1_phase6_delta", &H28, 4, 4)
        Public LOOP_2_PHASE1_THRESH As New stRegisterList("loop_2_phase1_thresh", &H28, 8, 4)
        Public LOOP_2_PHASE2_DELTA As New stRegisterList("loop_2_phase2_delta", &H28, 12, 4)
        ''' <summary>
        ''' Word &amp;H2A is only full once the later sections are counted. PS3_EXIT_LATENCY takes
        ''' offsets 0..1, and DELAY_OCP, IIN_OC_WARN_ON_VRHOT_DISABLE and VRHOT_MODE take offsets 9,
        ''' 12 and 13..15, so no bit is left unclaimed.
        ''' </summary>
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", &H2A, 2, 1)
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", &H2A, 3, 1)
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", &H2A, 4, 2)
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", &H2A, 6, 2)
        Public EN_IOUT_OC_ON_CAT_FAULT As New stRegisterList("en_iout_oc_on_cat_fault", &H2A, 8, 1)
        Public INPUT_CURRENT_SCALE As New stRegisterList("input_current_scale", &H2A, 10, 2)
        ''' <summary>
        ''' Across all sections, word &amp;H2C still has no field at offsets 8 to 10. The claimed
        ''' bits total &amp;HFF1F, so byte &amp;H2C masks as "1F" and byte &amp;H2D as "FF".
        ''' </summary>
        Public SVID_GLITCH_EATER_DEL As New stRegisterList("svid_glitch_eater_del", &H2C, 1, 2)
        Public SVID_DELAY_SKEW As New stRegisterList("svid_delay_skew", &H2C, 3, 2)
        Public SVID_FILTER_CORNER As New stRegisterList("svid_filter_corner", &H2C, 5, 2)
        Public SVID_TCO_DELAY_MODE As New stRegisterList("svid_tco_delay_mode", &H2C, 7, 1)
        ''' <summary>
        ''' Word &amp;H2E has no field at offset 11. With SVID_TIMEOUT_VALUE, SVID_AUTO_ALERT and
        ''' SVID_DISABLE_PS_IN_DVID from the last section, the bits total &amp;HFFEF, so byte
        ''' &amp;H2E masks as "EF" and &amp;H2F as "FF".
        ''' </summary>
        Public SVID_POWER_STATE_READ_MODE As New stRegisterList("svid_power_state_read_mode", &H2E, 9, 1)
        Public IMVP8_MODE As New stRegisterList("imvp8_mode", &H2E, 12, 1)
        Public VR13_MODE As New stRegisterList("vr13_mode", &H2E, 13, 1)
        Public VR125_LOOP_2_ADDR_ACTIVE As New stRegisterList("vr125_loop_2_addr_active", &H2E, 14, 1)
        Public VR125_MODE_NVM As New stRegisterList("vr125_mode_nvm", &H2E, 15, 1)
        ''' <summary>
        ''' This eight-bit field gives &amp;HFF00, and the seven PS3/PS4 flags from the last section
        ''' add offsets 9 to 15 (&amp;H007F). Offset 8 stays unclaimed, so byte &amp;H30 masks as
        ''' "7F" and &amp;H31 as "FF".
        ''' </summary>
        Public SVID_PIN_ALERT_THRESH As New stRegisterList("svid_pin_alert_thresh", &H30, 0, 8)
        ''' <summary>
        ''' PMB_TIMEOUT_DISABLE, PMB_SALERT_DISABLE and PMB_PEC_MODE from later sections cover
        ''' offsets 0 to 3. With them, word &amp;H3A is fully claimed and masks as "FF", "FF".
        ''' </summary>
        Public SVID_ALLCALL_ADDR_1 As New stRegisterList("svid_allcall_addr_1", &H3A, 4, 2)
        Public SVID_ALLCALL_ADDR_2 As New stRegisterList("svid_allcall_addr_2", &H3A, 6, 2)
        Public SVID_LOCAL_ADDR_1 As New stRegisterList("svid_local_addr_1", &H3A, 8, 4)
        Public SVID_LOCAL_ADDR_2 As New stRegisterList("svid_local_addr_2", &H3A, 12, 4)
        ''' <summary>
        ''' This is a full-width field: (1 &lt;&lt; 16) - 1 = &amp;HFFFF, shifted by 16 - 0 - 16 =
        ''' 0. Both bytes of &amp;H3C therefore mask as "FF".
        ''' </summary>
        Public GPR_CUSTOMER As New stRegisterList("gpr_customer", &H3C, 0, 16)
        ''' <summary>
        ''' Word &amp;H3E has no field at offsets 0 or 8. Adding the two PWM_EN_ATS bits from a
        ''' later section, the claimed bits total &amp;H7F7F, so both bytes mask as "7F".
        ''' </summary>
        Public FIXED_MEASURED_IIN_OFFSET As New stRegisterList("fixed_measured_iin_offset", &H3E, 1, 5)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD8 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod8", &H3E, 9, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD7 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod7", &H3E, 10, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD6 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod6", &H3E, 11, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD5 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod5", &H3E, 12, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD14 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod14", &H3E, 13, 1)
        Public D2P_PWM_TRI_STATE_1SHOT_DEL As New stRegisterList("d2p_pwm_tri_state_1shot_del", &H3E, 14, 2)
        ''' <summary>
        ''' Word &amp;H40 leaves offsets 0..3, 8 and 12 unclaimed. With D2A_SWCAP_REG_FREQ_SEL and
        ''' AUTO_LOW_POWER_EN the total is &amp;H0F77, which gives mask bytes "77" at &amp;H40 and
        ''' "0F" at &amp;H41.
        ''' </summary>
        Public DISABLE_OUTPUT As New stRegisterList("disable_output", &H40, 6, 2)
        Public EN_DELAY_MODE As New stRegisterList("EN_delay_mode", &H40, 9, 3)
        Public EN_DELAY_TIME As New stRegisterList("EN_delay_time", &H40, 13, 3)
        ''' <summary>
        ''' Offset 0 puts VAUX_UV_HTH in the high half of the word, which BuildMask stores at the
        ''' odd address &amp;H43. VAUX_UV_LTH at offset 8 lands in byte &amp;H42. Each eight-bit
        ''' threshold holds codes 0 to 255.
        ''' </summary>
        Public VAUX_UV_HTH As New stRegisterList("vaux_uv_hth", &H42, 0, 8)
        Public VAUX_UV_LTH As New stRegisterList("vaux_uv_lth", &H42, 8, 8)
        ''' <summary>
        ''' Each six-bit gain sits at offsets 2 and 10, leaving offsets 0, 1, 8 and 9 free in words
        ''' &amp;H44 to &amp;H4A. The later D2P_*_LVT_THRESH and ENABLE_POC_FLAG bits fill some of
        ''' those: &amp;H44 totals &amp;HFFFF, &amp;H46 &amp;H3FBF, &amp;H48 &amp;HBF3F and &amp;H4A
        ''' &amp;H3F3F.
        ''' </summary>
        Public ISNS_USER_GAIN_PHASE_1 As New stRegisterList("isns_user_gain_phase_1", &H44, 2, 6)
        Public ISNS_USER_GAIN_PHASE_2 As New stRegisterList("isns_user_gain_phase_2", &H44, 10, 6)
        Public ISNS_USER_GAIN_PHASE_3 As New stRegisterList("isns_user_gain_phase_3", &H46, 2, 6)
        Public ISNS_USER_GAIN_PHASE_4 As New stRegisterList("isns_user_gain_phase_4", &H46, 10, 6)
        Public ISNS_USER_GAIN_PHASE_5 As New stRegisterList("isns_user_gain_phase_5", &H48, 2, 6)
        Public ISNS_USER_GAIN_PHASE_6 As New stRegisterList("isns_user_gain_phase_6", &H48, 10, 6)
        Public ISNS_USER_GAIN_PHASE_7 As New stRegisterList("isns_user_gain_phase_7", &H4A, 2, 6)
        Public ISNS_USER_GAIN_PHASE_8 As New stRegisterList("isns_user_gain_phase_8", &H4A, 10, 6)
        ''' <summary>
        ''' These use the same six-bit layout as the gains, with no extra fields. Each of words
        ''' &amp;H4C to &amp;H52 totals &amp;H3F3F, so every byte of them masks as "3F".
        ''' </summary>
        Public PH1_CURRENT_OFFSET As New stRegisterList("ph1_current_offset", &H4C, 2, 6)
        Public PH2_CURRENT_OFFSET As New stRegisterList("ph2_current_offset", &H4C, 10, 6)
        Public PH3_CURRENT_OFFSET As New stRegisterList("ph3_current_offset", &H4E, 2, 6)
        Public PH4_CURRENT_OFFSET As New stRegisterList("ph4_current_offset", &H4E, 10, 6)
        Public PH5_CURRENT_OFFSET As New stRegisterList("ph5_current_offset", &H50, 2, 6)
        Public PH6_CURRENT_OFFSET As New stRegisterList("ph6_current_offset", &H50, 10, 6)
        Public PH7_CURRENT_OFFSET As New stRegisterList("ph7_current_offset", &H52, 2, 6)
        Public PH8_CURRENT_OFFSET As New stRegisterList("ph8_current_offset", &H52, 10, 6)
        Public FAULT_PIN_POLARITY As New stRegisterList("fault_pin_polarity", &H58, 0, 1)
        Public I2C_SCL_DEGLITCH_EN As New stRegisterList("i2c_scl_deglitch_en", &H58, 1, 1)
        Public I2C_SDA_DEGLITCH_EN As New stRegisterList("i2c_sda_deglitch_en", &H58, 2, 1)
        Public I2C_USE_ADDR_OFFSET As New stRegisterList("i2c_use_addr_offset", &H58, 3, 1)
        Public I2C_ADD_DOUT_HOLD As New stRegisterList("i2c_add_dout_hold", &H58, 4, 1)
        Public I2C_ADD_DIN_HOLD As New stRegisterList("i2c_add_din_hold", &H58, 5, 1)
        ''' <summary>
        ''' The ten-bit PACKAGE_CONFIG spans the byte boundary: (1 &lt;&lt; 10) - 1 = &amp;H3FF at
        ''' shift 0 covers offsets 6 to 15. The six one-bit fields before it give &amp;HFC00, so
        ''' word &amp;H58 is fully claimed.
        ''' </summary>
        Public PACKAGE_CONFIG As New stRegisterList("package_config", &H58, 6, 10)
        ''' <summary>
        ''' Word &amp;H5A has no field at offsets 0 and 1. With BCC_TIME from a later section taking
        ''' offsets 12 to 15, the bits total &amp;H3FFF, so byte &amp;H5A masks as "FF" and &amp;H5B
        ''' as "3F".
        ''' </summary>
        Public PI_CAL_CORRECT_EN As New stRegisterList("pi_cal_correct_en", &H5A, 2, 1)
        Public IIN_GAIN_ADJ As New stRegisterList("iin_gain_adj", &H5A, 3, 5)
        Public PI_IIN_OUTPUT_AMP_GAIN As New stRegisterList("pi_iin_output_amp_gain", &H5A, 8, 1)
        Public IIN_CONFIG_SELECT As New stRegisterList("iin_config_select", &H5A, 9, 3)
        Public USER_PASSWORD As New stRegisterList("user_password", &H5C, 0, 16)
        ''' <summary>
        ''' Words &amp;H80, &amp;H82 and &amp;H94 lie in the read-write range, so these fields add
        ''' no mask bits. None of them is listed in ConversionRegisterList.
        ''' </summary>
        Public VIN_UVP_EN As New stRegisterList("vin_uvp_en", &H80, 4, 1)
        Public PHASE_GATE As New stRegisterList("phase_gate", &H82, 7, 1)
        ''' <summary>
        ''' Here the L0_/L1_ prefix does not mean a loop block. Both fields sit in common word
        ''' &amp;H94, at offsets 3..5 and 6..7, beside I2C_PMB_ADDR_LOCK and the later
        ''' IR_DEBUG_LOCK.
        ''' </summary>
        Public L0_SELECT_PHASE As New stRegisterList("L0_select_phase", &H94, 3, 3)
        Public L1_SELECT_PHASE As New stRegisterList("L1_select_phase", &H94, 6, 2)
        Public I2C_PMB_ADDR_LOCK As New stRegisterList("i2c_pmb_addr_lock", &H94, 13, 1)

        'loop 0 registers (AcadiaR2RegisterDesigner)
        Public L0_RELATIVE_OVP_THRESH_EN As New stRegisterList("L0_relative_ovp_thresh_en", &H420, 0, 1)
        ''' <summary>
        ''' Word &amp;H420 pairs a one-bit enable with a three-bit threshold for OVP and for UVP,
        ''' and each three-bit field holds codes 0 to 7. Offsets 0 to 7 form the high byte, which
        ''' the mask stores at &amp;H421.
        ''' </summary>
        Public L0_RELATIVE_OVP_THRESH As New stRegisterList("L0_relative_ovp_thresh", &H420, 1, 3)
        Public L0_RELATIVE_UVP_THRESH_EN As New stRegisterList("L0_relative_uvp_thresh_en", &H420, 4, 1)
        Public L0_RELATIVE_UVP_THRESH As New stRegisterList("L0_relative_uvp_thresh", &H420, 5, 3)
        Public L0_SVID_SLEW_RATE_SLOW_DFLT As New stRegisterList("L0_svid_slew_rate_slow_dflt", &H420, 8, 2)
        ''' <summary>
        ''' TSEN_FAULT_EN at offset 10 and the five-bit DUTYC_ADJ at offsets 11..15 complete the low
        ''' byte. With the slow-slew default at offsets 8..9, word &amp;H420 is fully claimed.
        ''' </summary>
        Public L0_TSEN_FAULT_EN As New stRegisterList("L0_tsen_fault_en", &H420, 10, 1)
        Public L0_DUTYC_ADJ As New stRegisterList("L0_dutyc_adj", &H420, 11, 5)
        Public L0_TSEN_FAULT_SHUTDOWN As New stRegisterList("L0_tsen_fault_shutdown", &H422, 1, 1)
        ''' <summary>
        ''' Word &amp;H422 has no field at offsets 0, 8 or 9. TSEN_FAULT_SHUTDOWN at offset 1 gives
        ''' &amp;H4000, KP &amp;H3F00 and KI &amp;H003F, so the total &amp;H7F3F masks as "3F" at
        ''' &amp;H422 and "7F" at &amp;H423.
        ''' </summary>
        Public L0_KP As New stRegisterList("L0_kp", &H422, 2, 6)
        Public L0_KI As New stRegisterList("L0_ki", &H422, 10, 6)
        Public L0_KD As New stRegisterList("L0_kd", &H424, 2, 6)
        Public L0_KPOLE1 As New stRegisterList("L0_kpole1", &H424, 8, 4)
        Public L0_KPOLE2 As New stRegisterList("L0_kpole2", &H424, 12, 4)
        ''' <summary>
        ''' Each eight-bit DVID cap holds codes 0 to 255, and together they fill word &amp;H426.
        ''' </summary>
        Public L0_DVID_CAP_UP As New stRegisterList("L0_dvid_cap_up", &H426, 0, 8)
        Public L0_DVID_CAP_DOWN As New stRegisterList("L0_dvid_cap_down", &H426, 8, 8)
        Public L0_TC_OFFSET As New stRegisterList("L0_tc_offset", &H428, 0, 4)
        Public L0_DIODE_EMU_X2 As New stRegisterList("L0_diode_emu_x2", &H428, 4, 1)
        Public L0_DIODE_EMU_PW As New stRegisterList("L0_diode_emu_pw", &H428, 5, 3)
        Public L0_DIODE_EMU_THRESH As New stRegisterList("L0_diode_emu_thresh", &H428, 9, 3)
        Public L0_DE_OFF_TIME_ADJ As New stRegisterList("L0_de_off_time_adj", &H428, 12, 4)
        ''' <summary>
        ''' ICC_MAX at offset 0, width 8 gives &amp;HFF00. With DCR_SENSE (&amp;H80),
        ''' SEL_SVID_OR_PMBUS (&amp;H40) and LE_TH (&amp;H0F), word &amp;H42A totals &amp;HFFCF. It
        ''' masks as "CF" at &amp;H42A and "FF" at &amp;H42B, and offsets 10 and 11 are unclaimed.
        ''' </summary>
        Public L0_ICC_MAX As New stRegisterList("L0_icc_max", &H42A, 0, 8)
        Public L0_DCR_SENSE As New stRegisterList("L0_dcr_sense", &H42A, 8, 1)
        Public L0_SEL_SVID_OR_PMBUS As New stRegisterList("L0_sel_svid_or_pmbus", &H42A, 9, 1)
        Public L0_LE_TH As New stRegisterList("L0_le_th", &H42A, 12, 4)
        ''' <summary>
        ''' Word &amp;H42C is fully claimed: the eight-bit VBOOT code fills offsets 0 to 7 and eight
        ''' one-bit flags fill offsets 8 through 15.
        ''' </summary>
        Public L0_SVID_VBOOT As New stRegisterList("L0_svid_vboot", &H42C, 0, 8)
        Public L0_DVID_ALERT_MODE As New stRegisterList("L0_dvid_alert_mode", &H42C, 8, 1)
        Public L0_SVID_ALERT_IN_DECAY As New stRegisterList("L0_svid_alert_in_decay", &H42C, 9, 1)
        Public L0_SVID_ALERT_ON_0V As New stRegisterList("L0_svid_alert_on_0v", &H42C, 10, 1)
        Public L0_SVID_ALERT_ON_SLEW_RATE As New stRegisterList("L0_svid_alert_on_slew_rate", &H42C, 11, 1)
        Public L0_SVID_ALERT_ON_STARTUP As New stRegisterList("L0_svid_alert_on_startup", &H42C, 12, 1)
        Public L0_SVID_VID_STEP_SEL As New stRegisterList("L0_svid_vid_step_sel", &H42C, 13, 1)
        Public L0_SVID_LOCK_VID As New stRegisterList("L0_svid_lock_vid", &H42C, 14, 1)
        Public L0_SVID_VR_READY_0V As New stRegisterList("L0_svid_vr_ready_0v", &H42C, 15, 1)
        ''' <summary>
        ''' In this section only offset 0 and VOUT_MAX claim word &amp;H42E. The DVID slow-ramp,
        ''' body-brake-delay and delay fields from the EvsanorRegisterList section fill offsets 1 to
        ''' 7, making &amp;HFFFF.
        ''' </summary>
        Public L0_VR_SETTLED_AT_0 As New stRegisterList("L0_vr_settled_at_0", &H42E, 0, 1)
        Public L0_SVID_VOUT_MAX As New stRegisterList("L0_svid_vout_max", &H42E, 8, 8)
        Public L0_SVID_SLEW_RATE_FAST As New stRegisterList("L0_svid_slew_rate_fast", &H430, 0, 4)
        Public L0_SVID_FINE_OFFSET As New stRegisterList("L0_svid_fine_offset", &H430, 4, 4)
        Public L0_SVID_VOUT_OFFSET As New stRegisterList("L0_svid_vout_offset", &H430, 8, 8)
        ''' <summary>
        ''' Word &amp;H432 is fully claimed. The three-bit PS_OVERRIDE_VAL at offsets 13..15 holds
        ''' codes 0 to 7.
        ''' </summary>
        Public L0_HSPB_EXIT_LATENCY As New stRegisterList("L0_hspb_exit_latency", &H432, 0, 4)
        Public L0_REDUCE_DVID_SPEED As New stRegisterList("L0_reduce_dvid_speed", &H432, 4, 2)
        Public L0_SVID_SLEW_RATE_SLOW As New stRegisterList("L0_svid_slew_rate_slow", &H432, 6, 2)
        Public L0_HSPB_ENTER_LATENCY As New stRegisterList("L0_hspb_enter_latency", &H432, 8, 3)
        Public L0_AUTO_PS_MODE As New stRegisterList("L0_auto_ps_mode", &H432, 11, 1)
        Public L0_PS_OVERRIDE As New stRegisterList("L0_ps_override", &H432, 12, 1)
        Public L0_PS_OVERRIDE_VAL As New stRegisterList("L0_ps_override_val", &H432, 13, 3)
        ''' <summary>
        ''' Word &amp;H434 is fully claimed. FC_D and FC_HTH take the high byte, FC_SHAPE takes
        ''' offsets 8..10 and FC_P takes offsets 11..15.
        ''' </summary>
        Public L0_FC_D As New stRegisterList("L0_fc_d", &H434, 0, 4)
        Public L0_FC_HTH As New stRegisterList("L0_fc_hth", &H434, 4, 4)
        Public L0_FC_SHAPE As New stRegisterList("L0_fc_shape", &H434, 8, 3)
        Public L0_FC_P As New stRegisterList("L0_fc_p", &H434, 11, 5)
        ''' <summary>
        ''' HSPB_THRESH starts at offset 3, so offsets 0 to 2 of &amp;H436 are unclaimed. The word
        ''' totals &amp;H1FFF and masks as "FF" at &amp;H436 and "1F" at &amp;H437.
        ''' </summary>
        Public L0_HSPB_THRESH As New stRegisterList("L0_hspb_thresh", &H436, 3, 5)
        Public L0_HSPB_ERR_TH As New stRegisterList("L0_hspb_err_th", &H436, 8, 4)
        Public L0_HSPB_FREQ_TH As New stRegisterList("L0_hspb_freq_th", &H436, 12, 4)
        ''' <summary>
        ''' Word &amp;H438 has no field at offsets 0 to 3. The total &amp;H0FFF masks as "FF" at
        ''' &amp;H438 and "0F" at &amp;H439.
        ''' </summary>
        Public L0_C_COMP_OVP_EN As New stRegisterList("L0_c_comp_ovp_en", &H438, 4, 1)
        Public L0_C_COMP_UVP_EN As New stRegisterList("L0_c_comp_uvp_en", &H438, 5, 1)
        Public L0_EN_OVP_ON_DISABLE As New stRegisterList("L0_en_ovp_on_disable", &H438, 6, 1)
        Public L0_LSPB_EN As New stRegisterList("L0_lspb_en", &H438, 7, 1)
        Public L0_MIN_PULSE_WIDTH As New stRegisterList("L0_min_pulse_width", &H438, 8, 4)
        Public L0_V_LIFT As New stRegisterList("L0_v_lift", &H438, 12, 4)
        ''' <summary>
        ''' Offset 12 of &amp;H43A is unclaimed, between ERR_LTH (offsets 8..11) and FC_SLOPE_TH
        ''' (offsets 13..15). The word therefore totals &amp;HFFF7, and byte &amp;H43A masks as
        ''' "F7".
        ''' </summary>
        Public L0_DB_DURATION As New stRegisterList("L0_db_duration", &H43A, 0, 3)
        Public L0_LOADLINE_BW As New stRegisterList("L0_loadline_bw", &H43A, 3, 5)
        Public L0_ERR_LTH As New stRegisterList("L0_err_lth", &H43A, 8, 4)
        Public L0_FC_SLOPE_TH As New stRegisterList("L0_fc_slope_th", &H43A, 13, 3)
        ''' <summary>
        ''' Both eight-bit fields on &amp;H43C hold codes 0 to 255. PHASE_CURRENT_LIMIT at offset 8
        ''' is the low byte, stored at the even address &amp;H43C.
        ''' </summary>
        Public L0_INDUCTANCE_RECIPROCAL As New stRegisterList("L0_inductance_reciprocal", &H43C, 0, 8)
        Public L0_PHASE_CURRENT_LIMIT As New stRegisterList("L0_phase_current_limit", &H43C, 8, 8)
        ''' <summary>
        ''' TEMPERATURE_OFFSET spans the byte boundary: offsets 7 to 11 give &amp;H1F shifted by 4,
        ''' or &amp;H01F0, which is one bit in the high byte and four in the low. With PSI_OC_EN
        ''' (&amp;H8000), PSI_OC_LIMIT (&amp;H7E00) and VMAX_VALUE (&amp;H000F), word &amp;H43E is
        ''' fully claimed.
        ''' </summary>
        Public L0_PSI_OC_EN As New stRegisterList("L0_psi_oc_en", &H43E, 0, 1)
        Public L0_PSI_OC_LIMIT As New stRegisterList("L0_psi_oc_limit", &H43E, 1, 6)
        Public L0_TEMPERATURE_OFFSET As New stRegisterList("L0_temperature_offset", &H43E, 7, 5)
        Public L0_VMAX_VALUE As New stRegisterList("L0_vmax_value", &H43E, 12, 4)
        ''' <summary>
        ''' DUTYC_NOM and ISNS_D_GAIN in the EvsanorRegisterList section supply offsets 0 to 7 of
        ''' &amp;H440. With these three fields the word is fully claimed.
        ''' </summary>
        Public L0_DIODE_BRAKE As New stRegisterList("L0_diode_brake", &H440, 8, 1)
        Public L0_PI_FAULT_EN As New stRegisterList("L0_pi_fault_en", &H440, 9, 1)
        Public L0_INDUCTOR_NI_THRESH As New stRegisterList("L0_inductor_ni_thresh", &H440, 10, 6)
        ''' <summary>
        ''' Offsets 0 to 2 of &amp;H444 have no field, so the word totals &amp;H1FFF. Word
        ''' &amp;H442, which lies between &amp;H440 and this one, has rows only in the
        ''' EvsanorRegisterList section, where four VAUX fields fill it.
        ''' </summary>
        Public L0_IIN_PER_PHASE_OFFSET As New stRegisterList("L0_iin_per_phase_offset", &H444, 3, 5)
        Public L0_ALWAYS_ALLOW_BBRK As New stRegisterList("L0_always_allow_bbrk", &H444, 8, 1)
        Public L0_BBRK_FREQ_TH As New stRegisterList("L0_bbrk_freq_th", &H444, 9, 2)
        Public L0_IIN_FIXED_OFFSET As New stRegisterList("L0_iin_fixed_offset", &H444, 11, 5)
        ''' <summary>
        ''' This is the last loop user word. Once IOUT_CALC_METHOD from a later section takes
        ''' offsets 8..9, only offset 0 is unclaimed, so &amp;H446 totals &amp;H7FFF and masks as
        ''' "FF" at &amp;H446 and "7F" at &amp;H447.
        ''' </summary>
        Public L0_ISYN_P As New stRegisterList("L0_isyn_p", &H446, 1, 3)
        Public L0_ISYN_IG_WINDOW As New stRegisterList("L0_isyn_ig_window", &H446, 4, 2)
        Public L0_ISYN_I As New stRegisterList("L0_isyn_i", &H446, 6, 2)
        Public L0_PWM_NEG_DLY As New stRegisterList("L0_pwm_neg_dly", &H446, 10, 2)
        Public L0_DR_BLADE_MODE As New stRegisterList("L0_dr_blade_mode", &H446, 12, 1)
        Public L0_PWM_POS_DLY As New stRegisterList("L0_pwm_pos_dly", &H446, 13, 3)

        'loop 1 registers (AcadiaR2RegisterDesigner)
        Public L1_RELATIVE_OVP_THRESH_EN As New stRegisterList("L1_relative_ovp_thresh_en", &H820, 0, 1)
        ''' <summary>
        ''' Each loop 1 field repeats its loop 0 counterpart at address + &amp;H400, with the same
        ''' offset and width. Because IsNvmAddress reduces Mod &amp;H400, every loop 1 word masks
        ''' exactly as its loop 0 twin; &amp;H822, for example, gives "3F" and "7F" like &amp;H422.
        ''' </summary>
        Public L1_RELATIVE_OVP_THRESH As New stRegisterList("L1_relative_ovp_thresh", &H820, 1, 3)
        Public L1_RELATIVE_UVP_THRESH_EN As New stRegisterList("L1_relative_uvp_thresh_en", &H820, 4, 1)
        Public L1_RELATIVE_UVP_THRESH As New stRegisterList("L1_relative_uvp_thresh", &H820, 5, 3)
        Public L1_SVID_SLEW_RATE_SLOW_DFLT As New stRegisterList("L1_svid_slew_rate_slow_dflt", &H820, 8, 2)
        Public L1_TSEN_FAULT_EN As New stRegisterList("L1_tsen_fault_en", &H820, 10, 1)
        Public L1_DUTYC_ADJ As New stRegisterList("L1_dutyc_adj", &H820, 11, 5)
        Public L1_TSEN_FAULT_SHUTDOWN As New stRegisterList("L1_tsen_fault_shutdown", &H822, 1, 1)
        Public L1_KP As New stRegisterList("L1_kp", &H822, 2, 6)
        Public L1_KI As New stRegisterList("L1_ki", &H822, 10, 6)
        Public L1_KD As New stRegisterList("L1_kd", &H824, 2, 6)
        Public L1_KPOLE1 As New stRegisterList("L1_kpole1", &H824, 8, 4)
        Public L1_KPOLE2 As New stRegisterList("L1_kpole2", &H824, 12, 4)
        Public L1_DVID_CAP_UP As New stRegisterList("L1_dvid_cap_up", &H826, 0, 8)
        Public L1_DVID_CAP_DOWN As New stRegisterList("L1_dvid_cap_down", &H826, 8, 8)
        Public L1_TC_OFFSET As New stRegisterList("L1_tc_offset", &H828, 0, 4)
        Public L1_DIODE_EMU_X2 As New stRegisterList("L1_diode_emu_x2", &H828, 4, 1)
        Public L1_DIODE_EMU_PW As New stRegisterList("L1_diode_emu_pw", &H828, 5, 3)
        Public L1_DIODE_EMU_THRESH As New stRegisterList("L1_diode_emu_thresh", &H828, 9, 3)
        Public L1_DE_OFF_TIME_ADJ As New stRegisterList("L1_de_off_time_adj", &H828, 12, 4)
        ''' <summary>
        ''' Loop 1 ICC_MAX follows the loop 0 layout, so &amp;H82A masks as "CF" at &amp;H82A and
        ''' "FF" at &amp;H82B.
        ''' </summary>
        Public L1_ICC_MAX As New stRegisterList("L1_icc_max", &H82A, 0, 8)
        Public L1_DCR_SENSE As New stRegisterList("L1_dcr_sense", &H82A, 8, 1)
        Public L1_SEL_SVID_OR_PMBUS As New stRegisterList("L1_sel_svid_or_pmbus", &H82A, 9, 1)
        Public L1_LE_TH As New stRegisterList("L1_le_th", &H82A, 12, 4)
        Public L1_SVID_VBOOT As New stRegisterList("L1_svid_vboot", &H82C, 0, 8)
        Public L1_DVID_ALERT_MODE As New stRegisterList("L1_dvid_alert_mode", &H82C, 8, 1)
        Public L1_SVID_ALERT_IN_DECAY As New stRegisterList("L1_svid_alert_in_decay", &H82C, 9, 1)
        Public L1_SVID_ALERT_ON_0V As New stRegisterList("L1_svid_alert_on_0v", &H82C, 10, 1)
        Public L1_SVID_ALERT_ON_SLEW_RATE As New stRegisterList("L1_svid_alert_on_slew_rate", &H82C, 11, 1)
        Public L1_SVID_ALERT_ON_STARTUP As New stRegisterList("L1_svid_alert_on_startup", &H82C, 12, 1)
        Public L1_SVID_VID_STEP_SEL As New stRegisterList("L1_svid_vid_step_sel", &H82C, 13, 1)
        Public L1_SVID_LOCK_VID As New stRegisterList("L1_svid_lock_vid", &H82C, 14, 1)
        Public L1_SVID_VR_READY_0V As New stRegisterList("L1_svid_vr_ready_0v", &H82C, 15, 1)
        Public L1_VR_SETTLED_AT_0 As New stRegisterList("L1_vr_settled_at_0", &H82E, 0, 1)
        Public L1_SVID_VOUT_MAX As New stRegisterList("L1_svid_vout_max", &H82E, 8, 8)
        Public L1_SVID_SLEW_RATE_FAST As New stRegisterList("L1_svid_slew_rate_fast", &H830, 0, 4)
        Public L1_SVID_FINE_OFFSET As New stRegisterList("L1_svid_fine_offset", &H830, 4, 4)
        Public L1_SVID_VOUT_OFFSET As New stRegisterList("L1_svid_vout_offset", &H830, 8, 8)
        Public L1_HSPB_EXIT_LATENCY As New stRegisterList("L1_hspb_exit_latency", &H832, 0, 4)
        Public L1_REDUCE_DVID_SPEED As New stRegisterList("L1_reduce_dvid_speed", &H832, 4, 2)
        Public L1_SVID_SLEW_RATE_SLOW As New stRegisterList("L1_svid_slew_rate_slow", &H832, 6, 2)
        Public L1_HSPB_ENTER_LATENCY As New stRegisterList("L1_hspb_enter_latency", &H832, 8, 3)
        Public L1_AUTO_PS_MODE As New stRegisterList("L1_auto_ps_mode", &H832, 11, 1)
        Public L1_PS_OVERRIDE As New stRegisterList("L1_ps_override", &H832, 12, 1)
        Public L1_PS_OVERRIDE_VAL As New stRegisterList("L1_ps_override_val", &H832, 13, 3)
        Public L1_FC_D As New stRegisterList("L1_fc_d", &H834, 0, 4)
        Public L1_FC_HTH As New stRegisterList("L1_fc_hth", &H834, 4, 4)
        Public L1_FC_SHAPE As New stRegisterList("L1_fc_shape", &H834, 8, 3)
        Public L1_FC_P As New stRegisterList("L1_fc_p", &H834, 11, 5)
        Public L1_HSPB_THRESH As New stRegisterList("L1_hspb_thresh", &H836, 3, 5)
        Public L1_HSPB_ERR_TH As New stRegisterList("L1_hspb_err_th", &H836, 8, 4)
        Public L1_HSPB_FREQ_TH As New stRegisterList("L1_hspb_freq_th", &H836, 12, 4)
        Public L1_C_COMP_OVP_EN As New stRegisterList("L1_c_comp_ovp_en", &H838, 4, 1)
        Public L1_C_COMP_UVP_EN As New stRegisterList("L1_c_comp_uvp_en", &H838, 5, 1)
        Public L1_EN_OVP_ON_DISABLE As New stRegisterList("L1_en_ovp_on_disable", &H838, 6, 1)
        Public L1_LSPB_EN As New stRegisterList("L1_lspb_en", &H838, 7, 1)
        Public L1_MIN_PULSE_WIDTH As New stRegisterList("L1_min_pulse_width", &H838, 8, 4)
        Public L1_V_LIFT As New stRegisterList("L1_v_lift", &H838, 12, 4)
        Public L1_DB_DURATION As New stRegisterList("L1_db_duration", &H83A, 0, 3)
        Public L1_LOADLINE_BW As New stRegisterList("L1_loadline_bw", &H83A, 3, 5)
        Public L1_ERR_LTH As New stRegisterList("L1_err_lth", &H83A, 8, 4)
        Public L1_FC_SLOPE_TH As New stRegisterList("L1_fc_slope_th", &H83A, 13, 3)
        Public L1_INDUCTANCE_RECIPROCAL As New stRegisterList("L1_inductance_reciprocal", &H83C, 0, 8)
        Public L1_PHASE_CURRENT_LIMIT As New stRegisterList("L1_phase_current_limit", &H83C, 8, 8)
        Public L1_PSI_OC_EN As New stRegisterList("L1_psi_oc_en", &H83E, 0, 1)
        Public L1_PSI_OC_LIMIT As New stRegisterList("L1_psi_oc_limit", &H83E, 1, 6)
        Public L1_TEMPERATURE_OFFSET As New stRegisterList("L1_temperature_offset", &H83E, 7, 5)
        Public L1_VMAX_VALUE As New stRegisterList("L1_vmax_value", &H83E, 12, 4)
        Public L1_DIODE_BRAKE As New stRegisterList("L1_diode_brake", &H840, 8, 1)
        Public L1_PI_FAULT_EN As New stRegisterList("L1_pi_fault_en", &H840, 9, 1)
        Public L1_INDUCTOR_NI_THRESH As New stRegisterList("L1_inductor_ni_thresh", &H840, 10, 6)
        Public L1_IIN_PER_PHASE_OFFSET As New stRegisterList("L1_iin_per_phase_offset", &H844, 3, 5)
        Public L1_ALWAYS_ALLOW_BBRK As New stRegisterList("L1_always_allow_bbrk", &H844, 8, 1)
        Public L1_BBRK_FREQ_TH As New stRegisterList("L1_bbrk_freq_th", &H844, 9, 2)
        Public L1_IIN_FIXED_OFFSET As New stRegisterList("L1_iin_fixed_offset", &H844, 11, 5)
        Public L1_ISYN_P As New stRegisterList("L1_isyn_p", &H846, 1, 3)
        Public L1_ISYN_IG_WINDOW As New stRegisterList("L1_isyn_ig_window", &H846, 4, 2)
        Public L1_ISYN_I As New stRegisterList("L1_isyn_i", &H846, 6, 2)
        Public L1_PWM_NEG_DLY As New stRegisterList("L1_pwm_neg_dly", &H846, 10, 2)
        Public L1_DR_BLADE_MODE As New stRegisterList("L1_dr_blade_mode", &H846, 12, 1)
        Public L1_PWM_POS_DLY As New stRegisterList("L1_pwm_pos_dly", &H846, 13, 3)

        'PMBus command pages (AcadiaR2RegisterDesigner)
        Public L0_CMD_OPERATION As New stRegisterList("L0_CMD_OPERATION", &H602, 8, 8)
        ''' <summary>
        ''' Command words sit at block base + &amp;H200 and up. &amp;H602 Mod &amp;H400 = &amp;H202,
        ''' so both BuildMask and BuildPMBusOTPRegisters accept it. OPERATION at offset 8, width 8
        ''' gives &amp;H00FF, so its dictionary string is "0000000011111111" and its mask bytes are
        ''' "FF" at &amp;H602 and "00" at &amp;H603.
        ''' </summary>
        Public L0_CMD_ON_OFF_CONFIG As New stRegisterList("L0_CMD_ON_OFF_CONFIG", &H604, 8, 8)
        ''' <summary>
        ''' A 16-bit command field gives &amp;HFFFF, the string "1111111111111111" and "FF" in both
        ''' mask bytes.
        ''' </summary>
        Public L0_CMD_VOUT_DROOP As New stRegisterList("L0_CMD_VOUT_DROOP", &H650, 0, 16)
        Public L0_CMD_FREQUENCY_SWITCH As New stRegisterList("L0_CMD_FREQUENCY_SWITCH", &H666, 0, 16)
        Public L0_CMD_VIN_ON As New stRegisterList("L0_CMD_VIN_ON", &H66A, 0, 16)
        Public L0_CMD_VIN_OFF As New stRegisterList("L0_CMD_VIN_OFF", &H66C, 0, 16)
        Public L0_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("L0_CMD_VOUT_OV_FAULT_LIMIT", &H680, 0, 16)
        Public L0_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("L0_CMD_VOUT_UV_FAULT_LIMIT", &H688, 0, 16)
        Public L0_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L0_CMD_IOUT_OC_FAULT_LIMIT", &H68C, 0, 16)
        ''' <summary>
        ''' Fault-response words use the same low-byte layout as OPERATION, offset 8 and width 8.
        ''' </summary>
        Public L0_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L0_CMD_IOUT_OC_FAULT_RESPONSE", &H68E, 8, 8)
        Public L0_CMD_OT_FAULT_LIMIT As New stRegisterList("L0_CMD_OT_FAULT_LIMIT", &H69E, 0, 16)
        Public L0_CMD_OT_WARN_LIMIT As New stRegisterList("L0_CMD_OT_WARN_LIMIT", &H6A2, 0, 16)
        Public L0_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L0_CMD_VIN_OV_FAULT_LIMIT", &H6AA, 0, 16)
        ''' <summary>
        ''' Loop 1 command words are the loop 0 ones plus &amp;H400. &amp;HA02 Mod &amp;H400 =
        ''' &amp;H202, the same reduced address as &amp;H602.
        ''' </summary>
        Public L1_CMD_OPERATION As New stRegisterList("L1_CMD_OPERATION", &HA02, 8, 8)
        Public L1_CMD_ON_OFF_CONFIG As New stRegisterList("L1_CMD_ON_OFF_CONFIG", &HA04, 8, 8)
        Public L1_CMD_VOUT_DROOP As New stRegisterList("L1_CMD_VOUT_DROOP", &HA50, 0, 16)
        Public L1_CMD_FREQUENCY_SWITCH As New stRegisterList("L1_CMD_FREQUENCY_SWITCH", &HA66, 0, 16)
        Public L1_CMD_VIN_ON As New stRegisterList("L1_CMD_VIN_ON", &HA6A, 0, 16)
        Public L1_CMD_VIN_OFF As New stRegisterList("L1_CMD_VIN_OFF", &HA6C, 0, 16)
        Public L1_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("L1_CMD_VOUT_OV_FAULT_LIMIT", &HA80, 0, 16)
        Public L1_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("L1_CMD_VOUT_UV_FAULT_LIMIT", &HA88, 0, 16)
        Public L1_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L1_CMD_IOUT_OC_FAULT_LIMIT", &HA8C, 0, 16)
        Public L1_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L1_CMD_IOUT_OC_FAULT_RESPONSE", &HA8E, 8, 8)
        Public L1_CMD_OT_FAULT_LIMIT As New stRegisterList("L1_CMD_OT_FAULT_LIMIT", &HA9E, 0, 16)
        Public L1_CMD_OT_WARN_LIMIT As New stRegisterList("L1_CMD_OT_WARN_LIMIT", &HAA2, 0, 16)
        Public L1_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L1_CMD_VIN_OV_FAULT_LIMIT", &HAAA, 0, 16)

        'not in the AcadiaR2 table: AcadiaR1RegisterDesigner, which matches the AcadiaR2 table on 271 of its 277 common rows
        Public PMB_SALERT_DISABLE As New stRegisterList("pmb_salert_disable", &H3A, 1, 1)
        ''' <summary>
        ''' These fill offsets 1 to 3 of &amp;H3A, between PMB_TIMEOUT_DISABLE at offset 0 and
        ''' SVID_ALLCALL_ADDR_1 at offset 4. BCC_TIME fills offsets 12 to 15 of &amp;H5A.
        ''' </summary>
        Public PMB_PEC_MODE As New stRegisterList("pmb_pec_mode", &H3A, 2, 2)
        Public BCC_TIME As New stRegisterList("bcc_time", &H5A, 12, 4)

        'not in the AcadiaR1/AcadiaR2 tables: EvsanorRegisterList, which has the same block layout
        Public CNFG_MFR_EN_HP As New stRegisterList("cnfg_mfr_en_hp", &H2, 14, 1)
        Public CNFG_MFR_EN_TORRITIX As New stRegisterList("cnfg_mfr_en_torritix", &H2, 15, 1)
        ''' <summary>
        ''' These two trim fields, and the read-only and read-write fields further down, are not
        ''' listed in ConversionRegisterList. The trim fields still get mask bits because &amp;H18
        ''' lies in the trim range: &amp;H3000 plus &amp;H0700 masks as "00" at &amp;H18 and "37" at
        ''' &amp;H19.
        ''' </summary>
        Public LOOP_2_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_2_phase_active_max_trim", &H18, 2, 2)
        Public LOOP_1_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_1_phase_active_max_trim", &H18, 5, 3)
        Public IMON_MAX_CODE As New stRegisterList("imon_max_code", &H22, 5, 3)
        Public COMP_PWR_DN_DISABLE As New stRegisterList("comp_pwr_dn_disable", &H22, 10, 1)
        Public DELAY_OCP As New stRegisterList("delay_ocp", &H2A, 9, 1)
        Public IIN_OC_WARN_ON_VRHOT_DISABLE As New stRegisterList("iin_oc_warn_on_vrhot_disable", &H2A, 12, 1)
        Public VRHOT_MODE As New stRegisterList("vrhot_mode", &H2A, 13, 3)
        Public SVID_HYSTERESIS_EN As New stRegisterList("svid_hysteresis_en", &H2C, 0, 1)
        ''' <summary>
        ''' PMB_MFR_ID, PMB_MFR_DATE and, further down, PMB_USER_DATA_00 are full-width words inside
        ''' the common user range. Each adds "FF" to both of its mask bytes.
        ''' </summary>
        Public PMB_MFR_ID As New stRegisterList("pmb_mfr_id", &H32, 0, 16)
        Public PMB_MFR_DATE As New stRegisterList("pmb_mfr_date", &H34, 0, 16)
        Public PMB_TIMEOUT_DISABLE As New stRegisterList("pmb_timeout_disable", &H3A, 0, 1)
        Public PWM_EN_ATS_LOOP_1 As New stRegisterList("pwm_en_ats_loop_1", &H3E, 6, 1)
        Public PWM_EN_ATS_LOOP_2 As New stRegisterList("pwm_en_ats_loop_2", &H3E, 7, 1)
        Public D2A_SWCAP_REG_FREQ_SEL As New stRegisterList("d2a_swcap_reg_freq_sel", &H40, 4, 1)
        Public AUTO_LOW_POWER_EN As New stRegisterList("auto_low_power_en", &H40, 5, 1)
        Public D2P_SVID_ALL_LVT_THRESH As New stRegisterList("d2p_svid_all_lvt_thresh", &H44, 0, 1)
        Public ENABLE_POC_FLAG As New stRegisterList("enable_poc_flag", &H44, 1, 1)
        Public D2P_VRHOT_LVT_THRESH As New stRegisterList("d2p_vrhot_lvt_thresh", &H44, 8, 1)
        Public D2P_VRRDY_LVT_THRESH As New stRegisterList("d2p_vrrdy_lvt_thresh", &H44, 9, 1)
        Public D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH As New stRegisterList("d2p_imon_smb_alert_catflt_lvt_thresh", &H46, 8, 1)
        Public D2P_ENABLE_LVT_THRESH As New stRegisterList("d2p_enable_lvt_thresh", &H48, 0, 1)
        Public PMB_USER_DATA_00 As New stRegisterList("pmb_user_data_00", &H54, 0, 16)
        ''' <summary>
        ''' &amp;H6E, &amp;H70 and &amp;H74 lie in the common read-only range, and &amp;H8C to
        ''' &amp;H9A lie in the read-write range. None of the fields from here through
        ''' TRIM_TRY_PASSWORD sets a mask bit.
        ''' </summary>
        Public CHIP_ENABLES_EFF As New stRegisterList("chip_enables_eff", &H6E, 2, 2)
        Public DTB_DATA_OUT As New stRegisterList("dtb_data_out", &H70, 0, 8)
        Public LATCHED_PROG As New stRegisterList("latched_prog", &H74, 0, 4)
        Public DTB_ENABLE As New stRegisterList("dtb_enable", &H8C, 8, 1)
        Public DTB_DATA_SEL As New stRegisterList("dtb_data_sel", &H8C, 9, 7)
        Public IR_DEBUG_LOCK As New stRegisterList("ir_debug_lock", &H94, 14, 1)
        Public NVM_COMMAND As New stRegisterList("nvm_command", &H96, 0, 16)
        Public TRIM_TRY_PASSWORD As New stRegisterList("trim_try_password", &H9A, 0, 16)
        ''' <summary>
        ''' These loop 0 rows fill gaps in AcadiaR2 words: offsets 1 to 7 of &amp;H42E, offsets 0 to
        ''' 7 of &amp;H440, all of &amp;H442 and offsets 8 to 9 of &amp;H446.
        ''' </summary>
        Public L0_DVID_SLOW_RAMP_AT_END As New stRegisterList("L0_dvid_slow_ramp_at_end", &H42E, 1, 1)
        Public L0_DVID_BODY_BRAKE_DELAY As New stRegisterList("L0_dvid_body_brake_delay", &H42E, 2, 2)
        Public L0_DVID_DELAY As New stRegisterList("L0_dvid_delay", &H42E, 4, 4)
        Public L0_DUTYC_NOM As New stRegisterList("L0_dutyc_nom", &H440, 0, 4)
        Public L0_ISNS_D_GAIN As New stRegisterList("L0_isns_d_gain", &H440, 4, 4)
        Public L0_VAUX_B1 As New stRegisterList("L0_vaux_b1", &H442, 0, 4)
        Public L0_ISNS_VAUX_GAIN1 As New stRegisterList("L0_isns_vaux_gain1", &H442, 4, 4)
        Public L0_VAUX_B2 As New stRegisterList("L0_vaux_b2", &H442, 8, 4)
        Public L0_ISNS_VAUX_GAIN2 As New stRegisterList("L0_isns_vaux_gain2", &H442, 12, 4)
        Public L0_IOUT_CALC_METHOD As New stRegisterList("L0_iout_calc_method", &H446, 8, 2)
        ''' <summary>
        ''' &amp;H466 reduces to &amp;H66, which is in the loop read-only range. This field
        ''' therefore gives no mask bits, and it is not in ConversionRegisterList.
        ''' </summary>
        Public L0_SST_CURR_STATE As New stRegisterList("L0_sst_curr_state", &H466, 4, 4)
        ''' <summary>
        ''' &amp;H640 reduces to &amp;H240, which is at or above &amp;H200, so these extra command
        ''' words join both the mask and dictPMBusOTPRegisters. No two command fields share a word,
        ''' so each dictionary key is its word's only field.
        ''' </summary>
        Public L0_CMD_VOUT_MODE As New stRegisterList("L0_CMD_VOUT_MODE", &H640, 8, 8)
        Public L0_CMD_VOUT_COMMAND As New stRegisterList("L0_CMD_VOUT_COMMAND", &H642, 0, 16)
        Public L0_CMD_VOUT_TRIM As New stRegisterList("L0_CMD_VOUT_TRIM", &H644, 0, 16)
        Public L0_CMD_VOUT_MAX As New stRegisterList("L0_CMD_VOUT_MAX", &H648, 0, 16)
        Public L0_CMD_VOUT_MARGIN_HIGH As New stRegisterList("L0_CMD_VOUT_MARGIN_HIGH", &H64A, 0, 16)
        Public L0_CMD_VOUT_MARGIN_LOW As New stRegisterList("L0_CMD_VOUT_MARGIN_LOW", &H64C, 0, 16)
        Public L0_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L0_CMD_VOUT_TRANSITION_RATE", &H64E, 0, 16)
        Public L0_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VOUT_OV_FAULT_RESPONSE", &H682, 8, 8)
        Public L0_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VOUT_UV_FAULT_RESPONSE", &H68A, 8, 8)
        Public L0_CMD_OT_FAULT_RESPONSE As New stRegisterList("L0_CMD_OT_FAULT_RESPONSE", &H6A0, 8, 8)
        Public L0_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VIN_OV_FAULT_RESPONSE", &H6AC, 8, 8)
        ''' <summary>
        ''' TON and TOFF words run from &amp;H6C0 to &amp;H6CA in steps of 2. Only
        ''' TON_MAX_FAULT_RESPONSE uses the low byte (offset 8, width 8).
        ''' </summary>
        Public L0_CMD_TON_DELAY As New stRegisterList("L0_CMD_TON_DELAY", &H6C0, 0, 16)
        Public L0_CMD_TON_RISE As New stRegisterList("L0_CMD_TON_RISE", &H6C2, 0, 16)
        Public L0_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L0_CMD_TON_MAX_FAULT_LIMIT", &H6C4, 0, 16)
        Public L0_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L0_CMD_TON_MAX_FAULT_RESPONSE", &H6C6, 8, 8)
        Public L0_CMD_TOFF_DELAY As New stRegisterList("L0_CMD_TOFF_DELAY", &H6C8, 0, 16)
        Public L0_CMD_TOFF_FALL As New stRegisterList("L0_CMD_TOFF_FALL", &H6CA, 0, 16)
        ''' <summary>
        ''' The loop 1 rows mirror the loop 0 rows above at + &amp;H400. SST_CURR_STATE at &amp;H866
        ''' reduces to &amp;H66 and likewise adds no mask bits.
        ''' </summary>
        Public L1_DVID_SLOW_RAMP_AT_END As New stRegisterList("L1_dvid_slow_ramp_at_end", &H82E, 1, 1)
        Public L1_DVID_BODY_BRAKE_DELAY As New stRegisterList("L1_dvid_body_brake_delay", &H82E, 2, 2)
        Public L1_DVID_DELAY As New stRegisterList("L1_dvid_delay", &H82E, 4, 4)
        Public L1_DUTYC_NOM As New stRegisterList("L1_dutyc_nom", &H840, 0, 4)
        Public L1_ISNS_D_GAIN As New stRegisterList("L1_isns_d_gain", &H840, 4, 4)
        Public L1_VAUX_B1 As New stRegisterList("L1_vaux_b1", &H842, 0, 4)
        Public L1_ISNS_VAUX_GAIN1 As New stRegisterList("L1_isns_vaux_gain1", &H842, 4, 4)
        Public L1_VAUX_B2 As New stRegisterList("L1_vaux_b2", &H842, 8, 4)
        Public L1_ISNS_VAUX_GAIN2 As New stRegisterList("L1_isns_vaux_gain2", &H842, 12, 4)
        Public L1_IOUT_CALC_METHOD As New stRegisterList("L1_iout_calc_method", &H846, 8, 2)
        Public L1_SST_CURR_STATE As New stRegisterList("L1_sst_curr_state", &H866, 4, 4)
        Public L1_CMD_VOUT_MODE As New stRegisterList("L1_CMD_VOUT_MODE", &HA40, 8, 8)
        Public L1_CMD_VOUT_COMMAND As New stRegisterList("L1_CMD_VOUT_COMMAND", &HA42, 0, 16)
        Public L1_CMD_VOUT_TRIM As New stRegisterList("L1_CMD_VOUT_TRIM", &HA44, 0, 16)
        Public L1_CMD_VOUT_MAX As New stRegisterList("L1_CMD_VOUT_MAX", &HA48, 0, 16)
        Public L1_CMD_VOUT_MARGIN_HIGH As New stRegisterList("L1_CMD_VOUT_MARGIN_HIGH", &HA4A, 0, 16)
        Public L1_CMD_VOUT_MARGIN_LOW As New stRegisterList("L1_CMD_VOUT_MARGIN_LOW", &HA4C, 0, 16)
        Public L1_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L1_CMD_VOUT_TRANSITION_RATE", &HA4E, 0, 16)
        Public L1_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VOUT_OV_FAULT_RESPONSE", &HA82, 8, 8)
        Public L1_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VOUT_UV_FAULT_RESPONSE", &HA8A, 8, 8)
        Public L1_CMD_OT_FAULT_RESPONSE As New stRegisterList("L1_CMD_OT_FAULT_RESPONSE", &HAA0, 8, 8)
        Public L1_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VIN_OV_FAULT_RESPONSE", &HAAC, 8, 8)
        Public L1_CMD_TON_DELAY As New stRegisterList("L1_CMD_TON_DELAY", &HAC0, 0, 16)
        Public L1_CMD_TON_RISE As New stRegisterList("L1_CMD_TON_RISE", &HAC2, 0, 16)
        Public L1_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L1_CMD_TON_MAX_FAULT_LIMIT", &HAC4, 0, 16)
        Public L1_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L1_CMD_TON_MAX_FAULT_RESPONSE", &HAC6, 8, 8)
        Public L1_CMD_TOFF_DELAY As New stRegisterList("L1_CMD_TOFF_DELAY", &HAC8, 0, 16)
        Public L1_CMD_TOFF_FALL As New stRegisterList("L1_CMD_TOFF_FALL", &HACA, 0, 16)

        'not in the tables above: AcadiaRegisterList
        Public SVID_CLK_HALF_DRV_EN As New stRegisterList("svid_clk_half_drv_en", &H2C, 11, 1)
        Public SVID_DATA_HALF_DRV_EN As New stRegisterList("svid_data_half_drv_en", &H2C, 12, 1)
        Public SVID_ALERT_HALF_DRV_EN As New stRegisterList("svid_alert_half_drv_en", &H2C, 13, 1)
        Public D2P_SVID_PAD_OUTPUT_MODE As New stRegisterList("d2p_svid_pad_output_mode", &H2C, 14, 2)
        Public SVID_TIMEOUT_VALUE As New stRegisterList("svid_timeout_value", &H2E, 0, 8)
        Public SVID_AUTO_ALERT As New stRegisterList("svid_auto_alert", &H2E, 8, 1)
        Public SVID_DISABLE_PS_IN_DVID As New stRegisterList("svid_disable_ps_in_dvid", &H2E, 10, 1)
        ''' <summary>
        ''' The seven one-bit flags at offsets 9 to 15 of &amp;H30 give &amp;H40 down to &amp;H01,
        ''' which together make &amp;H007F in the low byte.
        ''' </summary>
        Public PS3_SLOW_CLK_DISABLE As New stRegisterList("ps3_slow_clk_disable", &H30, 9, 1)
        Public PS3_ISENSE_SHUTDOWN_DISABLE As New stRegisterList("ps3_isense_shutdown_disable", &H30, 10, 1)
        Public PS4_ACK_RESPONSE As New stRegisterList("ps4_ack_response", &H30, 11, 1)
        Public PS4_ALLOW_LSADC_SHUTDOWN As New stRegisterList("ps4_allow_lsadc_shutdown", &H30, 12, 1)
        Public PS4_DVID_OR_DECAY As New stRegisterList("ps4_dvid_or_decay", &H30, 13, 1)
        Public PS4_ENABLE As New stRegisterList("ps4_enable", &H30, 14, 1)
        Public PS4_ALLOW_SLEEP_MODE As New stRegisterList("ps4_allow_sleep_mode", &H30, 15, 1)

        'not in the tables above: AcadieR0RegisterDesigner
        Public PS3_EXIT_LATENCY As New stRegisterList("ps3_exit_latency", &H2A, 0, 2)

        ''' <summary>
        ''' Fields carried over by ConfigFileConverter: the config words, the common and loop user
        ''' ranges and both command pages. It stays below every field it names, since field
        ''' initializers run in declaration order.
        ''' </summary>
        Public Overrides Property ConversionRegisterList As New System.Collections.Generic.List(Of stRegisterList) From
        {
            CNFG_TSEN_SEL_MODE_TSEN1, CNFG_TSEN_SEL_MODE_TSEN2, CNFG_MFR_EN_HP, CNFG_MFR_EN_TORRITIX, I2C_DEVICE_ADDR, PMB_DEVICE_ADDR, _
            VCPU_HIGH_RELEASE_EN, VAUX_UV_EN, VCC_UV_EN, FIXED_OVP_THRESH, IMON_MAX_CODE, PMB_NO_CML_ON_BUS_SCAN, PMB_PAGE_PLUS_LATCH_NEW_PAGE, _
            COMP_PWR_DN_DISABLE, GLOBAL_FAULT_EN, POR_SLEEP_MODE_EN, TELEMETRY_BW, SVID_PWR_IN_MAX, LOOP_1_READ_IOUT_SCALE, LOOP_2_PHASE_ACTIVE_PS1, _
            LOOP_2_PHASE_ACTIVE_MAX, LOOP_1_PHASE_ACTIVE_PS1, LOOP_1_PHASE_ACTIVE_MAX, LOOP_1_PHASE1_THRESH, LOOP_1_PHASE2_DELTA, _
            LOOP_1_PHASE3_DELTA, LOOP_1_PHASE4_DELTA, LOOP_1_PHASE5_DELTA, LOOP_1_PHASE6_DELTA, LOOP_2_PHASE1_THRESH, LOOP_2_PHASE2_DELTA, _
            PS3_EXIT_LATENCY, WRITE_PROTECT_MODE, READ_PROTECT_MODE, WRITE_PROTECT_SECTION, READ_PROTECT_SECTION, EN_IOUT_OC_ON_CAT_FAULT, _
            DELAY_OCP, INPUT_CURRENT_SCALE, IIN_OC_WARN_ON_VRHOT_DISABLE, VRHOT_MODE, SVID_HYSTERESIS_EN, SVID_GLITCH_EATER_DEL, _
            SVID_DELAY_SKEW, SVID_FILTER_CORNER, SVID_TCO_DELAY_MODE, SVID_CLK_HALF_DRV_EN, SVID_DATA_HALF_DRV_EN, SVID_ALERT_HALF_DRV_EN, _
            D2P_SVID_PAD_OUTPUT_MODE, SVID_TIMEOUT_VALUE, SVID_AUTO_ALERT, SVID_POWER_STATE_READ_MODE, SVID_DISABLE_PS_IN_DVID, _
            IMVP8_MODE, VR13_MODE, VR125_LOOP_2_ADDR_ACTIVE, VR125_MODE_NVM, SVID_PIN_ALERT_THRESH, PS3_SLOW_CLK_DISABLE, PS3_ISENSE_SHUTDOWN_DISABLE, _
            PS4_ACK_RESPONSE, PS4_ALLOW_LSADC_SHUTDOWN, PS4_DVID_OR_DECAY, PS4_ENABLE, PS4_ALLOW_SLEEP_MODE, PMB_MFR_ID, PMB_MFR_DATE, _
            PMB_TIMEOUT_DISABLE, PMB_SALERT_DISABLE, PMB_PEC_MODE, SVID_ALLCALL_ADDR_1, SVID_ALLCALL_ADDR_2, SVID_LOCAL_ADDR_1, _
            SVID_LOCAL_ADDR_2, GPR_CUSTOMER, FIXED_MEASURED_IIN_OFFSET, PWM_EN_ATS_LOOP_1, PWM_EN_ATS_LOOP_2, D2P_PWM_EN_TRI_STATE_BOOST_MOD8, _
            D2P_PWM_EN_TRI_STATE_BOOST_MOD7, D2P_PWM_EN_TRI_STATE_BOOST_MOD6, D2P_PWM_EN_TRI_STATE_BOOST_MOD5, D2P_PWM_EN_TRI_STATE_BOOST_MOD14, _
            D2P_PWM_TRI_STATE_1SHOT_DEL, D2A_SWCAP_REG_FREQ_SEL, AUTO_LOW_POWER_EN, DISABLE_OUTPUT, EN_DELAY_MODE, EN_DELAY_TIME, _
            VAUX_UV_HTH, VAUX_UV_LTH, D2P_SVID_ALL_LVT_THRESH, ENABLE_POC_FLAG, ISNS_USER_GAIN_PHASE_1, D2P_VRHOT_LVT_THRESH, _
            D2P_VRRDY_LVT_THRESH, ISNS_USER_GAIN_PHASE_2, ISNS_USER_GAIN_PHASE_3, D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, ISNS_USER_GAIN_PHASE_4, _
            D2P_ENABLE_LVT_THRESH, ISNS_USER_GAIN_PHASE_5, ISNS_USER_GAIN_PHASE_6, ISNS_USER_GAIN_PHASE_7, ISNS_USER_GAIN_PHASE_8, _
            PH1_CURRENT_OFFSET, PH2_CURRENT_OFFSET, PH3_CURRENT_OFFSET, PH4_CURRENT_OFFSET, PH5_CURRENT_OFFSET, PH6_CURRENT_OFFSET, _
            PH7_CURRENT_OFFSET, PH8_CURRENT_OFFSET, PMB_USER_DATA_00, FAULT_PIN_POLARITY, I2C_SCL_DEGLITCH_EN, I2C_SDA_DEGLITCH_EN, _
            I2C_USE_ADDR_OFFSET, I2C_ADD_DOUT_HOLD, I2C_ADD_DIN_HOLD, PACKAGE_CONFIG, PI_CAL_CORRECT_EN, IIN_GAIN_ADJ, PI_IIN_OUTPUT_AMP_GAIN, _
            IIN_CONFIG_SELECT, BCC_TIME, USER_PASSWORD, L0_RELATIVE_OVP_THRESH_EN, L0_RELATIVE_OVP_THRESH, L0_RELATIVE_UVP_THRESH_EN, _
            L0_RELATIVE_UVP_THRESH, L0_SVID_SLEW_RATE_SLOW_DFLT, L0_TSEN_FAULT_EN, L0_DUTYC_ADJ, L0_TSEN_FAULT_SHUTDOWN, L0_KP, _
            L0_KI, L0_KD, L0_KPOLE1, L0_KPOLE2, L0_DVID_CAP_UP, L0_DVID_CAP_DOWN, L0_TC_OFFSET, L0_DIODE_EMU_X2, L0_DIODE_EMU_PW, _
            L0_DIODE_EMU_THRESH, L0_DE_OFF_TIME_ADJ, L0_ICC_MAX, L0_DCR_SENSE, L0_SEL_SVID_OR_PMBUS, L0_LE_TH, L0_SVID_VBOOT, _
            L0_DVID_ALERT_MODE, L0_SVID_ALERT_IN_DECAY, L0_SVID_ALERT_ON_0V, L0_SVID_ALERT_ON_SLEW_RATE, L0_SVID_ALERT_ON_STARTUP, _
            L0_SVID_VID_STEP_SEL, L0_SVID_LOCK_VID, L0_SVID_VR_READY_0V, L0_VR_SETTLED_AT_0, L0_DVID_SLOW_RAMP_AT_END, L0_DVID_BODY_BRAKE_DELAY, _
            L0_DVID_DELAY, L0_SVID_VOUT_MAX, L0_SVID_SLEW_RATE_FAST, L0_SVID_FINE_OFFSET, L0_SVID_VOUT_OFFSET, L0_HSPB_EXIT_LATENCY, _
            L0_REDUCE_DVID_SPEED, L0_SVID_SLEW_RATE_SLOW, L0_HSPB_ENTER_LATENCY, L0_AUTO_PS_MODE, L0_PS_OVERRIDE, L0_PS_OVERRIDE_VAL, _
            L0_FC_D, L0_FC_HTH, L0_FC_SHAPE, L0_FC_P, L0_HSPB_THRESH, L0_HSPB_ERR_TH, L0_HSPB_FREQ_TH, L0_C_COMP_OVP_EN, L0_C_COMP_UVP_EN, _
            L0_EN_OVP_ON_DISABLE, L0_LSPB_EN, L0_MIN_PULSE_WIDTH, L0_V_LIFT, L0_DB_DURATION, L0_LOADLINE_BW, L0_ERR_LTH, L0_FC_SLOPE_TH, _
            L0_INDUCTANCE_RECIPROCAL, L0_PHASE_CURRENT_LIMIT, L0_PSI_OC_EN, L0_PSI_OC_LIMIT, L0_TEMPERATURE_OFFSET, L0_VMAX_VALUE, _
            L0_DUTYC_NOM, L0_ISNS_D_GAIN, L0_DIODE_BRAKE, L0_PI_FAULT_EN, L0_INDUCTOR_NI_THRESH, L0_VAUX_B1, L0_ISNS_VAUX_GAIN1, _
            L0_VAUX_B2, L0_ISNS_VAUX_GAIN2, L0_IIN_PER_PHASE_OFFSET, L0_ALWAYS_ALLOW_BBRK, L0_BBRK_FREQ_TH, L0_IIN_FIXED_OFFSET, _
            L0_ISYN_P, L0_ISYN_IG_WINDOW, L0_ISYN_I, L0_IOUT_CALC_METHOD, L0_PWM_NEG_DLY, L0_DR_BLADE_MODE, L0_PWM_POS_DLY, L0_CMD_OPERATION, _
            L0_CMD_ON_OFF_CONFIG, L0_CMD_VOUT_MODE, L0_CMD_VOUT_COMMAND, L0_CMD_VOUT_TRIM, L0_CMD_VOUT_MAX, L0_CMD_VOUT_MARGIN_HIGH, _
            L0_CMD_VOUT_MARGIN_LOW, L0_CMD_VOUT_TRANSITION_RATE, L0_CMD_VOUT_DROOP, L0_CMD_FREQUENCY_SWITCH, L0_CMD_VIN_ON, L0_CMD_VIN_OFF, _
            L0_CMD_VOUT_OV_FAULT_LIMIT, L0_CMD_VOUT_OV_FAULT_RESPONSE, L0_CMD_VOUT_UV_FAULT_LIMIT, L0_CMD_VOUT_UV_FAULT_RESPONSE, _
            L0_CMD_IOUT_OC_FAULT_LIMIT, L0_CMD_IOUT_OC_FAULT_RESPONSE, L0_CMD_OT_FAULT_LIMIT, L0_CMD_OT_FAULT_RESPONSE, L0_CMD_OT_WARN_LIMIT, _
            L0_CMD_VIN_OV_FAULT_LIMIT, L0_CMD_VIN_OV_FAULT_RESPONSE, L0_CMD_TON_DELAY, L0_CMD_TON_RISE, L0_CMD_TON_MAX_FAULT_LIMIT, _
            L0_CMD_TON_MAX_FAULT_RESPONSE, L0_CMD_TOFF_DELAY, L0_CMD_TOFF_FALL, L1_RELATIVE_OVP_THRESH_EN, L1_RELATIVE_OVP_THRESH, _
            L1_RELATIVE_UVP_THRESH_EN, L1_RELATIVE_UVP_THRESH, L1_SVID_SLEW_RATE_SLOW_DFLT, L1_TSEN_FAULT_EN, L1_DUTYC_ADJ, L1_TSEN_FAULT_SHUTDOWN, _
            L1_KP, L1_KI, L1_KD, L1_KPOLE1, L1_KPOLE2, L1_DVID_CAP_UP, L1_DVID_CAP_DOWN, L1_TC_OFFSET, L1_DIODE_EMU_X2, L1_DIODE_EMU_PW, _
            L1_DIODE_EMU_THRESH, L1_DE_OFF_TIME_ADJ, L1_ICC_MAX, L1_DCR_SENSE, L1_SEL_SVID_OR_PMBUS, L1_LE_TH, L1_SVID_VBOOT, _
            L1_DVID_ALERT_MODE, L1_SVID_ALERT_IN_DECAY, L1_SVID_ALERT_ON_0V, L1_SVID_ALERT_ON_SLEW_RATE, L1_SVID_ALERT_ON_STARTUP, _
            L1_SVID_VID_STEP_SEL, L1_SVID_LOCK_VID, L1_SVID_VR_READY_0V, L1_VR_SETTLED_AT_0, L1_DVID_SLOW_RAMP_AT_END, L1_DVID_BODY_BRAKE_DELAY, _
            L1_DVID_DELAY, L1_SVID_VOUT_MAX, L1_SVID_SLEW_RATE_FAST, L1_SVID_FINE_OFFSET, L1_SVID_VOUT_OFFSET, L1_HSPB_EXIT_LATENCY, _
            L1_REDUCE_DVID_SPEED, L1_SVID_SLEW_RATE_SLOW, L1_HSPB_ENTER_LATENCY, L1_AUTO_PS_MODE, L1_PS_OVERRIDE, L1_PS_OVERRIDE_VAL, _
            L1_FC_D, L1_FC_HTH, L1_FC_SHAPE, L1_FC_P, L1_HSPB_THRESH, L1_HSPB_ERR_TH, L1_HSPB_FREQ_TH, L1_C_COMP_OVP_EN, L1_C_COMP_UVP_EN, _
            L1_EN_OVP_ON_DISABLE, L1_LSPB_EN, L1_MIN_PULSE_WIDTH, L1_V_LIFT, L1_DB_DURATION, L1_LOADLINE_BW, L1_ERR_LTH, L1_FC_SLOPE_TH, _
            L1_INDUCTANCE_RECIPROCAL, L1_PHASE_CURRENT_LIMIT, L1_PSI_OC_EN, L1_PSI_OC_LIMIT, L1_TEMPERATURE_OFFSET, L1_VMAX_VALUE, _
            L1_DUTYC_NOM, L1_ISNS_D_GAIN, L1_DIODE_BRAKE, L1_PI_FAULT_EN, L1_INDUCTOR_NI_THRESH, L1_VAUX_B1, L1_ISNS_VAUX_GAIN1, _
            L1_VAUX_B2, L1_ISNS_VAUX_GAIN2, L1_IIN_PER_PHASE_OFFSET, L1_ALWAYS_ALLOW_BBRK, L1_BBRK_FREQ_TH, L1_IIN_FIXED_OFFSET, _
            L1_ISYN_P, L1_ISYN_IG_WINDOW, L1_ISYN_I, L1_IOUT_CALC_METHOD, L1_PWM_NEG_DLY, L1_DR_BLADE_MODE, L1_PWM_POS_DLY, L1_CMD_OPERATION, _
            L1_CMD_ON_OFF_CONFIG, L1_CMD_VOUT_MODE, L1_CMD_VOUT_COMMAND, L1_CMD_VOUT_TRIM, L1_CMD_VOUT_MAX, L1_CMD_VOUT_MARGIN_HIGH, _
            L1_CMD_VOUT_MARGIN_LOW, L1_CMD_VOUT_TRANSITION_RATE, L1_CMD_VOUT_DROOP, L1_CMD_FREQUENCY_SWITCH, L1_CMD_VIN_ON, L1_CMD_VIN_OFF, _
            L1_CMD_VOUT_OV_FAULT_LIMIT, L1_CMD_VOUT_OV_FAULT_RESPONSE, L1_CMD_VOUT_UV_FAULT_LIMIT, L1_CMD_VOUT_UV_FAULT_RESPONSE, _
            L1_CMD_IOUT_OC_FAULT_LIMIT, L1_CMD_IOUT_OC_FAULT_RESPONSE, L1_CMD_OT_FAULT_LIMIT, L1_CMD_OT_FAULT_RESPONSE, L1_CMD_OT_WARN_LIMIT, _
            L1_CMD_VIN_OV_FAULT_LIMIT, L1_CMD_VIN_OV_FAULT_RESPONSE, L1_CMD_TON_DELAY, L1_CMD_TON_RISE, L1_CMD_TON_MAX_FAULT_LIMIT, _
            L1_CMD_TON_MAX_FAULT_RESPONSE, L1_CMD_TOFF_DELAY, L1_CMD_TOFF_FALL _
        }

        ''' <summary>
        ''' One entry per command-page word: the word's field and a 16-character string, high bit
        ''' first, with 1 at every bit a command on that word uses (read by PMBusPackData).
        ''' </summary>
        Public dictPMBusOTPRegisters As Dictionary(Of stRegisterList, String) = BuildPMBusOTPRegisters()

        ''' <summary>
        ''' Per-byte mask of the 3072-byte image, two hex digits per address: the bits of every
        ''' field above that lies in a non-volatile range (config, trim, user, loop trim, loop user
        ''' and the command pages). Read-only and read-write bytes stay "00".
        ''' </summary>
        Public Mask As String() = BuildMask()

        ''' <summary>
        ''' Decides whether a word address takes part in the mask. Below &amp;H400 it tests the
        ''' three common non-volatile ranges. From &amp;H400 up it reduces the address Mod
        ''' &amp;H400, tests the loop trim and user offsets, and treats any reduced address of
        ''' &amp;H200 or more as a command page. Examples: &amp;H94 gives False; &amp;H846 reduces
        ''' to &amp;H46 and gives True; &amp;HA02 reduces to &amp;H202 and gives True; &amp;H466
        ''' reduces to &amp;H66 and gives False. The bound fields it reads are declared above Mask,
        ''' so they are set before BuildMask runs.
        ''' </summary>
        Private Function IsNvmAddress(ByVal address As Integer) As Boolean
            Dim loopAddress As Integer = address Mod &H400
            If address < &H400 Then
                ' The loop ranges and the &H200 command test do not apply here, so a common
                ' address from &H200 to &H3FF would return False.
                Return (address >= ComCnfgStart And address <= ComCnfgEnd) Or (address >= ComTrimStart And address <= ComTrimEnd) Or (address >= ComUserStart And address <= ComUserEnd)
            End If
            ' This &H200 test matches the one BuildPMBusOTPRegisters uses. For the fields declared
            ' here, every command word that gets a dictionary entry also gets mask bits.
            Return (loopAddress >= LoopTrimStart And loopAddress <= LoopTrimEnd) Or (loopAddress >= LoopUserStart And loopAddress <= LoopUserEnd) Or loopAddress >= &H200
        End Function

        ''' <summary>
        ''' Collects every public stRegisterList field of this object by reflection, so a newly
        ''' declared field reaches BuildMask and BuildPMBusOTPRegisters without being listed
        ''' anywhere. GetFields with no flags returns public fields only, and the type test is
        ''' exact, so Mask, the dictionary, the integer bounds and the ConversionRegisterList
        ''' property are left out. A field whose Length is not above 0 is skipped and adds no bits
        ''' or entry.
        ''' </summary>
        Private Function AllRegisters() As List(Of stRegisterList)
            Dim registers As New List(Of stRegisterList)
            For Each fi In Me.GetType().GetFields()
                If fi.FieldType Is GetType(stRegisterList) AndAlso CType(fi.GetValue(Me), stRegisterList).Length > 0 Then registers.Add(CType(fi.GetValue(Me), stRegisterList))
            Next
            Return registers
        End Function

        ''' <summary>
        ''' Builds the 16-bit mask of one field in a word read high bit first: Length ones, shifted
        ''' so the first one sits at Offset counted from the top. Offset + Length must not exceed
        ''' 16. Example: IIN_GAIN_ADJ, offset 3 and width 5, gives &amp;H1F shifted by 16 - 3 - 5 =
        ''' 8, or &amp;H1F00; TELEMETRY_BW, offset 13 and width 3, gives 7 shifted by 0, or
        ''' &amp;H0007.
        ''' </summary>
        Private Function WordBits(ByVal register As stRegisterList) As Integer
            Return ((1 << register.Length) - 1) << (16 - register.Offset - register.Length)
        End Function

        ''' <summary>
        ''' Works in two passes. The first ORs the WordBits of every non-volatile field into one
        ''' Integer per word, indexed by the field's word address; fields that share a word merge,
        ''' and field order does not matter. The second splits each word into two-digit uppercase
        ''' hex bytes, with the low byte at the even address and the high byte at the odd one. Odd
        ''' entries of words are never read, so fields must sit at even addresses below 3072
        ''' (&amp;HC00).
        ''' </summary>
        Private Function BuildMask() As String()
            Dim words(3071) As Integer
            For Each register In AllRegisters()
                If IsNvmAddress(register.Address) Then words(register.Address) = words(register.Address) Or WordBits(register)
            Next
            Dim result(3071) As String
            ' Example: word &H30 totals &HFF7F, so result(&H30) is "7F" and result(&H31) is "FF".
            ' A word with no field stays 0 and gives "00" twice.
            For i = 0 To 3071 Step 2
                result(i) = Hex(words(i) And &HFF).PadLeft(2, "0"c)
                ' A word never exceeds &HFFFF, so shifting right by 8 leaves at most &HFF and the
                ' padded string is always two digits.
                result(i + 1) = Hex(words(i) >> 8).PadLeft(2, "0"c)
            Next
            Return result
        End Function

        ''' <summary>
        ''' Gathers the command-page words, those whose address Mod &amp;H400 is &amp;H200 or more,
        ''' and ORs the WordBits of every field on each. The SortedDictionary makes the result get
        ''' its entries in ascending address order, loop 0 page first. The first field met on a word
        ''' becomes that word's key, paired with its bits as a 16-character binary string, high bit
        ''' first. No two command fields here share a word, so each key is the word's only field.
        ''' </summary>
        Private Function BuildPMBusOTPRegisters() As Dictionary(Of stRegisterList, String)
            Dim words As New SortedDictionary(Of Integer, Integer)
            Dim firstField As New Dictionary(Of Integer, stRegisterList)
            For Each register In AllRegisters()
                If register.Address Mod &H400 >= &H200 Then
                    If Not words.ContainsKey(register.Address) Then
                        words.Add(register.Address, 0)
                        firstField.Add(register.Address, register)
                    End If
                    words(register.Address) = words(register.Address) Or WordBits(register)
                End If
            Next
            Dim result As New Dictionary(Of stRegisterList, String)
            For Each word In words
                ' Convert.ToString with base 2 drops leading zeros, and PadLeft puts them back:
                ' &H00FF becomes "11111111" and is padded to "0000000011111111".
                result.Add(firstField(word.Key), Convert.ToString(word.Value, 2).PadLeft(16, "0"c))
            Next
            Return result
        End Function

    End Class
End Module

''' <summary>
''' The config-file masks ConfigFileConverter writes beside each byte: MaskAcadiaR2Std for the
''' standard user levels and MaskAcadiaR2HP for the HP customer. No source in the project tells
''' the two apart, so both hold the AcadiaR2 register-list mask.
''' </summary>
Module AacadiaR2Mask
    ''' <summary>
    ''' Both names hold the same array object that AcadiaR2.Mask refers to, not copies. Writing an
    ''' element through any one of the three changes what the other two show.
    ''' </summary>
    Public MaskAcadiaR2Std As String() = AcadiaR2RegisterList.AcadiaR2.Mask
    Public MaskAcadiaR2HP As String() = AcadiaR2RegisterList.AcadiaR2.Mask
End Module
