''' <summary>
''' Describes one device's registers as named bit fields and groups their byte addresses into
''' blocks. Katahdin is a single shared instance of KatahdinRegisterClass. The class builds one
''' stRegisterList per field from a name string, a byte address and two small numbers that line up
''' as the field's starting bit and bit count. Many fields share one address, and the fields for one
''' address are often declared in different groups, so the address, not the grouping comment, ties
''' them together. The Mtp bounds at the end mark the address blocks, and the lengths are derived
''' from those bounds once, when the instance is built.
''' </summary>
Module KatahdinRegisterList
    ''' <summary>
    ''' Module fields are shared, so this object is created no later than the first use of the
    ''' module and every caller sees the same instance. Its fields are Public and not ReadOnly, so a
    ''' field reassigned through it changes for all users.
    ''' </summary>
    Public Katahdin As New KatahdinRegisterClass()

    ''' <summary>
    ''' Every field here is an instance field set by its initializer, and VB runs those initializers
    ''' in declaration order when the object is constructed. The length fields at the end rely on
    ''' that order, because they read the bound fields declared just above them.
    ''' </summary>
    Class KatahdinRegisterClass
        'Control Registers
        'mostly read-only attributes which are 8 bits long
        Public NVM_OSC_TRIM As New stRegisterList("nvm_osc_trim", &H0, 0, 8)
        ''' <summary>
        ''' Fields with start 0 and width 8, as here at &amp;H1, take the whole byte. The trim block
        ''' these belong to spans &amp;H0 to &amp;HF.
        ''' </summary>
        Public NVM_LOOP_1_AFE_TRIM As New stRegisterList("nvm_loop_1_afe_trim", &H1, 0, 8)
        ''' <summary>
        ''' &amp;H2 is shared by three fields with start and width 0+1, 1+2 and 3+5, which tile bits
        ''' 0 to 7 with no gap or overlap. Widening one of them means shifting its neighbours to
        ''' keep that tiling.
        ''' </summary>
        Public GPR_TRIM_1 As New stRegisterList("gpr_trim_1", &H2, 0, 1)
        Public BGAP_DECODE As New stRegisterList("bgap_decode", &H2, 1, 2)
        Public LOOP_1_VADC_OFFSET As New stRegisterList("loop_1_vadc_offset", &H2, 3, 5)
        ''' <summary>
        ''' &amp;H3 splits 2 + 6 bits: LOOP_1_COARSE_TRIM takes bits 0–1 and LOOP_1_VID_TRIM takes
        ''' bits 2–7, so the largest value the latter can hold is 2^6 − 1 = 63.
        ''' </summary>
        Public LOOP_1_COARSE_TRIM As New stRegisterList("loop_1_coarse_trim", &H3, 0, 2)
        Public LOOP_1_VID_TRIM As New stRegisterList("loop_1_vid_trim", &H3, 2, 6)
        Public MISC_ADC_SC As New stRegisterList("misc_adc_sc", &H4, 0, 8)
        Public LOOP_1_IS_TRIM As New stRegisterList("loop_1_is_trim", &H5, 0, 8)
        Public LOOP_2_IS_TRIM As New stRegisterList("loop_2_is_trim", &H6, 0, 8)
        Public GPR_TRIM_2 As New stRegisterList("gpr_trim_2", &H7, 0, 1)
        ''' <summary>
        ''' Starting at bit 1 with width 7, this field ends at bit 1 + 7 − 1 = 7, so together with
        ''' GPR_TRIM_2 it fills &amp;H7.
        ''' </summary>
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", &H7, 1, 7)
        'close
        Public DEVICE_TYPE As New stRegisterList("device_type", &H8, 0, 2)
        ''' <summary>
        ''' &amp;H8 is divided four ways, 2 + 2 + 3 + 1 = 8 bits, in the order DEVICE_TYPE,
        ''' GPR_TRIM_3, SW_CAP_TRIM, IS_OUTPUT_NULL_EN.
        ''' </summary>
        Public GPR_TRIM_3 As New stRegisterList("gpr_trim_3", &H8, 2, 2)
        Public SW_CAP_TRIM As New stRegisterList("sw_cap_trim", &H8, 4, 3)
        Public IS_OUTPUT_NULL_EN As New stRegisterList("is_output_null_en", &H8, 7, 1)
        'close
        Public LOOP_1_I_FACTORY_REF_CODE As New stRegisterList("loop_1_i_factory_ref_code", &H9, 0, 8)
        Public REG_1P8_TARGET As New stRegisterList("reg_1p8_target", &HA, 0, 3)
        Public BG_TS As New stRegisterList("bg_ts", &HA, 3, 4)
        Public GPR_TRIM_4 As New stRegisterList("gpr_trim_4", &HA, 7, 1)
        Public GPR_TRIM_5 As New stRegisterList("gpr_trim_5", &HB, 0, 1)
        ''' <summary>
        ''' A 7-bit field from bit 1 holds 0 to 127. With GPR_TRIM_5 at bit 0 it fills &amp;HB.
        ''' </summary>
        Public LOOP_1_I_SENSE_DUAL_LOOP_5PH_TOP As New stRegisterList("loop_1_i_sense_dual_loop_5ph_top", &HB, 1, 7)
        'May be eliminated
        Public PREC_RES_TRIM As New stRegisterList("prec_res_trim", &HC, 0, 8)
        ''' <summary>
        ''' The trim password is two separate whole-byte fields at consecutive addresses &amp;HD and
        ''' &amp;HE. Nothing in this class combines them, so code that needs the full value has to
        ''' join LSB and MSB itself.
        ''' </summary>
        Public TRIM_PASSWORD_LSB As New stRegisterList("trim_password_lsb", &HD, 0, 8)
        Public TRIM_PASSWORD_MSB As New stRegisterList("trim_password_msb", &HE, 0, 8)
        ''' <summary>
        ''' &amp;HF is the last trim address and matches MtpTrimEnd.
        ''' </summary>
        Public PRODUCT_ID_OTP As New stRegisterList("product_id_otp", &HF, 0, 8)
        'close -
        Public LOOP_1_SVID As New stRegisterList("loop_1_svid", &H90, 0, 8)
        ''' <summary>
        ''' Together with LOOP_1_SVID at &amp;H90 just above, these whole-byte fields open the
        ''' read-only block that MtpReadOnlyStart marks.
        ''' </summary>
        Public PXI_FILT As New stRegisterList("pxi_filt", &H91, 0, 8)
        'close
        Public POWER_OK As New stRegisterList("power_ok", &H92, 1, 1)
        Public LOOP_1_CHIP_ENABLE As New stRegisterList("loop_1_chip_enable", &H92, 2, 1)
        ''' <summary>
        ''' ADC2_RFLAG, with start 6 and width 2, takes the top two bits of &amp;H92. The fields at
        ''' this address use bits 1, 2, 6 and 7.
        ''' </summary>
        Public ADC2_RFLAG As New stRegisterList("adc2_rflag", &H92, 6, 2)
        Public V12_SUPPLY As New stRegisterList("v12_supply", &H93, 0, 8)
        Public V33_SUPPLY As New stRegisterList("v33_supply", &H94, 0, 8)
        Public LOOP_1_VCPU As New stRegisterList("loop_1_vcpu", &H96, 0, 8)
        Public LOOP_1_OUTPUT_CURRENT_BYTE1 As New stRegisterList("loop_1_output_current_byte1", &H97, 0, 8)
        Public TEMP_BYTE As New stRegisterList("temp_byte", &H98, 0, 8)
        ''' <summary>
        ''' &amp;H99 holds a 4-bit field in bits 0–3 and single bits at 6 and 7 for the two driver
        ''' faults.
        ''' </summary>
        Public LOOP_1_PS_MODE As New stRegisterList("loop_1_ps_mode", &H99, 0, 4)
        Public DRIVER_1_FAULT As New stRegisterList("driver_1_fault", &H99, 6, 1)
        Public DRIVER_2_FAULT As New stRegisterList("driver_2_fault", &H99, 7, 1)
        Public LOOP_1_FAIL_CODE_NONSTICK As New stRegisterList("loop_1_fail_code_nonstick", &H9A, 0, 8)
        Public LOOP_1_FAIL_CODE_STICKY As New stRegisterList("loop_1_fail_code_sticky", &H9B, 0, 8)
        'close
        Public OTP_STATE As New stRegisterList("otp_state", &H9C, 0, 5)
        ''' <summary>
        ''' &amp;H9C is split 5 + 1 + 1 + 1: OTP_STATE spans bits 0–4, which leaves one bit each for
        ''' the three CRC flags.
        ''' </summary>
        Public TRIM_CRC_FLAG As New stRegisterList("trim_crc_flag", &H9C, 5, 1)
        Public USR_CRC_FLAG As New stRegisterList("usr_crc_flag", &H9C, 6, 1)
        Public MFR_CRC_FLAG As New stRegisterList("mfr_crc_flag", &H9C, 7, 1)
        'close
        Public LOOP_1_MAX_COND As New stRegisterList("loop_1_max_cond", &H9D, 0, 1)
        Public LOOP_1_MIN_COND As New stRegisterList("loop_1_min_cond", &H9D, 1, 1)
        ''' <summary>
        ''' OTP_TRIM_PTR and OTP_MFR_PTR each take 3 bits of &amp;H9D (bits 2–4 and 5–7).
        ''' OTP_USR_PTR moves to &amp;H9E and takes 4 bits, bits 4–7.
        ''' </summary>
        Public OTP_TRIM_PTR As New stRegisterList("otp_trim_ptr", &H9D, 2, 3)
        Public OTP_MFR_PTR As New stRegisterList("otp_mfr_ptr", &H9D, 5, 3)
        Public OTP_USR_PTR As New stRegisterList("otp_usr_ptr", &H9E, 4, 4)
        Public RETRY_COUNTER As New stRegisterList("retry_counter", &H9F, 3, 3)
        Public LOOP_1_AFE_TRIM_PASS As New stRegisterList("loop_1_afe_trim_pass", &H9F, 6, 1)
        Public OSC_TRIM_PASS As New stRegisterList("osc_trim_pass", &H9F, 7, 1)
        'close
        Public LOOP_1_SS_STATE As New stRegisterList("loop_1_ss_state", &HA0, 0, 4)
        Public L1_P_ACTIVE_TARGET As New stRegisterList("l1_p_active_target", &HA1, 0, 2)
        ''' <summary>
        ''' LOOP_1_VID_DECODE_8 sits at bit 7 of &amp;HA1, one address before the 8-bit
        ''' LOOP_1_VID_DECODE at &amp;HA2. Nothing in this class links the two fields.
        ''' </summary>
        Public LOOP_1_VID_DECODE_8 As New stRegisterList("loop_1_vid_decode_8", &HA1, 7, 1)
        'fair
        Public LOOP_1_VID_DECODE As New stRegisterList("loop_1_vid_decode", &HA2, 0, 8)
        Public DTB_OUT As New stRegisterList("dtb_out", &HA3, 0, 8)
        Public PIN_VALUE As New stRegisterList("pin_value", &HA4, 0, 8)
        Public LOOP_1_CURR_RATIO As New stRegisterList("loop_1_curr_ratio", &HA5, 0, 8)
        Public LOOP_1_INPUT_I As New stRegisterList("loop_1_input_i", &HA6, 0, 8)
        Public V12_HIGH As New stRegisterList("v12_high", &HA7, 6, 1)
        Public V12_LOW As New stRegisterList("v12_low", &HA7, 7, 1)
        Public SVID_DATA_IN_BYTE As New stRegisterList("svid_data_in_byte", &HA8, 0, 8)
        'close
        Public USR_CRC As New stRegisterList("usr_crc", &HA9, 0, 8)
        Public PI_FAULT As New stRegisterList("pi_fault", &HAA, 5, 3)
        Public ADC_SADDR_2 As New stRegisterList("adc_saddr_2", &HAB, 0, 4)
        Public ADC_SADDR_1 As New stRegisterList("adc_saddr_1", &HAB, 4, 4)
        Public LOOP_1_I_STARTUP_REF_CODE As New stRegisterList("loop_1_i_startup_ref_code", &HAC, 0, 8)
        ''' <summary>
        ''' V12_FILT_LSB is the whole of &amp;HAD and V12_FILT_MSB covers bits 5–7 of &amp;HAE, so
        ''' the pair carries 8 + 3 = 11 bits between them.
        ''' </summary>
        Public V12_FILT_LSB As New stRegisterList("v12_filt_lsb", &HAD, 0, 8)
        Public V12_FILT_MSB As New stRegisterList("v12_filt_msb", &HAE, 5, 3)
        Public RO_FPGA1 As New stRegisterList("ro_fpga1", &HAF, 0, 8)
        'close
        Public RO_FPGA2 As New stRegisterList("ro_fpga2", &HB0, 0, 8)
        Public RO_FPGA3 As New stRegisterList("ro_fpga3", &HB1, 0, 8)
        Public RO_FPGA4 As New stRegisterList("ro_fpga4", &HB2, 0, 8)
        ''' <summary>
        ''' PXI_ADJ_CNT starts at bit 1 with width 7, which leaves bit 0 of &amp;HB3 without a
        ''' field.
        ''' </summary>
        Public PXI_ADJ_CNT As New stRegisterList("pxi_adj_cnt", &HB3, 1, 7)
        Public PXI_CODE_REF_LSB_MSB As New stRegisterList("pxi_code_ref_lsb_msb", &HB4, 0, 8)
        ''' <summary>
        ''' &amp;HB5 mixes three fields: PXI_CODE_REF_LSB_LSB at bit 0, LOOP_1_LL_SCALE at bits 1–3
        ''' and LOW_SPEED_ADC_VAL_LSB at bits 6–7.
        ''' </summary>
        Public PXI_CODE_REF_LSB_LSB As New stRegisterList("pxi_code_ref_lsb_lsb", &HB5, 0, 1)
        Public LOOP_1_LL_SCALE As New stRegisterList("loop_1_ll_scale", &HB5, 1, 3)
        ''' <summary>
        ''' LOW_SPEED_ADC_VAL_LSB takes the top two bits of &amp;HB5 and LOW_SPEED_ADC_VAL_MSB takes
        ''' the whole of &amp;HB6, giving 2 + 8 = 10 bits between them.
        ''' </summary>
        Public LOW_SPEED_ADC_VAL_LSB As New stRegisterList("low_speed_adc_val_lsb", &HB5, 6, 2)
        Public LOW_SPEED_ADC_VAL_MSB As New stRegisterList("low_speed_adc_val_msb", &HB6, 0, 8)
        Public TSENSE_UNFILT As New stRegisterList("tsense_unfilt", &HB7, 0, 8)
        Public LOOP_1_STATUS_WORD_U As New stRegisterList("loop_1_status_word_u", &HB8, 0, 8)
        Public LOOP_1_STATUS_WORD_L As New stRegisterList("loop_1_status_word_l", &HB9, 0, 8)
        ''' <summary>
        ''' &amp;HBA is the last read-only address and matches MtpReadOnlyEnd.
        ''' </summary>
        Public LOOP_1_CML_STATUS_BYTE As New stRegisterList("loop_1_cml_status_byte", &HBA, 0, 8)
        'close
        '-Registers accessed by SVID

        Public SILICON_VER As New stRegisterList("silicon_ver", &HFA, 0, 8)
        ''' <summary>
        ''' The user read-only block runs &amp;HFA to &amp;HFF as six consecutive whole-byte fields.
        ''' </summary>
        Public PRODUCT_ID As New stRegisterList("product_id", &HFB, 0, 8)
        Public MFR_ID_MAJ As New stRegisterList("mfr_id_maj", &HFC, 0, 8)
        Public MFR_ID_MIN As New stRegisterList("mfr_id_min", &HFD, 0, 8)
        'Is this read-only attribute 8 bit away?
        Public GPR_1_RO As New stRegisterList("gpr_1_ro", &HFE, 0, 8)
        Public GPR_2_RO As New stRegisterList("gpr_2_ro", &HFF, 0, 8)
        '}RegistersAccess by SVID
        '}Control Registers
        'Config Registers
        Public DELAY_OCP As New stRegisterList("delay_ocp", &H2D, 7, 1)
        ''' <summary>
        ''' &amp;H34 is assembled from several groups: VID_DECAY_MODE at bit 0, LOOP_1_C_COMP_OVP_EN
        ''' at bit 1 and LOOP_1_C_COMP_UVP_EN at bit 2, both under fault detection, and GPR_USR10 at
        ''' bits 3–7.
        ''' </summary>
        Public VID_DECAY_MODE As New stRegisterList("vid_decay_mode", &H34, 0, 1)
        Public ALWAYS_DECAY_DOWN As New stRegisterList("always_decay_down", &H42, 0, 1)
        ''' <summary>
        ''' &amp;H7C is built from fields in four groups: the three EN_HALF_DRV_PAD bits 0–2 here,
        ''' DONT_STOP_DAC at bit 3, DVID_ALERT_MODE at bit 4, and DONT_RESTART_GAMER_ON_0_V,
        ''' V12_CLEAR_REGISTER_ENABLE and EARLY_CLEAR_ENABLE at bits 5–7. A layout change for any of
        ''' them has to be checked against all the rest.
        ''' </summary>
        Public EN_HALF_DRV_PAD_1 As New stRegisterList("en_half_drv_pad_1", &H7C, 0, 1)
        Public EN_HALF_DRV_PAD_2 As New stRegisterList("en_half_drv_pad_2", &H7C, 1, 1)
        Public EN_HALF_DRV_PAD_3 As New stRegisterList("en_half_drv_pad_3", &H7C, 2, 1)
        Public LOOP_1_V_LIFT_ERR_TH As New stRegisterList("loop_1_v_lift_err_th", &H3B, 4, 3)
        Public LOOP_1_ERR_LTH As New stRegisterList("loop_1_err_lth", &H3C, 0, 4)
        Public LOOP_1_FC_HTH As New stRegisterList("loop_1_fc_hth", &H3C, 4, 4)
        Public LOOP_1_P_BOOST As New stRegisterList("loop_1_p_boost", &H3E, 1, 4)
        Public LOOP_1_FC_SLOPE_TH As New stRegisterList("loop_1_fc_slope_th", &H3E, 5, 3)
        Public LOOP_1_D_BOOST As New stRegisterList("loop_1_d_boost", &H3F, 0, 4)
        Public LOOP_1_DIODE_BRAKE As New stRegisterList("loop_1_diode_brake", &H40, 3, 1)
        Public LOOP_1_FC_SHAPE As New stRegisterList("loop_1_fc_shape", &H40, 5, 3)
        Public DB_DURATION As New stRegisterList("db_duration", &H4B, 5, 3)
        Public TRUNC_EN As New stRegisterList("trunc_en", &H4E, 0, 1)
        ''' <summary>
        ''' LOOPS_CONFIGURATION takes bits 6–7 of &amp;H1C. DUTYC_ISC (bits 0–3) and GPR_USR3 (bits
        ''' 4–5) complete the byte.
        ''' </summary>
        Public LOOPS_CONFIGURATION As New stRegisterList("loops_configuration", &H1C, 6, 2)
        Public EN_COMP_FULL_BIAS As New stRegisterList("en_comp_full_bias", &H36, 1, 1)
        Public SCALE_SPEED As New stRegisterList("scale_speed", &H79, 6, 1)
        Public ENABLE_SHORT_DETECT As New stRegisterList("enable_short_detect", &H7B, 0, 1)
        Public DONT_STOP_DAC As New stRegisterList("dont_stop_dac", &H7C, 3, 1)
        Public CURRENT_REPORT_RES As New stRegisterList("current_report_res", &H27, 0, 1)
        Public LOOP_1_I_GAIN As New stRegisterList("loop_1_i_gain", &H37, 0, 2)
        ''' <summary>
        ''' LOOP_1_ISCALE_LSB is the whole of &amp;H43, while LOOP_1_ISCALE_MSB is bits 3–7 of
        ''' &amp;H42, the lower address. The pair therefore spans 8 + 5 = 13 bits across two bytes
        ''' in reverse address order.
        ''' </summary>
        Public LOOP_1_ISCALE_LSB As New stRegisterList("loop_1_iscale_lsb", &H43, 0, 8)
        ''' <summary>
        ''' &amp;H18 is the first user-block address (MtpUserStart). The four SVID_* fields under
        ''' VID operating mode fill its remaining bits 1–7.
        ''' </summary>
        Public LOW_POWER_ON_DISABLE As New stRegisterList("low_power_on_disable", &H18, 0, 1)
        ''' <summary>
        ''' &amp;H19 repeats that layout for the SMB_* fields: bit 0 here, then 2 + 2 + 2 + 1 bits
        ''' from bit 1.
        ''' </summary>
        Public GPR_USR1 As New stRegisterList("gpr_usr1", &H19, 0, 1)
        ''' <summary>
        ''' GPR_USR2 is bit 0 of &amp;H1A. I2C_ADDRESS takes the other seven bits, from bit 1 with
        ''' width 7.
        ''' </summary>
        Public GPR_USR2 As New stRegisterList("gpr_usr2", &H1A, 0, 1)
        Public GPR_USR3 As New stRegisterList("gpr_usr3", &H1C, 4, 2)
        Public PWM_MOVING_AVG_EN As New stRegisterList("pwm_moving_avg_en", &H23, 1, 1)
        Public LOOP_1_P_ACTIVE_REGISTER As New stRegisterList("loop_1_p_active_register", &H2D, 3, 2)
        Public GPR_USR5 As New stRegisterList("gpr_usr5", &H2D, 5, 2)
        Public GPR_USR7 As New stRegisterList("gpr_usr7", &H2E, 3, 5)
        Public GPR_USR8 As New stRegisterList("gpr_usr8", &H32, 1, 2)
        Public PS4_SINGLE_MULTI_OUT_REG As New stRegisterList("ps4_single_multi_out_reg", &H33, 4, 1)
        Public GPR_USR10 As New stRegisterList("gpr_usr10", &H34, 3, 5)
        Public GPR_USR11 As New stRegisterList("gpr_usr11", &H36, 0, 1)
        Public GPR_USR12 As New stRegisterList("gpr_usr12", &H3B, 7, 1)
        Public GPR_USR13 As New stRegisterList("gpr_usr13", &H3D, 2, 1)
        Public GPR_USR14 As New stRegisterList("gpr_usr14", &H3E, 0, 1)
        Public GPR_USR15 As New stRegisterList("gpr_usr15", &H3F, 4, 4)
        Public ATA_REG_1 As New stRegisterList("ata_reg_1", &H40, 0, 1)
        Public LOOP_1_HALF_Q As New stRegisterList("loop_1_half_q", &H40, 2, 1)
        Public ATA_REG_2 As New stRegisterList("ata_reg_2", &H41, 0, 3)
        Public GPR_USR16 As New stRegisterList("gpr_usr16", &H41, 3, 1)
        Public LOOP_1_ISCALE_MSB As New stRegisterList("loop_1_iscale_msb", &H42, 3, 5)
        Public POPULATED_CHECK_NVM As New stRegisterList("populated_check_nvm", &H44, 0, 1)
        Public GPR_USR18 As New stRegisterList("gpr_usr18", &H44, 5, 3)
        Public SW_CAP_FREQ_SEL As New stRegisterList("sw_cap_freq_sel", &H4B, 4, 1)
        Public GPR_USR19 As New stRegisterList("gpr_usr19", &H4C, 0, 8)
        Public GPR_USR20 As New stRegisterList("gpr_usr20", &H4D, 0, 8)
        ''' <summary>
        ''' TSENSE_GAIN_ADJUST fills bits 1–7 of &amp;H4E next to TRUNC_EN at bit 0. &amp;H4E is the
        ''' last user-block address and matches MtpUserEnd.
        ''' </summary>
        Public TSENSE_GAIN_ADJUST As New stRegisterList("tsense_gain_adjust", &H4E, 1, 7)
        ''' <summary>
        ''' &amp;H70 starts the manufacturer block (MtpMfrStart). GPR_MFR1, ADDR_16_MODE and
        ''' CS_AAF_CK_RATE cover bits 0–3, and DECAY_ERROR_CHECK_MODE and DECAY_DELAY, declared
        ''' later, cover bits 4–7.
        ''' </summary>
        Public GPR_MFR1 As New stRegisterList("gpr_mfr1", &H70, 0, 2)
        Public ADDR_16_MODE As New stRegisterList("addr_16_mode", &H70, 2, 1)
        Public CS_AAF_CK_RATE As New stRegisterList("cs_aaf_ck_rate", &H70, 3, 1)  'C-
        ''' <summary>
        ''' &amp;H71 is divided among six fields from different groups: LOOP_1_MANUAL_VID_LSB at bit
        ''' 0, LOOP_1_PS_GAMER_ENABLE at bit 1, LOOP_1_MANUAL_GAMER_PS at bits 2–3,
        ''' LOOP_1_MANUAL_LL_SCALE at bits 4–5, GPR_MFR2 at bit 6 and LOOP_1_MANUAL_TYPE at bit 7.
        ''' </summary>
        Public LOOP_1_MANUAL_VID_LSB As New stRegisterList("loop_1_manual_vid_lsb", &H71, 0, 1)     'C-
        Public LOOP_1_PS_GAMER_ENABLE As New stRegisterList("loop_1_ps_gamer_enable", &H71, 1, 1)   'C-
        Public LOOP_1_MANUAL_GAMER_PS As New stRegisterList("loop_1_manual_gamer_ps", &H71, 2, 2)   'C-
        Public GPR_MFR2 As New stRegisterList("gpr_mfr2", &H71, 6, 1)
        ''' <summary>
        ''' &amp;H73 has one enable per bit. V12_HIGH_EN (bit 0) and V12_LOW_EN (bit 3) are here,
        ''' and the other six are in the fault detection group.
        ''' </summary>
        Public V12_HIGH_EN As New stRegisterList("v12_high_en", &H73, 0, 1)
        Public V12_LOW_EN As New stRegisterList("v12_low_en", &H73, 3, 1)
        ''' <summary>
        ''' PSI_OUTPUT_VAL_CNT takes 5 bits, so 0 to 31, and the three single-bit clock flags fill
        ''' &amp;H76 up to bit 7.
        ''' </summary>
        Public PSI_OUTPUT_VAL_CNT As New stRegisterList("psi_output_val_cnt", &H76, 0, 5)
        Public LEAVE_OTP_CLOCK_EN As New stRegisterList("leave_otp_clock_en", &H76, 5, 1)
        Public OTP_CLOCK_EN As New stRegisterList("otp_clock_en", &H76, 6, 1)                'C-
        Public TRIM_CLOCK_EN As New stRegisterList("trim_clock_en", &H76, 7, 1)
        ''' <summary>
        ''' GPR_MFR5 is bits 0–5 of &amp;H77. LOOP_1_LOCK_VID and LOOP_1_VR_READY_0V take bits 6 and
        ''' 7.
        ''' </summary>
        Public GPR_MFR5 As New stRegisterList("gpr_mfr5", &H77, 0, 6)
        Public LOOP_1_CONFIG_CHIP_ENABLE As New stRegisterList("loop_1_config_chip_enable", &H78, 0, 2)
        Public RST_IS_NULL As New stRegisterList("rst_is_null", &H78, 2, 1)
        Public GPR_MFR6 As New stRegisterList("gpr_mfr6", &H78, 3, 5)
        Public GPR_MFR10 As New stRegisterList("gpr_mfr10", &H79, 3, 1)
        Public V3_LPS_DISABLE As New stRegisterList("v3_lps_disable", &H7A, 1, 1)
        Public LOOP_1_MANUAL_PS As New stRegisterList("loop_1_manual_ps", &H7A, 3, 2)
        Public GPR_MFR7 As New stRegisterList("gpr_mfr7", &H7A, 7, 1)
        Public PS3_SLOW_CLK_DISABLE As New stRegisterList("ps3_slow_clk_disable", &H7B, 1, 1)
        Public GPR_MFR8 As New stRegisterList("gpr_mfr8", &H7B, 3, 1)
        Public V_1P8_PAD As New stRegisterList("v_1p8_pad", &H7B, 4, 1)
        Public LOOP_1_SAMPLE_VALUE As New stRegisterList("loop_1_sample_value", &H7D, 0, 4)
        Public PAD_OUTPUT_MODE As New stRegisterList("pad_output_mode", &H7D, 4, 2)
        Public GPR_MFR9 As New stRegisterList("gpr_mfr9", &H7D, 6, 2)
        ''' <summary>
        ''' &amp;H7E is the last manufacturer-block address and matches MtpMfrEnd.
        ''' </summary>
        Public ECO_MFR1 As New stRegisterList("eco_mfr1", &H7E, 0, 8)   'CL
        '}Config Registers
        'Otp Commands

        Public OTP_COMMAND As New stRegisterList("otp_command", &HD0, 0, 8)
        ''' <summary>
        ''' OTP_COMMAND at &amp;HD0, just above, opens the read-write block (MtpReadWriteStart).
        ''' &amp;HD1 then holds seven single-bit fields at bits 0 to 6.
        ''' </summary>
        Public OSC_TRIM_EN As New stRegisterList("osc_trim_en", &HD1, 0, 1)
        Public REF_CLOCK_EN As New stRegisterList("ref_clock_en", &HD1, 1, 1)
        Public TEST_RST_IS_NULL As New stRegisterList("test_rst_is_null", &HD1, 2, 1)
        Public IS_INPUT_NULL As New stRegisterList("is_input_null", &HD1, 3, 1)
        Public IS_OUTPUT_NULL As New stRegisterList("is_output_null", &HD1, 4, 1)
        Public GET_VADC_OFFSET As New stRegisterList("get_vadc_offset", &HD1, 5, 1)
        Public LOOP_1_AFE_TRIM_EN As New stRegisterList("loop_1_afe_trim_en", &HD1, 6, 1)
        ''' <summary>
        ''' VID_PROGRAM fills &amp;HD2 and VID_PROGRAM_8 is bit 7 of &amp;HD3. As with the other
        ''' split values, they are declared as two separate fields.
        ''' </summary>
        Public VID_PROGRAM As New stRegisterList("vid_program", &HD2, 0, 8)
        Public LOOP_1_VID_DIRECT As New stRegisterList("loop_1_vid_direct", &HD3, 0, 1)
        Public STOP_FREQ_LOOP As New stRegisterList("stop_freq_loop", &HD3, 1, 1)
        Public PIN_VDEC_BYPASS As New stRegisterList("pin_vdec_bypass", &HD3, 2, 1)
        Public PIN_VDEC_TRANS_BYPASS As New stRegisterList("pin_vdec_trans_bypass", &HD3, 3, 1)
        Public CS_AAF_EN_LOOP1 As New stRegisterList("cs_aaf_en_loop1", &HD3, 4, 1)
        Public VID_PROGRAM_8 As New stRegisterList("vid_program_8", &HD3, 7, 1)
        Public REDUCE_CLOCK_DTB As New stRegisterList("reduce_clock_dtb", &HD4, 0, 1)
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", &HD4, 1, 1)
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", &HD4, 2, 6)
        ''' <summary>
        ''' &amp;HD6 and &amp;HD7 share one shape: a 2-bit mode in bits 0–1 and a 6-bit value in
        ''' bits 2–7, which gives 0 to 63.
        ''' </summary>
        Public DFT_MODE_1 As New stRegisterList("dft_mode_1", &HD6, 0, 2)
        Public DFT_VALUE As New stRegisterList("dft_value", &HD6, 2, 6)
        Public DFT_MODE_2 As New stRegisterList("dft_mode_2", &HD7, 0, 2)
        Public DFT_OD As New stRegisterList("dft_od", &HD7, 2, 6)
        Public ANALOG_TB_EN As New stRegisterList("analog_tb_en", &HD8, 0, 1)
        Public ANALOG_MUX_SEL As New stRegisterList("analog_mux_sel", &HD8, 1, 2)
        Public ANALOG_TB_SEL As New stRegisterList("analog_tb_sel", &HD8, 3, 5)
        Public ATTEN_VBAL As New stRegisterList("atten_vbal", &HD9, 0, 1)
        Public ICCQ_SCAN_MODE_EN As New stRegisterList("iccq_scan_mode_en", &HD9, 1, 1)
        Public HSADC_EXT_CLK As New stRegisterList("hsadc_ext_clk", &HD9, 2, 1)
        Public LSADC_EXT_CLK As New stRegisterList("lsadc_ext_clk", &HD9, 3, 1)
        ''' <summary>
        ''' &amp;HD9 has eight single-bit fields, one for each bit from 0 to 7.
        ''' </summary>
        Public SOFT_RESET As New stRegisterList("soft_reset", &HD9, 4, 1)
        Public SCAN_MODE_EN As New stRegisterList("scan_mode_en", &HD9, 5, 1)
        Public FORCE_OTP_LOADED As New stRegisterList("force_otp_loaded", &HD9, 6, 1)
        Public DIGITAL_TB_MODE As New stRegisterList("digital_tb_mode", &HD9, 7, 1)
        Public DIGITAL_TB_SEL As New stRegisterList("digital_tb_sel", &HDA, 0, 8)
        Public ANALOG_TEST_CTRL_A As New stRegisterList("analog_test_ctrl_a", &HDB, 0, 8)
        Public ANALOG_TEST_CTRL_B As New stRegisterList("analog_test_ctrl_b", &HDC, 0, 8)
        Public ANALOG_TEST_CTRL_C As New stRegisterList("analog_test_ctrl_c", &HDD, 0, 8)
        Public TEST_5_100_UA As New stRegisterList("test_5_100_ua", &HDE, 0, 1)
        Public TEST_TSEN_ELEM_GAIN As New stRegisterList("test_tsen_elem_gain", &HDE, 1, 1)
        Public TEST_5UA_REF As New stRegisterList("test_5ua_ref", &HDE, 2, 2)
        Public TEST_SUBTRACTION_REF As New stRegisterList("test_subtraction_ref", &HDE, 4, 4)
        Public PWR_DN_A As New stRegisterList("pwr_dn_a", &HDF, 0, 8)
        Public PWR_DN_B As New stRegisterList("pwr_dn_b", &HE0, 0, 8)
        Public LOOP_1_MFR_STATUS_CLEAR As New stRegisterList("loop_1_mfr_status_clear", &HE1, 0, 1)
        Public LOOP_1_TEMP_STATUS_CLEAR As New stRegisterList("loop_1_temp_status_clear", &HE1, 2, 1)
        Public LOOP_1_STATUS_CLEAR As New stRegisterList("loop_1_status_clear", &HE1, 4, 1)
        Public LOOP_1_CLEAR_STICKY_CODES As New stRegisterList("loop_1_clear_sticky_codes", &HE1, 6, 1)
        Public LOOP_1_FORCE_PWR_GOOD As New stRegisterList("loop_1_force_pwr_good", &HE2, 0, 1)
        Public PREVENT_OTP_READ As New stRegisterList("prevent_otp_read", &HE2, 2, 1)
        Public PXI_SEL As New stRegisterList("pxi_sel", &HE2, 6, 2)
        Public TURN_ON_SRC_1 As New stRegisterList("turn_on_src_1", &HE3, 0, 1)
        Public TURN_ON_SRC_2 As New stRegisterList("turn_on_src_2", &HE3, 1, 1)
        Public VERR_ADC_RATE As New stRegisterList("verr_adc_rate", &HE3, 2, 2)
        Public DITHER_CLOCK_RATE As New stRegisterList("dither_clock_rate", &HE3, 4, 3)
        Public DITHER_ENABLE As New stRegisterList("dither_enable", &HE3, 7, 1)
        Public HIGH_SIZE As New stRegisterList("high_size", &HE4, 0, 4)
        Public LOW_SIZE As New stRegisterList("low_size", &HE4, 4, 4)
        ''' <summary>
        ''' IR_LOCK is bit 7 of &amp;HE6. The &amp;HE5 fields I2C_LOCK, ADDRESS_LOCK and VMAX_LOCK
        ''' are declared under VID control, even though they sit in this read-write range.
        ''' </summary>
        Public IR_LOCK As New stRegisterList("ir_lock", &HE6, 7, 1)
        Public LOOP_1_FORCE_DC As New stRegisterList("loop_1_force_dc", &HE7, 0, 1)
        ''' <summary>
        ''' PROG_DC spans bits 2–7 of &amp;HE7, which leaves bit 1 between it and LOOP_1_FORCE_DC
        ''' without a field.
        ''' </summary>
        Public PROG_DC As New stRegisterList("prog_dc", &HE7, 2, 6)
        Public OTP_CRC_BYTE As New stRegisterList("otp_crc_byte", &HE8, 0, 8)
        Public RW_FPGA1 As New stRegisterList("rw_fpga1", &HE9, 0, 8)
        Public RW_FPGA2 As New stRegisterList("rw_fpga2", &HEA, 0, 8)
        Public RW_FPGA3 As New stRegisterList("rw_fpga3", &HEB, 0, 8)
        Public RW_FPGA4 As New stRegisterList("rw_fpga4", &HEC, 0, 8)
        Public RW_FPGA5 As New stRegisterList("rw_fpga5", &HED, 0, 8)
        Public RW_FPGA6 As New stRegisterList("rw_fpga6", &HEE, 0, 8)
        Public RW_FPGA7 As New stRegisterList("rw_fpga7", &HEF, 0, 8)
        Public RW_FPGA8 As New stRegisterList("rw_fpga8", &HF0, 0, 8)
        Public COUNTER_OFFSET_REG As New stRegisterList("counter_offset_reg", &HF1, 0, 8)
        ''' <summary>
        ''' &amp;HF2 mixes groups: CLEAR_PHASE_FAULTS at bit 1 and RLL_OVERRIDE at bit 2 here, and
        ''' LOOP_1_RLL at bits 3–7 under VID control.
        ''' </summary>
        Public CLEAR_PHASE_FAULTS As New stRegisterList("clear_phase_faults", &HF2, 1, 1)
        Public RLL_OVERRIDE As New stRegisterList("rll_override", &HF2, 2, 1)
        ''' <summary>
        ''' &amp;HF5 and &amp;HF6 are the last read-write addresses, and &amp;HF6 matches
        ''' MtpReadWriteEnd.
        ''' </summary>
        Public TRIM_TRY_PASSWORD_LSB As New stRegisterList("trim_try_password_lsb", &HF5, 0, 8)  'CL
        Public TRIM_TRY_PASSWORD_MSB As New stRegisterList("trim_try_password_msb", &HF6, 0, 8)  'CL
        '}Otp Commands
        'VID control
        'VID state machine
        Public PWM_EN_ATS As New stRegisterList("pwm_en_ats", &H2E, 1, 1)
        ''' <summary>
        ''' This group draws fields from the user, manufacturer and read-write blocks alike. The
        ''' block a field belongs to follows from its address compared with the Mtp bounds, not from
        ''' where it is declared.
        ''' </summary>
        Public LOOP_1_DVID_DELAY As New stRegisterList("loop_1_dvid_delay", &H1F, 0, 4)
        Public ALERT_ON_SLEW_RATE_MODE As New stRegisterList("alert_on_slew_rate_mode", &H23, 0, 1)
        Public LOOP_1_SR_SLOW As New stRegisterList("loop_1_sr_slow", &H25, 0, 2)
        Public REDUCE_DVID_SPEED_BY_10X As New stRegisterList("reduce_dvid_speed_by_10x", &H29, 0, 1)
        Public DVID_BB_DELAY As New stRegisterList("dvid_bb_delay", &H2C, 6, 2)
        ''' <summary>
        ''' LOOP_1_C_UP and LOOP_1_C_DOWN are whole bytes at &amp;H45 and &amp;H46. &amp;H47 is
        ''' split 4 + 4 between LOOP_1_LL_BW and LOOP_1_SR_FAST.
        ''' </summary>
        Public LOOP_1_C_UP As New stRegisterList("loop_1_c_up", &H45, 0, 8)
        Public LOOP_1_C_DOWN As New stRegisterList("loop_1_c_down", &H46, 0, 8)
        Public LOOP_1_LL_BW As New stRegisterList("loop_1_ll_bw", &H47, 0, 4)
        Public LOOP_1_SR_FAST As New stRegisterList("loop_1_sr_fast", &H47, 4, 4)
        Public DVID_ALERT_MODE As New stRegisterList("dvid_alert_mode", &H7C, 4, 1)
        'Fault Detection
        Public PI_FAULT_EN As New stRegisterList("pi_fault_en", &H4A, 4, 2)
        Public VCPU_LOW_EN As New stRegisterList("vcpu_low_en", &H73, 1, 1)
        Public OC_EN As New stRegisterList("oc_en", &H73, 2, 1)
        Public V3_LOW_EN As New stRegisterList("v3_low_en", &H73, 4, 1)
        Public VCPU_HIGH_EN As New stRegisterList("vcpu_high_en", &H73, 5, 1)
        Public DRIVER_FAULT_EN As New stRegisterList("driver_fault_en", &H73, 6, 1)
        Public OTP_EN As New stRegisterList("otp_en", &H73, 7, 1)
        Public LOOP_1_ICC_MAX As New stRegisterList("loop_1_icc_max", &H1D, 0, 8)
        ''' <summary>
        ''' &amp;H2A holds TEMP_MAX in bits 0–5 and OCP_MODE in bits 6–7. &amp;H2B likewise pairs
        ''' OVP_THRESH in bits 0–2 with LOOP_1_OCP_THR in bits 3–7.
        ''' </summary>
        Public OCP_MODE As New stRegisterList("ocp_mode", &H2A, 6, 2)
        Public LOOP_1_OCP_THR As New stRegisterList("loop_1_ocp_thr", &H2B, 3, 5)
        Public LOOP_1_SLOW_IPH_MAX As New stRegisterList("loop_1_slow_iph_max", &H37, 3, 5)
        ''' <summary>
        ''' TSENSE_METHOD takes bits 6–7 of &amp;H4A. The rest of that byte is BYPASS_POLE2 (bit 0),
        ''' LOOP_1_MIN_PULSE_WIDTH (bits 1–3) and PI_FAULT_EN (bits 4–5).
        ''' </summary>
        Public TSENSE_METHOD As New stRegisterList("tsense_method", &H4A, 6, 2)
        Public OVTP_THRESH As New stRegisterList("ovtp_thresh", &H29, 3, 5)
        Public TEMP_MAX As New stRegisterList("temp_max", &H2A, 0, 6)
        Public OVP_THRESH As New stRegisterList("ovp_thresh", &H2B, 0, 3)
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", &H2F, 2, 1)
        Public LOOP_1_C_COMP_OVP_EN As New stRegisterList("loop_1_c_comp_ovp_en", &H34, 1, 1)
        Public DISABLE_VCPU_HIGH_WITH_NO_V12 As New stRegisterList("disable_vcpu_high_with_no_v12", &H3D, 0, 1)
        Public EN_OVP_ON_DISABLE As New stRegisterList("en_ovp_on_disable", &H3D, 3, 1)
        Public FIX_OVP_THRESH As New stRegisterList("fix_ovp_thresh", &H79, 4, 2)
        Public LOOP_1_C_COMP_UVP_EN As New stRegisterList("loop_1_c_comp_uvp_en", &H34, 2, 1)
        Public AVP_EN_4UVP_LOOP_1 As New stRegisterList("avp_en_4uvp_loop_1", &H37, 2, 1)
        Public UVP_THRESH As New stRegisterList("uvp_thresh", &H41, 5, 3)
        Public DISABLE_VCPU_LOW_ON_START_UP As New stRegisterList("disable_vcpu_low_on_start_up", &H7B, 5, 1)
        ''' <summary>
        ''' VIN_UV_HTH and VIN_UV_LTH are full bytes at &amp;H30 and &amp;H31, each ranging from 0
        ''' to 255.
        ''' </summary>
        Public VIN_UV_HTH As New stRegisterList("vin_uv_hth", &H30, 0, 8)
        Public VIN_UV_LTH As New stRegisterList("vin_uv_lth", &H31, 0, 8)
        Public VIN_DIV_MODE As New stRegisterList("vin_div_mode", &H3D, 1, 1)
        Public I2C_HIGH_SPEED_MODE As New stRegisterList("i2c_high_speed_mode", &H35, 0, 1)	'  {Address}
        ''' <summary>
        ''' With 7 bits, I2C_ADDRESS runs from 0 to 127.
        ''' </summary>
        Public I2C_ADDRESS As New stRegisterList("i2c_address", &H1A, 1, 7)
        Public LOOP_1_SVID_LOCAL_ADDR As New stRegisterList("loop_1_svid_local_addr", &H1B, 0, 4)
        Public I2C_TAKE_ADDR_FROM_EXT As New stRegisterList("i2c_take_addr_from_ext", &H26, 0, 1)
        Public SVID_TAKE_ADDR_FROM_EXT As New stRegisterList("svid_take_addr_from_ext", &H26, 1, 1)
        ''' <summary>
        ''' &amp;HE5 bits 5, 6 and 7 are VMAX_LOCK, I2C_LOCK and ADDRESS_LOCK.
        ''' </summary>
        Public I2C_LOCK As New stRegisterList("i2c_lock", &HE5, 6, 1)
        Public ADDRESS_LOCK As New stRegisterList("address_lock", &HE5, 7, 1)      '	{Program VID}}

        Public AUTO_ALERT As New stRegisterList("auto_alert", &H2E, 2, 1)
        ''' <summary>
        ''' &amp;H32 is made of GPR_USR8 (bits 1–2) and five VR125 fields at bit 0, bits 3–4, bit 5,
        ''' bit 6 and bit 7.
        ''' </summary>
        Public VR125_ALERT_ON_STARTUP_REG As New stRegisterList("vr125_alert_on_startup_reg", &H32, 0, 1)      'C-
        ''' <summary>
        ''' &amp;H33 gathers LOOP_1_START_MIN_PULSE_WIDTH (bits 0–2), PS4_DVID_OR_DECAY_REG (3),
        ''' PS4_SINGLE_MULTI_OUT_REG (4), PS4_ENABLE_REG (5), VR126_MODE_REG (6) and ALERT_ON_0V_REG
        ''' (7).
        ''' </summary>
        Public ALERT_ON_0V_REG As New stRegisterList("alert_on_0v_reg", &H33, 7, 1)
        Public DECAY_ALERT_MODE As New stRegisterList("decay_alert_mode", &H41, 4, 1)
        Public DECAY_ERROR_CHECK_MODE As New stRegisterList("decay_error_check_mode", &H70, 4, 1)
        Public DECAY_DELAY As New stRegisterList("decay_delay", &H70, 5, 3)
        Public VR125_VBOOT_VALUE_REG As New stRegisterList("vr125_vboot_value_reg", &H32, 3, 2)  'C-
        Public VR125_TRANSLATE_REG As New stRegisterList("vr125_translate_reg", &H32, 5, 1)  'C-
        Public VR125_SERVER_BW As New stRegisterList("vr125_server_bw", &H32, 6, 1)  'C-
        Public PS4_DVID_OR_DECAY_REG As New stRegisterList("ps4_dvid_or_decay_reg", &H33, 3, 1)
        Public PS4_ENABLE_REG As New stRegisterList("ps4_enable_reg", &H33, 5, 1)
        Public CLEAR_GAMER_WITH_0_V_ENABLE As New stRegisterList("clear_gamer_with_0_v_enable", &H35, 1, 1)  'CL
        Public TIMEOUT_VALUE As New stRegisterList("timeout_value", &H74, 0, 8)
        Public LOOP_1_VOUTMAX As New stRegisterList("loop_1_VoutMax", &H75, 0, 8)
        Public LOOP_1_LOCK_VID As New stRegisterList("loop_1_lock_vid", &H77, 6, 1)
        Public LOOP_1_VR_READY_0V As New stRegisterList("loop_1_vr_ready_0v", &H77, 7, 1)
        Public DISABLE_PS_IN_DVID As New stRegisterList("disable_ps_in_dvid", &H79, 7, 1)
        Public SLOW_END_DVID_ENABLE As New stRegisterList("slow_end_dvid_enable", &H7A, 0, 1)
        Public HYST_ENABLE As New stRegisterList("hyst_enable", &H7B, 6, 1)
        Public SVID_POWER_STATE_READ_MODE As New stRegisterList("svid_power_state_read_mode", &H7B, 7, 1)
        Public V12_CLEAR_REGISTER_ENABLE As New stRegisterList("v12_clear_register_enable", &H7C, 6, 1)
        Public EARLY_CLEAR_ENABLE As New stRegisterList("early_clear_enable", &H7C, 7, 1)
        Public VR125_MODE_NVM_REG As New stRegisterList("vr125_mode_nvm_reg", &H32, 7, 1)  'C-
        Public VR126_MODE_REG As New stRegisterList("vr126_mode_reg", &H33, 6, 1)
        ''' <summary>
        ''' LOOP_1_LL_REG is a full byte at &amp;H24, inside the user block.
        ''' </summary>
        Public LOOP_1_LL_REG As New stRegisterList("loop_1_ll_reg", &H24, 0, 8)
        Public LOOP_1_LL_EN As New stRegisterList("loop_1_ll_en", &H2E, 0, 1)
        Public LOADLINE_TRIM As New stRegisterList("loadline_trim", &H4B, 0, 4)
        Public LOOP_1_MANUAL_LL_SCALE As New stRegisterList("loop_1_manual_ll_scale", &H71, 4, 2)  'C-
        Public LOOP_1_RLL As New stRegisterList("loop_1_rll", &HF2, 3, 5)  'CL
        ''' <summary>
        ''' LOOP_1_VMAX takes bits 4–7 of &amp;H1B, above LOOP_1_SVID_LOCAL_ADDR in bits 0–3.
        ''' </summary>
        Public LOOP_1_VMAX As New stRegisterList("loop_1_vmax", &H1B, 4, 4)
        Public LOOP_1_MANUAL_TYPE As New stRegisterList("loop_1_manual_type", &H71, 7, 1)  'C-
        Public LOOP_1_MANUAL_VID As New stRegisterList("loop_1_manual_vid", &H72, 0, 8)  'C-
        Public LOOP_1_PS_OVERRIDE As New stRegisterList("loop_1_ps_override", &H7A, 2, 1)
        Public DONT_RESTART_GAMER_ON_0_V As New stRegisterList("dont_restart_gamer_on_0_v", &H7C, 5, 1)  'CL
        Public VMAX_LOCK As New stRegisterList("vmax_lock", &HE5, 5, 1)


        'VID operating mode
        Public SVID_GLITCH_EATER_DEL As New stRegisterList("svid_glitch_eater_del", &H18, 1, 2)
        Public SVID_DEL_SKEW As New stRegisterList("svid_del_skew", &H18, 3, 2)
        Public SVID_FILTER_CORNER As New stRegisterList("svid_filter_corner", &H18, 5, 2)
        Public SVID_TCO_DELAY_MODE As New stRegisterList("svid_tco_delay_mode", &H18, 7, 1)
        Public SMB_GLITCH_EATER_DEL As New stRegisterList("smb_glitch_eater_del", &H19, 1, 2)
        Public SMB_DEL_SKEW As New stRegisterList("smb_del_skew", &H19, 3, 2)
        Public SMB_FILTER_CORNER As New stRegisterList("smb_filter_corner", &H19, 5, 2)
        Public SMB_TCO_DELAY_MODE As New stRegisterList("smb_tco_delay_mode", &H19, 7, 1)  '}VID operating mode
        '}VID control
        'Corrections
        Public LOOP_1_VID_OFFSET As New stRegisterList("loop_1_vid_offset", &H22, 0, 4)
        ''' <summary>
        ''' &amp;H22 is split 4 + 4 between LOOP_1_VID_OFFSET and LOOP_1_DUTYC_ADJ.
        ''' </summary>
        Public LOOP_1_DUTYC_ADJ As New stRegisterList("loop_1_dutyc_adj", &H22, 4, 4)
        ''' <summary>
        ''' &amp;H2F is shared with the control path and fault groups: LOOP_1_LOW_PBAL_EN at bit 0,
        ''' LOOP_1_KI_BW at bit 1, VCPU_HIGH_RELEASE_EN at bit 2 and LOOP_1_CURRENT_OFFSET at bits
        ''' 3–7.
        ''' </summary>
        Public LOOP_1_CURRENT_OFFSET As New stRegisterList("loop_1_current_offset", &H2F, 3, 5)
        ''' <summary>
        ''' LOOP_1_TEMP_OFFSET takes bits 2–7 of &amp;H36, above GPR_USR11 (bit 0) and
        ''' EN_COMP_FULL_BIAS (bit 1).
        ''' </summary>
        Public LOOP_1_TEMP_OFFSET As New stRegisterList("loop_1_temp_offset", &H36, 2, 6)
        Public LOOP_1_IIN_FIXED_OFFSET As New stRegisterList("loop_1_iin_fixed_offset", &H48, 0, 4)
        Public LOOP_1_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_1_iin_per_phase_offset", &H48, 4, 4)
        Public LOOP_1_VOUT_OFFSET As New stRegisterList("loop_1_vout_offset", &H49, 0, 8)
        'Control path
        Public PH1_GAIN As New stRegisterList("ph1_gain", &H20, 4, 4)
        ''' <summary>
        ''' PH1_GAIN is the upper nibble of &amp;H20, with LOOP_1_PHASE2_DELTA in the lower one.
        ''' PH2_GAIN and PH3_GAIN split &amp;H21 the same way.
        ''' </summary>
        Public PH2_GAIN As New stRegisterList("ph2_gain", &H21, 0, 4)
        Public PH3_GAIN As New stRegisterList("ph3_gain", &H21, 4, 4)
        Public LOOP_1_LOW_PBAL_EN As New stRegisterList("loop_1_low_pbal_en", &H2F, 0, 1)
        Public PI_SCALE_FACTOR As New stRegisterList("pi_scale_factor", &H42, 1, 2)
        ''' <summary>
        ''' LOOP_1_KP, LOOP_1_KI and LOOP_1_KD each take bits 2–7 of the consecutive addresses
        ''' &amp;H25 to &amp;H27, which is 6 bits or 0 to 63. The low two bits of those bytes hold
        ''' LOOP_1_SR_SLOW, the two take-address-from-ext bits, and CURRENT_REPORT_RES with
        ''' LOOP_1_PHASE_MULT.
        ''' </summary>
        Public LOOP_1_KP As New stRegisterList("loop_1_kp", &H25, 2, 6)
        Public LOOP_1_KI As New stRegisterList("loop_1_ki", &H26, 2, 6)
        Public LOOP_1_KD As New stRegisterList("loop_1_kd", &H27, 2, 6)
        Public LOOP_1_KPOLE1 As New stRegisterList("loop_1_kpole1", &H28, 0, 4)
        Public LOOP_1_KPOLE2 As New stRegisterList("loop_1_kpole2", &H28, 4, 4)
        Public LOOP_1_KI_BW As New stRegisterList("loop_1_ki_bw", &H2F, 1, 1)
        Public LOOP_1_KPOLE0 As New stRegisterList("loop_1_kpole0", &H40, 1, 1)
        Public BYPASS_POLE2 As New stRegisterList("bypass_pole2", &H4A, 0, 1)
        Public VR_HOT_MODE As New stRegisterList("vr_hot_mode", &H29, 1, 2)
        Public PSI_PIN_MODE As New stRegisterList("psi_pin_mode", &H3D, 4, 4)
        Public ENAB_VID_C_D_PULLUP As New stRegisterList("enab_vid_c_d_pullup", &H7A, 5, 1)
        Public ENAB_VID_A_PULLUP As New stRegisterList("enab_vid_a_pullup", &H7A, 6, 1)
        'Duty Cycle Control
        Public DUTYC_ISC As New stRegisterList("dutyc_isc", &H1C, 0, 4)
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", &H1F, 4, 4)
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", &H20, 0, 4)
        'Phase Shedding
        Public LOOP_1_DE_THRESH As New stRegisterList("loop_1_de_thresh", &H2C, 0, 3)
        ''' <summary>
        ''' &amp;H2C is split 3 + 3 + 2: LOOP_1_DE_THRESH at bits 0–2, LOOP_1_DE_PW at bits 3–5 and
        ''' DVID_BB_DELAY at bits 6–7.
        ''' </summary>
        Public LOOP_1_DE_PW As New stRegisterList("loop_1_de_pw", &H2C, 3, 3)
        ''' <summary>
        ''' LOOP_1_P_ACTIVE_PSI, LOOP_1_P_ACTIVE_MIN and LOOP_1_AUTO_PS_MODE take bits 0–2 of
        ''' &amp;H2D. LOOP_1_P_ACTIVE_REGISTER (3–4), GPR_USR5 (5–6) and DELAY_OCP (7) complete the
        ''' byte.
        ''' </summary>
        Public LOOP_1_P_ACTIVE_PSI As New stRegisterList("loop_1_p_active_psi", &H2D, 0, 1)
        Public LOOP_1_P_ACTIVE_MIN As New stRegisterList("loop_1_p_active_min", &H2D, 1, 1)
        Public LOOP_1_AUTO_PS_MODE As New stRegisterList("loop_1_auto_ps_mode", &H2D, 2, 1)
        ''' <summary>
        ''' LOOP_1_NI_THRESH spans bits 2–7 of &amp;H35, next to I2C_HIGH_SPEED_MODE (bit 0) and
        ''' CLEAR_GAMER_WITH_0_V_ENABLE (bit 1).
        ''' </summary>
        Public LOOP_1_NI_THRESH As New stRegisterList("loop_1_ni_thresh", &H35, 2, 6)
        'Mechanical Switches
        Public LOOP_1_LE_TH As New stRegisterList("loop_1_le_th", &H3B, 0, 4)
        Public PS3_ISENSE_SHUTDOWN_DISABLE As New stRegisterList("ps3_isense_shutdown_disable", &H40, 4, 1)
        ''' <summary>
        ''' LOOP_1_OFF_TIME_ADJ covers bits 1–4 of &amp;H44, between POPULATED_CHECK_NVM at bit 0
        ''' and GPR_USR18 at bits 5–7.
        ''' </summary>
        Public LOOP_1_OFF_TIME_ADJ As New stRegisterList("loop_1_off_time_adj", &H44, 1, 4)
        'Power Saving Mode
        Public LSADC_SHUTDOWN_IN_PS4 As New stRegisterList("lsadc_shutdown_in_ps4", &H79, 0, 1)
        Public PS3_DELAY_TIME As New stRegisterList("ps3_delay_time", &H79, 1, 2)
        Public COMP_PWR_DN_DISABLE As New stRegisterList("comp_pwr_dn_disable", &H7B, 2, 1)
        'Timing
        Public LOOP_1_FORCE_OFF_TIME As New stRegisterList("loop_1_force_off_time", &H23, 2, 1)
        ''' <summary>
        ''' &amp;H23 packs ALERT_ON_SLEW_RATE_MODE (0), PWM_MOVING_AVG_EN (1), LOOP_1_FORCE_OFF_TIME
        ''' (2) and LOOP_1_SW_PERIOD (3–7, values 0 to 31).
        ''' </summary>
        Public LOOP_1_SW_PERIOD As New stRegisterList("loop_1_sw_period", &H23, 3, 5)
        Public LOOP_1_PHASE_MULT As New stRegisterList("loop_1_phase_mult", &H27, 1, 1)
        Public LOOP_1_START_MIN_PULSE_WIDTH As New stRegisterList("loop_1_start_min_pulse_width", &H33, 0, 3)
        Public LOOP_1_MIN_PULSE_WIDTH As New stRegisterList("loop_1_min_pulse_width", &H4A, 1, 3)  '}Corrections
        'Protection
        '}Fault Detection
        'Password
        Public USR_PASSWORD_LSB As New stRegisterList("usr_password_lsb", &H38, 0, 8)     'CL
        ''' <summary>
        ''' The user password is held as two separate bytes at &amp;H38 and &amp;H39. The matching
        ''' try-password pair sits at &amp;HF3 and &amp;HF4 in the read-write block.
        ''' </summary>
        Public USR_PASSWORD_MSB As New stRegisterList("usr_password_msb", &H39, 0, 8)  'CL
        ''' <summary>
        ''' &amp;H3A is split into four 2-bit fields at bits 0, 2, 4 and 6, each holding 0 to 3.
        ''' </summary>
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", &H3A, 0, 2)  'CL
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", &H3A, 2, 2)  'CL
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", &H3A, 4, 2)  'CL
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", &H3A, 6, 2)  'CL
        Public WRITE_PROTECT_FOREVER_OVERRIDE As New stRegisterList("write_protect_forever_override", &HE2, 1, 1)  'CL
        Public USR_TRY_PASSWORD_LSB As New stRegisterList("usr_try_password_lsb", &HF3, 0, 8)  'CL
        Public USR_TRY_PASSWORD_MSB As New stRegisterList("usr_try_password_msb", &HF4, 0, 8)  'CL
        '}Password
        '}Protection
        Public LOOP_1_VBOOT As New stRegisterList("loop_1_vboot", &H1E, 0, 8)
        '}Config Registers
        Public MtpTrimStart As Int32 = &H0
        ''' <summary>
        ''' Each Start/End pair is an inclusive range of byte addresses, with End being the last
        ''' address inside the block, so each length below adds 1.
        ''' </summary>
        Public MtpTrimEnd As Int32 = &HF
        ''' <summary>
        ''' Addresses &amp;H10 to &amp;H17 lie between the trim and user blocks and belong to
        ''' neither. The same holds for &amp;H4F–&amp;H6F, &amp;H7F–&amp;H8F, &amp;HBB–&amp;HCF and
        ''' &amp;HF7–&amp;HF9.
        ''' </summary>
        Public MtpUserStart As Int32 = &H18
        Public MtpUserEnd As Int32 = &H4E
        Public MtpMfrStart As Int32 = &H70
        Public MtpMfrEnd As Int32 = &H7E
        ''' <summary>
        ''' Fields declared under Control Registers fall in the trim, read-only and user read-only
        ''' blocks. Fields from the config and command groups can fall in the user, manufacturer or
        ''' read-write blocks, so only the address tells which block a field is in.
        ''' </summary>
        Public MtpReadOnlyStart As Int32 = &H90
        Public MtpReadOnlyEnd As Int32 = &HBA
        Public MtpReadWriteStart As Int32 = &HD0
        Public MtpReadWriteEnd As Int32 = &HF6
        Public MtpUserReadOnlyStart As Int32 = &HFA
        Public MtpUserReadOnlyEnd As Int32 = &HFF

        ''' <summary>
        ''' Only End is used here, which gives &amp;HF + 1 = 16. This equals the block size only
        ''' while MtpTrimStart is 0.
        ''' </summary>
        Public MtpTrimLength As Int32 = MtpTrimEnd + 1
        ''' <summary>
        ''' &amp;H4E − &amp;H18 + 1 = 78 − 24 + 1 = 55 bytes.
        ''' </summary>
        Public MtpUserLength As Int32 = MtpUserEnd - MtpUserStart + 1
        ''' <summary>
        ''' &amp;H7E − &amp;H70 + 1 = 126 − 112 + 1 = 15 bytes.
        ''' </summary>
        Public MtpMfrLength As Int32 = MtpMfrEnd - MtpMfrStart + 1
        ''' <summary>
        ''' &amp;HBA − &amp;H90 + 1 = 186 − 144 + 1 = 43 bytes.
        ''' </summary>
        Public MtpReadOnlyLength As Int32 = MtpReadOnlyEnd - MtpReadOnlyStart + 1
        ''' <summary>
        ''' &amp;HF6 − &amp;HD0 + 1 = 246 − 208 + 1 = 39 bytes.
        ''' </summary>
        Public MtpReadWriteLength As Int32 = MtpReadWriteEnd - MtpReadWriteStart + 1
        ''' <summary>
        ''' &amp;HFF − &amp;HFA + 1 = 6 bytes. Each length is computed once during construction from
        ''' the bound fields declared above it, so a later change to a Start or End through Katahdin
        ''' leaves the matching length as it was.
        ''' </summary>
        Public MtpUserReadOnlyLength As Int32 = MtpUserReadOnlyEnd - MtpUserReadOnlyStart + 1
    End Class
End Module
