''' <summary>
''' Declares one shared, module-wide object that gives names to hundreds of fields in an indexed
''' map. Each entry gets a text name and three numbers: an index, a start from 0 to 7, and a width
''' from 1 to 8. Start plus width never goes past 8. Every index falls inside one of the five
''' inclusive Mtp ranges at the end of the class, and the range lengths are derived from those
''' bounds. Entries are grouped by topic rather than by index, so the pieces of one index are often
''' declared far apart. There are no methods: every value is set by field initializers when the
''' object is built.
''' </summary>
Module ComancheRegisterList
    ''' <summary>
    ''' The single instance that callers reach as Comanche.X. Because it lives in a Module, its
    ''' initializer runs once, before the module is first used. After that, every caller sees the
    ''' same entry objects and the same Mtp bounds.
    ''' </summary>
    Public Comanche As New ComancheRegisterClass

    ''' <summary>
    ''' Holds only Public, non-ReadOnly fields. The region is called Constants, but nothing in the
    ''' language stops other code from reassigning an entry or an Mtp bound at run time. A changed
    ''' bound does not recompute the stored lengths.
    ''' </summary>
    Public Class ComancheRegisterClass
#Region "Constants"
        ''' <summary>
        ''' First entries of the trim range, which covers indexes 0 to 15, the same span as
        ''' MtpTrimStart to MtpTrimEnd. Index 0 is split into start 0 with width 2 and start 2 with
        ''' width 6, so the two fields cover positions 0–1 and 2–7 with no overlap.
        ''' </summary>
        Public BGAP_DECODE As New stRegisterList("bgap_decode", 0, 0, 2)
        Public NVM_OSC_TRIM As New stRegisterList("nvm_osc_trim", 0, 2, 6)
        ''' <summary>
        ''' Indexes 1 and 2 share one layout. A one-wide enable at 0, a one-wide value at 1 and a
        ''' six-wide trim at 2–7 add up to 1+1+6 = 8.
        ''' </summary>
        Public LOOP_1_COARSE_B6_EN As New stRegisterList("loop_1_coarse_b6_en", 1, 0, 1)
        Public LOOP_1_COARSE_B6 As New stRegisterList("loop_1_coarse_b6", 1, 1, 1)
        Public NVM_LOOP_1_AFE_TRIM As New stRegisterList("nvm_loop_1_afe_trim", 1, 2, 6)
        Public LOOP_2_COARSE_B6_EN As New stRegisterList("loop_2_coarse_b6_en", 2, 0, 1)
        Public LOOP_2_COARSE_B6 As New stRegisterList("loop_2_coarse_b6", 2, 1, 1)
        Public NVM_LOOP_2_AFE_TRIM As New stRegisterList("nvm_loop_2_afe_trim", 2, 2, 6)
        ''' <summary>
        ''' Index 3 is split into two four-wide halves: 0–3 and 4–7.
        ''' </summary>
        Public GPR_TRIM_1 As New stRegisterList("gpr_trim_1", 3, 0, 4)
        Public VADC_OFFSET As New stRegisterList("vadc_offset", 3, 4, 4)
        ''' <summary>
        ''' Indexes 4 and 5 each hold a two-wide field at 0–1 and a six-wide field at 2–7.
        ''' </summary>
        Public GPR_TRIM_2 As New stRegisterList("gpr_trim_2", 4, 0, 2)
        Public LOOP_1_VID_TRIM As New stRegisterList("loop_1_vid_trim", 4, 2, 6)
        Public GPR_TRIM_3 As New stRegisterList("gpr_trim_3", 5, 0, 2)
        Public LOOP_2_VID_TRIM As New stRegisterList("loop_2_vid_trim", 5, 2, 6)
        ''' <summary>
        ''' On index 6 the six-wide field comes first (0–5) and the two-wide field takes 6–7. This
        ''' is the reverse of the order used on indexes 4 and 5.
        ''' </summary>
        Public MISC_ADC_SC As New stRegisterList("misc_adc_sc", 6, 0, 6)
        Public GPR_TRIM_4 As New stRegisterList("gpr_trim_4", 6, 6, 2)
        ''' <summary>
        ''' Full-width entries such as this one use start 0 and width 8, so each covers all eight
        ''' positions of its index.
        ''' </summary>
        Public LOOP_1_IS_TRIM As New stRegisterList("loop_1_is_trim", 7, 0, 8)
        Public LOOP_2_IS_TRIM As New stRegisterList("loop_2_is_trim", 8, 0, 8)
        ''' <summary>
        ''' Index 9 is split 1 + 7. Position 0 is the one-wide field and positions 1–7 are the
        ''' seven-wide offset.
        ''' </summary>
        Public GPR_TRIM_5 As New stRegisterList("gpr_trim_5", 9, 0, 1)
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", 9, 1, 7)
        ''' <summary>
        ''' Index 10 is declared in two places. This line and the next two cover 0–2, 3–5 and 7,
        ''' while position 6 is CS_AAF_CK_RATE, declared much later in the list. To find every field
        ''' at an index, search the whole class.
        ''' </summary>
        Public DEVICE_TYPE As New stRegisterList("device_type", 10, 0, 3)
        Public BG_TS As New stRegisterList("bg_ts", 10, 3, 3)
        Public IS_OUTPUT_NULL_EN As New stRegisterList("is_output_null_en", 10, 7, 1)
        Public LOOP_1_I_FACTORY_REF_CODE As New stRegisterList("loop_1_i_factory_ref_code", 11, 0, 8)
        Public LOOP_2_I_FACTORY_REF_CODE As New stRegisterList("loop_2_i_factory_ref_code", 12, 0, 8)
        Public PRODUCT_ID_OTP As New stRegisterList("product_id_otp", 13, 0, 8)
        ''' <summary>
        ''' Indexes 14 and 15 are the last two in the trim range. The TRIM_TRY_PASSWORD entries at
        ''' 248 and 249, the last two read-write indexes, use the same LSB/MSB split.
        ''' </summary>
        Public TRIM_PASSWORD_LSB As New stRegisterList("trim_password_lsb", 14, 0, 8)
        Public TRIM_PASSWORD_MSB As New stRegisterList("trim_password_msb", 15, 0, 8)

        ''' <summary>
        ''' Start of the read-only range. 145 equals &amp;H91, which is MtpReadOnlyStart, and the
        ''' range runs to PRODUCT_ID at 205 (&amp;HCD).
        ''' </summary>
        Public SILICON_VER As New stRegisterList("silicon_ver", 145, 0, 8)
        Public MFR_ID As New stRegisterList("mfr_id", 146, 0, 8)
        Public LOOP_1_SVID As New stRegisterList("loop_1_svid", 147, 0, 8)
        Public LOOP_2_SVID As New stRegisterList("loop_2_svid", 148, 0, 8)
        ''' <summary>
        ''' The MSB half is full width at 149. The LSB half is only two wide, at positions 0–1 of
        ''' 150, so the rest of 150 is free for the chip-enable and flag entries below.
        ''' </summary>
        Public I_EACH_PHASE_MSB As New stRegisterList("i_each_phase_msb", 149, 0, 8)
        Public I_EACH_PHASE_LSB As New stRegisterList("i_each_phase_lsb", 150, 0, 2)
        Public LOOP_1_CHIP_ENABLE As New stRegisterList("loop_1_chip_enable", 150, 2, 1)
        Public LOOP_2_CHIP_ENABLE As New stRegisterList("loop_2_chip_enable", 150, 3, 1)
        ''' <summary>
        ''' Together with the three entries above, this covers positions 0–3 and 6–7 of index 150.
        ''' No entry in the list covers positions 4–5.
        ''' </summary>
        Public ADC2_RFLAG As New stRegisterList("adc2_rflag", 150, 6, 2)
        ''' <summary>
        ''' Starts at position 1 with width 7, so positions 1–7 are named. Position 0 of index 151
        ''' has no entry.
        ''' </summary>
        Public CHIP_ADDR_1 As New stRegisterList("chip_addr_1", 151, 1, 7)
        Public V12_SUPPLY As New stRegisterList("v12_supply", 152, 0, 8)
        Public V33_SUPPLY As New stRegisterList("v33_supply", 153, 0, 8)
        Public LOOP_1_VCPU As New stRegisterList("loop_1_vcpu", 154, 0, 8)
        Public LOOP_2_VCPU As New stRegisterList("loop_2_vcpu", 155, 0, 8)
        Public LOOP_1_OUTPUT_CURRENT_BYTE1 As New stRegisterList("loop_1_output_current_byte1", 156, 0, 8)
        Public LOOP_2_OUTPUT_CURRENT_BYTE1 As New stRegisterList("loop_2_output_current_byte1", 157, 0, 8)
        Public TEMP_BYTE As New stRegisterList("temp_byte", 158, 0, 8)
        Public TEMP2_BYTE As New stRegisterList("temp2_byte", 159, 0, 8)
        ''' <summary>
        ''' Index 160 is split into two four-wide halves: loop 1 at 0–3 and loop 2 at 4–7.
        ''' </summary>
        Public LOOP_1_PS_MODE As New stRegisterList("loop_1_ps_mode", 160, 0, 4)
        Public LOOP_2_PS_MODE As New stRegisterList("loop_2_ps_mode", 160, 4, 4)
        Public LOOP_1_FAIL_CODE_NONSTICK As New stRegisterList("loop_1_fail_code_nonstick", 161, 0, 8)
        Public LOOP_2_FAIL_CODE_NONSTICK As New stRegisterList("loop_2_fail_code_nonstick", 162, 0, 8)
        Public LOOP_1_FAIL_CODE_STICKY As New stRegisterList("loop_1_fail_code_sticky", 163, 0, 8)
        Public LOOP_2_FAIL_CODE_STICKY As New stRegisterList("loop_2_fail_code_sticky", 164, 0, 8)
        ''' <summary>
        ''' Index 165 is fully covered: a five-wide state at 0–4 plus three one-wide flags at 5, 6
        ''' and 7 (5+1+1+1 = 8).
        ''' </summary>
        Public OTP_STATE As New stRegisterList("otp_state", 165, 0, 5)
        Public TRIM_CRC_FLAG As New stRegisterList("trim_crc_flag", 165, 5, 1)
        Public USR_CRC_FLAG As New stRegisterList("usr_crc_flag", 165, 6, 1)
        Public MFR_CRC_FLAG As New stRegisterList("mfr_crc_flag", 165, 7, 1)
        ''' <summary>
        ''' Index 166 is covered as 1 + 1 + 3 + 3: two one-wide conditions, then two three-wide
        ''' pointers at 2–4 and 5–7.
        ''' </summary>
        Public LOOP_1_MAX_COND As New stRegisterList("loop_1_max_cond", 166, 0, 1)
        Public LOOP_1_MIN_COND As New stRegisterList("loop_1_min_cond", 166, 1, 1)
        Public OTP_TRIM_PTR As New stRegisterList("otp_trim_ptr", 166, 2, 3)
        Public OTP_MFR_PTR As New stRegisterList("otp_mfr_ptr", 166, 5, 3)
        ''' <summary>
        ''' Index 167 repeats the two one-wide conditions at 0 and 1. Its pointer is four wide at
        ''' 4–7, and positions 2–3 have no entry.
        ''' </summary>
        Public LOOP_2_MAX_COND As New stRegisterList("loop_2_max_cond", 167, 0, 1)
        Public LOOP_2_MIN_COND As New stRegisterList("loop_2_min_cond", 167, 1, 1)
        Public OTP_USR_PTR As New stRegisterList("otp_usr_ptr", 167, 4, 4)
        ''' <summary>
        ''' The counter starts at position 2 and is three wide (2–4). The three pass flags take 5, 6
        ''' and 7, so positions 0–1 of index 168 have no entry.
        ''' </summary>
        Public RETRY_COUNTER As New stRegisterList("retry_counter", 168, 2, 3)
        Public LOOP_1_AFE_TRIM_PASS As New stRegisterList("loop_1_afe_trim_pass", 168, 5, 1)
        Public LOOP_2_AFE_TRIM_PASS As New stRegisterList("loop_2_afe_trim_pass", 168, 6, 1)
        Public OSC_TRIM_PASS As New stRegisterList("osc_trim_pass", 168, 7, 1)
        ''' <summary>
        ''' Index 169 is split into two four-wide states: loop 1 low, loop 2 high.
        ''' </summary>
        Public LOOP_1_SS_STATE As New stRegisterList("loop_1_ss_state", 169, 0, 4)
        Public LOOP_2_SS_STATE As New stRegisterList("loop_2_ss_state", 169, 4, 4)
        ''' <summary>
        ''' Index 170 is shared with L1_P_ACTIVE_TARGET (0–2) and L2_P_ACTIVE_TARGET (3), which are
        ''' declared near the end of the list. With the flags here at 6 and 7, positions 4–5 have no
        ''' entry.
        ''' </summary>
        Public LOOP_1_VID_DECODE_8 As New stRegisterList("loop_1_vid_decode_8", 170, 6, 1)
        Public LOOP_2_VID_DECODE_8 As New stRegisterList("loop_2_vid_decode_8", 170, 7, 1)
        Public LOOP_1_VID_DECODE As New stRegisterList("loop_1_vid_decode", 171, 0, 8)
        Public LOOP_2_VID_DECODE As New stRegisterList("loop_2_vid_decode", 172, 0, 8)
        Public DTB_OUT As New stRegisterList("dtb_out", 173, 0, 8)
        Public PIN_VALUE As New stRegisterList("pin_value", 174, 0, 8)
        Public LOOP_1_CURR_RATIO As New stRegisterList("loop_1_curr_ratio", 175, 0, 8)
        Public LOOP_2_CURR_RATIO As New stRegisterList("loop_2_curr_ratio", 176, 0, 8)
        Public LOOP_1_TEMP_ZONE As New stRegisterList("loop_1_temp_zone", 177, 0, 8)
        Public LOOP_2_TEMP_ZONE As New stRegisterList("loop_2_temp_zone", 178, 0, 8)
        ''' <summary>
        ''' Only positions 6 and 7 of index 179 are named.
        ''' </summary>
        Public V12_HIGH As New stRegisterList("v12_high", 179, 6, 1)
        Public V12_LOW As New stRegisterList("v12_low", 179, 7, 1)
        Public LOOP_1_V_ERROR As New stRegisterList("loop_1_v_error", 180, 0, 8)
        Public LOOP_2_V_ERROR As New stRegisterList("loop_2_v_error", 181, 0, 8)
        Public SVID_DATA_IN_BYTE As New stRegisterList("svid_data_in_byte", 182, 0, 8)
        Public USR_CRC As New stRegisterList("usr_crc", 183, 0, 8)
        Public PI_FAULT As New stRegisterList("pi_fault", 184, 0, 8)
        ''' <summary>
        ''' Covers positions 4–7 of index 185. Positions 0–3 have no entry.
        ''' </summary>
        Public ADC_SADDR As New stRegisterList("adc_saddr", 185, 4, 4)
        Public LOOP_1_I_STARTUP_REF_CODE As New stRegisterList("loop_1_i_startup_ref_code", 186, 0, 8)
        Public LOOP_2_I_STARTUP_REF_CODE As New stRegisterList("loop_2_i_startup_ref_code", 187, 0, 8)
        ''' <summary>
        ''' The LSB entry covers all of 188. The MSB entry covers only positions 3–7 of 189 (width
        ''' 5), so 0–2 of 189 have no entry.
        ''' </summary>
        Public V12_FILT_LSB As New stRegisterList("v12_filt_lsb", 188, 0, 8)
        Public V12_FILT_MSB As New stRegisterList("v12_filt_msb", 189, 3, 5)
        Public RO_FPGA1 As New stRegisterList("ro_fpga1", 190, 0, 8)
        Public RO_FPGA2 As New stRegisterList("ro_fpga2", 191, 0, 8)
        Public RO_FPGA3 As New stRegisterList("ro_fpga3", 192, 0, 8)
        Public RO_FPGA4 As New stRegisterList("ro_fpga4", 193, 0, 8)
        Public PXI_ADJ_CNT As New stRegisterList("pxi_adj_cnt", 194, 0, 8)
        ''' <summary>
        ''' The PXI_CODE_REF name pair spans two indexes: full width at 195, then only position 0 at
        ''' 196.
        ''' </summary>
        Public PXI_CODE_REF_LSB_MSB As New stRegisterList("pxi_code_ref_lsb_msb", 195, 0, 8)
        Public PXI_CODE_REF_LSB_LSB As New stRegisterList("pxi_code_ref_lsb_lsb", 196, 0, 1)
        ''' <summary>
        ''' Index 196 is shared by a one-wide field at 0 and two three-wide fields at 1–3 and 5–7.
        ''' Position 4 has no entry.
        ''' </summary>
        Public LOOP_1_LL_SCALE As New stRegisterList("loop_1_ll_scale", 196, 1, 3)
        Public LOOP_2_LL_SCALE As New stRegisterList("loop_2_ll_scale", 196, 5, 3)

        ''' <summary>
        ''' Indexes 197 to 202 each hold one full-width entry, three per loop in the same order for
        ''' both loops.
        ''' </summary>
        Public LOOP_1_STATUS_WORD_U As New stRegisterList("loop_1_status_word_u", 197, 0, 8)
        Public LOOP_1_STATUS_WORD_L As New stRegisterList("loop_1_status_word_l", 198, 0, 8)
        Public LOOP_1_CML_STATUS_BYTE As New stRegisterList("loop_1_cml_status_byte", 199, 0, 8)
        Public LOOP_2_STATUS_WORD_U As New stRegisterList("loop_2_status_word_u", 200, 0, 8)
        Public LOOP_2_STATUS_WORD_L As New stRegisterList("loop_2_status_word_l", 201, 0, 8)
        Public LOOP_2_CML_STATUS_BYTE As New stRegisterList("loop_2_cml_status_byte", 202, 0, 8)
        Public LOOP_1_INPUT_I As New stRegisterList("loop_1_input_i", 203, 0, 8)
        Public LOOP_2_INPUT_I As New stRegisterList("loop_2_input_i", 204, 0, 8)
        ''' <summary>
        ''' 205 equals &amp;HCD, which is MtpReadOnlyEnd. Indexes 206 and 207 belong to no Mtp
        ''' range, and no entry uses them.
        ''' </summary>
        Public PRODUCT_ID As New stRegisterList("product_id", 205, 0, 8)


        ''' <summary>
        ''' This group mixes user-range indexes (45 to 99) with mfr-range index 143. The file is
        ''' ordered by topic, not by index, and the entries can be reordered without changing any
        ''' value.
        ''' </summary>
        Public DELAY_OCP As New stRegisterList("delay_ocp", 45, 0, 1)
        ''' <summary>
        ''' Index 56 is spread over six groups. LOOP_1_LL_EN (0), LOOP_2_LL_EN (1), PWM_EN_ATS (2),
        ''' AUTO_ALERT (3), this entry (4), ADC_UVP (5) and PAD_OUTPUT_MODE (6–7) together cover all
        ''' eight positions.
        ''' </summary>
        Public AMD_CMD_MODE As New stRegisterList("amd_cmd_mode", 56, 4, 1)
        Public ENAB_SVI_C_D_PULLUP As New stRegisterList("enab_svi_c_d_pullup", 58, 1, 1)
        Public ENAB_SVI_T_PULLUP As New stRegisterList("enab_svi_t_pullup", 58, 2, 1)
        ''' <summary>
        ''' Position 0 of index 71. P_IN_THR, declared much later, takes positions 1–7.
        ''' </summary>
        Public VID_DECAY_MODE As New stRegisterList("vid_decay_mode", 71, 0, 1)
        Public ALWAYS_DECAY_DOWN As New stRegisterList("always_decay_down", 97, 0, 1)
        Public INTERFACE_MODE As New stRegisterList("interface_mode", 97, 2, 1)
        Public SVI2_MODE As New stRegisterList("svi2_mode", 99, 1, 1)
        Public ACK_SUPPORT As New stRegisterList("ack_support", 99, 2, 1)
        ''' <summary>
        ''' Index 143 is covered by eight one-wide entries declared in four places: these three at
        ''' 0–2, DONT_STOP_DAC at 3, DVID_ALERT_MODE at 4, and the three clear/enable entries at
        ''' 5–7.
        ''' </summary>
        Public EN_HALF_DRV_PAD_1 As New stRegisterList("en_half_drv_pad_1", 143, 0, 1)
        Public EN_HALF_DRV_PAD_2 As New stRegisterList("en_half_drv_pad_2", 143, 1, 1)
        Public EN_HALF_DRV_PAD_3 As New stRegisterList("en_half_drv_pad_3", 143, 2, 1)

        ''' <summary>
        ''' In this group each index holds two four-wide fields, loop 1 in the low half (0–3) and
        ''' loop 2 in the high half (4–7).
        ''' </summary>
        Public LOOP_1_ERR_LTH As New stRegisterList("loop_1_err_lth", 85, 0, 4)
        Public LOOP_2_ERR_LTH As New stRegisterList("loop_2_err_lth", 85, 4, 4)
        Public LOOP_1_FC_HTH As New stRegisterList("loop_1_fc_hth", 86, 0, 4)
        Public LOOP_2_FC_HTH As New stRegisterList("loop_2_fc_hth", 86, 4, 4)
        ''' <summary>
        ''' Indexes 88 and 89 are split 5 + 3: a five-wide field at 0–4 and a three-wide threshold
        ''' at 5–7.
        ''' </summary>
        Public LOOP_1_FC_P As New stRegisterList("loop_1_fc_p", 88, 0, 5)
        Public LOOP_1_FC_SLOPE_TH As New stRegisterList("loop_1_fc_slope_th", 88, 5, 3)
        Public LOOP_2_FC_P As New stRegisterList("loop_2_fc_p", 89, 0, 5)
        Public LOOP_2_FC_SLOPE_TH As New stRegisterList("loop_2_fc_slope_th", 89, 5, 3)
        Public LOOP_1_FC_D As New stRegisterList("loop_1_fc_d", 90, 0, 4)
        Public LOOP_2_FC_D As New stRegisterList("loop_2_fc_d", 90, 4, 4)
        Public LOOP_1_V_LIFT As New stRegisterList("loop_1_v_lift", 91, 0, 4)
        Public LOOP_2_V_LIFT As New stRegisterList("loop_2_v_lift", 91, 4, 4)
        ''' <summary>
        ''' Only the upper half (4–7) of indexes 93 and 94. The lower positions are taken by
        ''' ATA_REG_1, VAUX_EN, SECOND_TSEN_EN_REG and LOOP_1_DIODE_BRAKE on 93, and by ATA_REG_2
        ''' (0–2) and LOOP_2_DIODE_BRAKE on 94.
        ''' </summary>
        Public LOOP_1_FC_SHAPE As New stRegisterList("loop_1_fc_shape", 93, 4, 4)
        Public LOOP_2_FC_SHAPE As New stRegisterList("loop_2_fc_shape", 94, 4, 4)

        ''' <summary>
        ''' Index 20 is completed by SEQUENCE_MODE at 0–1 near the end of the list. With this entry
        ''' at 2 and the next at 3–7, all eight positions are covered.
        ''' </summary>
        Public DEVICE_PERSONALITIES As New stRegisterList("device_personalities", 20, 2, 1)
        Public LOOPS_CONFIGURATION As New stRegisterList("loops_configuration", 20, 3, 5)
        ''' <summary>
        ''' Position 1 of index 97. ALWAYS_DECAY_DOWN (0), INTERFACE_MODE (2) and LOOP_1_ISCALE_MSB
        ''' (3–7) fill the rest.
        ''' </summary>
        Public APPLICATION_MODE As New stRegisterList("application_mode", 97, 1, 1)

        Public SCALE_SPEED As New stRegisterList("scale_speed", 107, 1, 1)
        Public ENABLE_SHORT_DETECT As New stRegisterList("enable_short_detect", 139, 0, 1)
        Public DONT_STOP_DAC As New stRegisterList("dont_stop_dac", 143, 3, 1)

        ''' <summary>
        ''' Positions 0–1 of indexes 77 and 78. The AVP_EN_4UVP entry at 2 and the SLOW_IPH_MAX
        ''' entry at 3–7 complete each index.
        ''' </summary>
        Public LOOP_1_I_GAIN As New stRegisterList("loop_1_i_gain", 77, 0, 2)
        Public LOOP_2_I_GAIN As New stRegisterList("loop_2_i_gain", 78, 0, 2)
        ''' <summary>
        ''' The LSB entries cover all of 98 and 100. The MSB entries further down are five-wide
        ''' pieces at 3–7 of 97 and 99. Nothing in this class joins the two halves.
        ''' </summary>
        Public LOOP_1_ISCALE_LSB As New stRegisterList("loop_1_iscale_lsb", 98, 0, 8)
        Public LOOP_2_ISCALE_LSB As New stRegisterList("loop_2_iscale_lsb", 100, 0, 8)
        ''' <summary>
        ''' Index 10 lies in the trim range even though this entry sits among user-range entries. It
        ''' fills position 6, between BG_TS and IS_OUTPUT_NULL_EN.
        ''' </summary>
        Public CS_AAF_CK_RATE As New stRegisterList("cs_aaf_ck_rate", 10, 6, 1)
        Public MULTI_VR_DEFAULT As New stRegisterList("multi_vr_default", 17, 0, 1)
        ''' <summary>
        ''' Positions 3–5 of index 55 for loop 1, but only position 7 for loop 2. The P_ACTIVE_PSI,
        ''' P_ACTIVE_MIN and AUTO_PS_MODE entries take 0, 1, 2 and 6.
        ''' </summary>
        Public LOOP_1_P_ACTIVE_REGISTER As New stRegisterList("loop_1_p_active_register", 55, 3, 3)
        Public LOOP_2_P_ACTIVE_REGISTER As New stRegisterList("loop_2_p_active_register", 55, 7, 1)
        ''' <summary>
        ''' Index 93 gets positions 0 and 3 here, and index 94 gets 0–2 and 3, leaving the upper
        ''' halves to the FC_SHAPE entries.
        ''' </summary>
        Public ATA_REG_1 As New stRegisterList("ata_reg_1", 93, 0, 1)
        Public LOOP_1_DIODE_BRAKE As New stRegisterList("loop_1_diode_brake", 93, 3, 1)
        Public ATA_REG_2 As New stRegisterList("ata_reg_2", 94, 0, 3)
        Public LOOP_2_DIODE_BRAKE As New stRegisterList("loop_2_diode_brake", 94, 3, 1)


        ''' <summary>
        ''' Positions 3–7 of 97 and 99. Position 0 of 99 is POPULATED_CHECK_NVM, and positions 1–2
        ''' are SVI2_MODE and ACK_SUPPORT.
        ''' </summary>
        Public LOOP_1_ISCALE_MSB As New stRegisterList("loop_1_iscale_msb", 97, 3, 5)
        Public POPULATED_CHECK_NVM As New stRegisterList("populated_check_nvm", 99, 0, 1)
        Public LOOP_2_ISCALE_MSB As New stRegisterList("loop_2_iscale_msb", 99, 3, 5)

        ''' <summary>
        ''' Indexes 105 and 107 share the same layout from position 2 upward: override at 2, gamer
        ''' enable at 3, a two-wide field at 4–5 and a two-wide field at 6–7. Positions 0–1 differ
        ''' between the two indexes.
        ''' </summary>
        Public LOOP_1_PS_GAMER_ENABLE As New stRegisterList("loop_1_ps_gamer_enable", 105, 3, 1)
        Public LOOP_1_MANUAL_GAMER_PS As New stRegisterList("loop_1_manual_gamer_ps", 105, 4, 2)
        Public LOOP_1_MANUAL_PS As New stRegisterList("loop_1_manual_ps", 105, 6, 2)
        Public RST_IS_NULL As New stRegisterList("rst_is_null", 107, 0, 1)
        Public LOOP_2_PS_GAMER_ENABLE As New stRegisterList("loop_2_ps_gamer_enable", 107, 3, 1)
        Public LOOP_2_MANUAL_GAMER_PS As New stRegisterList("loop_2_manual_gamer_ps", 107, 4, 2)
        Public LOOP_2_MANUAL_PS As New stRegisterList("loop_2_manual_ps", 107, 6, 2)

        ''' <summary>
        ''' Index 113 holds a three-wide field at 0–2 followed by five one-wide clock enables at
        ''' 3–7.
        ''' </summary>
        Public INTEL_REPLY_OFFSET As New stRegisterList("intel_reply_offset", 113, 0, 3)
        Public LOOP_2_PWM_GEN_CLOCK_EN As New stRegisterList("loop_2_pwm_gen_clock_en", 113, 3, 1)
        Public LEAVE_OTP_CLOCK_EN As New stRegisterList("leave_otp_clock_en", 113, 4, 1)
        Public OTP_CLOCK_EN As New stRegisterList("otp_clock_en", 113, 5, 1)
        Public TRIM_CLOCK_EN As New stRegisterList("trim_clock_en", 113, 6, 1)
        Public LOOP_2_SST_CLOCK_EN As New stRegisterList("loop_2_sst_clock_en", 113, 7, 1)
        ''' <summary>
        ''' Six wide at 0–5 of 114 and 115. The LOCK_VID and VR_READY_0V entries at 6 and 7 complete
        ''' each index.
        ''' </summary>
        Public GPR_MFR1 As New stRegisterList("gpr_mfr1", 114, 0, 6)
        Public GPR_MFR2 As New stRegisterList("gpr_mfr2", 115, 0, 6)


        ''' <summary>
        ''' Indexes 116 to 123 are consecutive full-width entries, four per loop, each pair ordered
        ''' low byte then high byte.
        ''' </summary>
        Public LOOP_1_PMBUS_MARGIN_HIGH_LOW_BYTE As New stRegisterList("loop_1_pmbus_margin_high_low_byte", 116, 0, 8)
        Public LOOP_1_PMBUS_MARGIN_HIGH_HIGH_BYTE As New stRegisterList("loop_1_pmbus_margin_high_high_byte", 117, 0, 8)
        Public LOOP_1_PMBUS_MARGIN_LOW_LOW_BYTE As New stRegisterList("loop_1_pmbus_margin_low_low_byte", 118, 0, 8)
        Public LOOP_1_PMBUS_MARGIN_LOW_HIGH_BYTE As New stRegisterList("loop_1_pmbus_margin_low_high_byte", 119, 0, 8)
        Public LOOP_2_PMBUS_MARGIN_HIGH_LOW_BYTE As New stRegisterList("loop_2_pmbus_margin_high_low_byte", 120, 0, 8)
        Public LOOP_2_PMBUS_MARGIN_HIGH_HIGH_BYTE As New stRegisterList("loop_2_pmbus_margin_high_high_byte", 121, 0, 8)
        Public LOOP_2_PMBUS_MARGIN_LOW_LOW_BYTE As New stRegisterList("loop_2_pmbus_margin_low_low_byte", 122, 0, 8)
        Public LOOP_2_PMBUS_MARGIN_LOW_HIGH_BYTE As New stRegisterList("loop_2_pmbus_margin_low_high_byte", 123, 0, 8)

        ''' <summary>
        ''' Indexes 124 and 125 are split 3 + 5: mode at 0–2 and exponent at 3–7.
        ''' </summary>
        Public LOOP_1_VOUT_MODE_MODE As New stRegisterList("loop_1_vout_mode_mode", 124, 0, 3)
        Public LOOP_1_VOUT_MODE_EXP As New stRegisterList("loop_1_vout_mode_exp", 124, 3, 5)
        Public LOOP_2_VOUT_MODE_MODE As New stRegisterList("loop_2_vout_mode_mode", 125, 0, 3)
        Public LOOP_2_VOUT_MODE_EXP As New stRegisterList("loop_2_vout_mode_exp", 125, 3, 5)

        ''' <summary>
        ''' Indexes 126 to 135 are ten consecutive full-width mask entries, five per loop in the
        ''' same order.
        ''' </summary>
        Public LOOP_1_MASK_STATUS_WORD_LOW_BYTE As New stRegisterList("loop_1_mask_status_word_low_byte", 126, 0, 8)
        Public LOOP_1_MASK_STATUS_WORD_HIGH_BYTE As New stRegisterList("loop_1_mask_status_word_high_byte", 127, 0, 8)
        Public LOOP_1_MASK_TEMP_STATUS As New stRegisterList("loop_1_mask_temp_status", 128, 0, 8)
        Public LOOP_1_MASK_MFR_STATUS As New stRegisterList("loop_1_mask_mfr_status", 129, 0, 8)
        Public LOOP_1_MASK_CML_STATUS As New stRegisterList("loop_1_mask_cml_status", 130, 0, 8)

        Public LOOP_2_MASK_STATUS_WORD_LOW_BYTE As New stRegisterList("loop_2_mask_status_word_low_byte", 131, 0, 8)
        Public LOOP_2_MASK_STATUS_WORD_HIGH_BYTE As New stRegisterList("loop_2_mask_status_word_high_byte", 132, 0, 8)
        Public LOOP_2_MASK_TEMP_STATUS As New stRegisterList("loop_2_mask_temp_status", 133, 0, 8)
        Public LOOP_2_MASK_MFR_STATUS As New stRegisterList("loop_2_mask_mfr_status", 134, 0, 8)
        Public LOOP_2_MASK_CML_STATUS As New stRegisterList("loop_2_mask_cml_status", 135, 0, 8)

        ''' <summary>
        ''' Three two-wide fields fill 0–5 of 136 and 137. Positions 6–7 are taken by FORCE_OFF_TIME
        ''' on 136, and by GPR_MFR4 and DISABLE_PS_IN_DVID on 137.
        ''' </summary>
        Public LOOP_1_CONFIG_CHIP_ENABLE As New stRegisterList("loop_1_config_chip_enable", 136, 0, 2)
        Public LOOP_1_MARGIN_EN As New stRegisterList("loop_1_margin_en", 136, 2, 2)
        Public LOOP_1_MARGIN_IGNORE_FAULT As New stRegisterList("loop_1_margin_ignore_fault", 136, 4, 2)
        Public LOOP_2_CONFIG_CHIP_ENABLE As New stRegisterList("loop_2_config_chip_enable", 137, 0, 2)
        Public LOOP_2_MARGIN_EN As New stRegisterList("loop_2_margin_en", 137, 2, 2)
        Public LOOP_2_MARGIN_IGNORE_FAULT As New stRegisterList("loop_2_margin_ignore_fault", 137, 4, 2)
        Public GPR_MFR4 As New stRegisterList("gpr_mfr4", 137, 6, 1)
        ''' <summary>
        ''' Positions 1–7 of index 138. SLOW_END_DVID_ENABLE takes position 0.
        ''' </summary>
        Public CHIP_ADDR_OFFSET As New stRegisterList("chip_addr_offset", 138, 1, 7)
        ''' <summary>
        ''' Index 139 is covered by eight one-wide entries declared in five groups:
        ''' ENABLE_SHORT_DETECT at 0, these two at 1–2, VGD_TRISTATE and VGD_VALUE at 3–4,
        ''' DISABLE_VCPU_LOW_ON_START_UP at 5, and HYST_ENABLE and SVID_POWER_STATE_READ_MODE at
        ''' 6–7.
        ''' </summary>
        Public ALL_TIME_CALC As New stRegisterList("all_time_calc", 139, 1, 1)
        Public ONE_TIME_CALC As New stRegisterList("one_time_calc", 139, 2, 1)
        Public INTEL_OFFSET_1 As New stRegisterList("intel_offset_1", 141, 0, 8)
        Public INTEL_OFFSET_2 As New stRegisterList("intel_offset_2", 142, 0, 8)
        ''' <summary>
        ''' 144 equals &amp;H90, which is MtpMfrEnd, so this is the last mfr-range index.
        ''' </summary>
        Public ECO_MFR1 As New stRegisterList("eco_mfr1", 144, 0, 8)

        ''' <summary>
        ''' First read-write entry. 208 equals &amp;HD0, which is MtpReadWriteStart.
        ''' </summary>
        Public OTP_COMMAND As New stRegisterList("otp_command", 208, 0, 8)
        ''' <summary>
        ''' Index 209 is covered by eight one-wide entries at positions 0 to 7, in order.
        ''' </summary>
        Public K_VREF_TEST As New stRegisterList("k_vref_test", 209, 0, 1)
        Public REF_CLOCK_EN As New stRegisterList("ref_clock_en", 209, 1, 1)
        Public TEST_RST_IS_NULL As New stRegisterList("test_rst_is_null", 209, 2, 1)
        Public IS_INPUT_NULL As New stRegisterList("is_input_null", 209, 3, 1)
        Public IS_OUTPUT_NULL As New stRegisterList("is_output_null", 209, 4, 1)
        Public GET_VADC_OFFSET As New stRegisterList("get_vadc_offset", 209, 5, 1)
        Public LOOP_1_AFE_TRIM_EN As New stRegisterList("loop_1_afe_trim_en", 209, 6, 1)
        Public LOOP_2_AFE_TRIM_EN As New stRegisterList("loop_2_afe_trim_en", 209, 7, 1)
        Public VID_PROGRAM As New stRegisterList("vid_program", 210, 0, 8)
        Public PROG_PW As New stRegisterList("prog_pw", 211, 0, 8)
        ''' <summary>
        ''' Index 212 is likewise covered by eight one-wide entries in position order.
        ''' </summary>
        Public LOOP_1_VID_DIRECT As New stRegisterList("loop_1_vid_direct", 212, 0, 1)
        Public LOOP_2_VID_DIRECT As New stRegisterList("loop_2_vid_direct", 212, 1, 1)
        Public PIN_VDEC_BYPASS As New stRegisterList("pin_vdec_bypass", 212, 2, 1)
        Public PIN_VDEC_TRANS_BYPASS As New stRegisterList("pin_vdec_trans_bypass", 212, 3, 1)
        Public CS_AAF_EN_LOOP1 As New stRegisterList("cs_aaf_en_loop1", 212, 4, 1)
        Public CS_AAF_EN_LOOP2 As New stRegisterList("cs_aaf_en_loop2", 212, 5, 1)
        Public PWM_BYPASS As New stRegisterList("pwm_bypass", 212, 6, 1)
        Public PID_BYPASS As New stRegisterList("pid_bypass", 212, 7, 1)
        Public REDUCE_CLOCK_DTB As New stRegisterList("reduce_clock_dtb", 213, 0, 1)
        ''' <summary>
        ''' Index 213 is covered as 1 + 1 + 6: two flags at 0 and 1, then a six-wide selector at
        ''' 2–7.
        ''' </summary>
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", 213, 1, 1)
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", 213, 2, 6)
        ''' <summary>
        ''' Index 214 is covered as 3 + 1 + 2 + 1 + 1 across this entry and the next four.
        ''' </summary>
        Public ICLKADC_AFE As New stRegisterList("iclkadc_afe", 214, 0, 3)
        Public RESET_MUX_AFE_ As New stRegisterList("reset_mux_afe_", 214, 3, 1)
        Public ATB_AFEADC_SEL As New stRegisterList("atb_afeadc_sel", 214, 4, 2)
        Public AFE_MUX_FREEZE As New stRegisterList("afe_mux_freeze", 214, 6, 1)
        Public AFE_MUX_SEL As New stRegisterList("afe_mux_sel", 214, 7, 1)
        ''' <summary>
        ''' Indexes 215 and 216 use the same 2 + 6 split: a two-wide mode at 0–1 and a six-wide
        ''' field at 2–7.
        ''' </summary>
        Public DFT_MODE_1 As New stRegisterList("dft_mode_1", 215, 0, 2)
        Public DFT_VALUE As New stRegisterList("dft_value", 215, 2, 6)
        Public DFT_MODE_2 As New stRegisterList("dft_mode_2", 216, 0, 2)
        Public DFT_OD As New stRegisterList("dft_od", 216, 2, 6)
        ''' <summary>
        ''' Index 217 is covered as 1 + 2 + 5.
        ''' </summary>
        Public ANALOG_TB_EN As New stRegisterList("analog_tb_en", 217, 0, 1)
        Public ANALOG_MUX_SEL As New stRegisterList("analog_mux_sel", 217, 1, 2)
        Public ANALOG_TB_SEL As New stRegisterList("analog_tb_sel", 217, 3, 5)
        ''' <summary>
        ''' Index 218 is named from position 1 to 7 only. No entry covers position 0.
        ''' </summary>
        Public OSC_TRIM_EN As New stRegisterList("osc_trim_en", 218, 1, 1)
        Public HSADC_EXT_CLK As New stRegisterList("hsadc_ext_clk", 218, 2, 1)
        Public LSADC_EXT_CLK As New stRegisterList("lsadc_ext_clk", 218, 3, 1)
        Public SOFT_RESET As New stRegisterList("soft_reset", 218, 4, 1)
        Public SCAN_MODE_EN As New stRegisterList("scan_mode_en", 218, 5, 1)
        Public FORCE_OTP_LOADED As New stRegisterList("force_otp_loaded", 218, 6, 1)
        Public DIG_TB_EN As New stRegisterList("dig_tb_en", 218, 7, 1)
        ''' <summary>
        ''' Index 219 is covered as 1 + 7.
        ''' </summary>
        Public DIGITAL_TB_MODE As New stRegisterList("digital_tb_mode", 219, 0, 1)
        Public DIGITAL_TB_SEL As New stRegisterList("digital_tb_sel", 219, 1, 7)
        Public ANALOG_TEST_CTRL As New stRegisterList("analog_test_ctrl", 220, 0, 8)
        Public ANALOG_TEST_CTRL2 As New stRegisterList("analog_test_ctrl2", 221, 0, 8)
        Public ANALOG_TEST_CTRL3 As New stRegisterList("analog_test_ctrl3", 222, 0, 8)
        Public IBADJ_AFE As New stRegisterList("ibadj_afe", 223, 0, 8)
        Public PWR_DN1 As New stRegisterList("pwr_dn1", 224, 0, 8)
        ''' <summary>
        ''' Index 225 is covered as 1 + 7: a one-wide field at 0 and PWR_DN2 at 1–7.
        ''' </summary>
        Public ATTEN_VBAL As New stRegisterList("atten_vbal", 225, 0, 1)
        Public PWR_DN2 As New stRegisterList("pwr_dn2", 225, 1, 7)

        ''' <summary>
        ''' Index 226 is covered by eight one-wide clear entries, alternating loop 1 and loop 2 at
        ''' each kind.
        ''' </summary>
        Public LOOP_1_MFR_STATUS_CLEAR As New stRegisterList("loop_1_mfr_status_clear", 226, 0, 1)
        Public LOOP_2_MFR_STATUS_CLEAR As New stRegisterList("loop_2_mfr_status_clear", 226, 1, 1)
        Public LOOP_1_TEMP_STATUS_CLEAR As New stRegisterList("loop_1_temp_status_clear", 226, 2, 1)
        Public LOOP_2_TEMP_STATUS_CLEAR As New stRegisterList("loop_2_temp_status_clear", 226, 3, 1)
        Public LOOP_1_STATUS_CLEAR As New stRegisterList("loop_1_status_clear", 226, 4, 1)
        Public LOOP_2_STATUS_CLEAR As New stRegisterList("loop_2_status_clear", 226, 5, 1)
        Public LOOP_1_CLEAR_STICKY_CODES As New stRegisterList("loop_1_clear_sticky_codes", 226, 6, 1)
        Public LOOP_2_CLEAR_STICKY_CODES As New stRegisterList("loop_2_clear_sticky_codes", 226, 7, 1)

        ''' <summary>
        ''' Index 227 is covered as five one-wide entries at 0–4 and a three-wide selector at 5–7.
        ''' </summary>
        Public LOOP_1_FORCE_PWR_GOOD As New stRegisterList("loop_1_force_pwr_good", 227, 0, 1)
        Public LOOP_2_FORCE_PWR_GOOD As New stRegisterList("loop_2_force_pwr_good", 227, 1, 1)
        Public GPR_RW1 As New stRegisterList("gpr_rw1", 227, 2, 1)
        Public V_1P8_PAD As New stRegisterList("v_1p8_pad", 227, 3, 1)
        Public PREVENT_OTP_READ As New stRegisterList("prevent_otp_read", 227, 4, 1)
        Public PXI_SEL As New stRegisterList("pxi_sel", 227, 5, 3)


        ''' <summary>
        ''' Index 230 is named only at position 7, in the same way that 228 (VMAX_LOCK) and 229
        ''' (I2C_LOCK, ADDRESS_LOCK) are named only in their top positions.
        ''' </summary>
        Public IR_LOCK As New stRegisterList("ir_lock", 230, 7, 1)
        ''' <summary>
        ''' Index 231 is split into four-wide halves, loop 1 low and loop 2 high.
        ''' </summary>
        Public LOOP_1_SAMPLE_VALUE As New stRegisterList("loop_1_sample_value", 231, 0, 4)
        Public LOOP_2_SAMPLE_VALUE As New stRegisterList("loop_2_sample_value", 231, 4, 4)
        ''' <summary>
        ''' Index 233 is full width. Index 232 has no entry.
        ''' </summary>
        Public OTP_CRC_BYTE As New stRegisterList("otp_crc_byte", 233, 0, 8)

        ''' <summary>
        ''' Positions 1–7 of index 234. Position 0 is WRITE_PROTECT_FOREVER_OVERRIDE, declared near
        ''' the end of the list.
        ''' </summary>
        Public RW_FPGA1 As New stRegisterList("rw_fpga1", 234, 1, 7)
        Public RW_FPGA2 As New stRegisterList("rw_fpga2", 235, 0, 8)
        Public RW_FPGA3 As New stRegisterList("rw_fpga3", 236, 0, 8)
        Public RW_FPGA4 As New stRegisterList("rw_fpga4", 237, 0, 8)
        Public RW_FPGA5 As New stRegisterList("rw_fpga5", 238, 0, 8)
        Public RW_FPGA6 As New stRegisterList("rw_fpga6", 239, 0, 8)
        Public RW_FPGA7 As New stRegisterList("rw_fpga7", 240, 0, 8)
        Public RW_FPGA8 As New stRegisterList("rw_fpga8", 241, 0, 8)
        Public COUNTER_OFFSET_REG As New stRegisterList("counter_offset_reg", 242, 0, 8)
        ''' <summary>
        ''' Positions 0–2 of index 243. LOOP_1_RLL, declared among the load-line entries, covers
        ''' 3–7.
        ''' </summary>
        Public OVP_UVP_DELAY As New stRegisterList("ovp_uvp_delay", 243, 0, 1)
        Public LOOP_1_SUB_HALF_Q As New stRegisterList("loop_1_sub_half_q", 243, 1, 1)
        Public LOOP_2_SUB_HALF_Q As New stRegisterList("loop_2_sub_half_q", 243, 2, 1)

        ''' <summary>
        ''' Position 1 of index 244. RLL_OVERRIDE takes 2 and LOOP_2_RLL takes 3–7, so position 0
        ''' has no entry.
        ''' </summary>
        Public CLEAR_PHASE_FAULTS As New stRegisterList("clear_phase_faults", 244, 1, 1)
        Public LOOP_1_PB_RATE As New stRegisterList("loop_1_pb_rate", 245, 0, 4)
        Public LOOP_2_PB_RATE As New stRegisterList("loop_2_pb_rate", 245, 4, 4)
        ''' <summary>
        ''' 249 equals &amp;HF9, which is MtpReadWriteEnd, so TRIM_TRY_PASSWORD_MSB is the last
        ''' index in the map.
        ''' </summary>
        Public TRIM_TRY_PASSWORD_LSB As New stRegisterList("trim_try_password_lsb", 248, 0, 8)
        Public TRIM_TRY_PASSWORD_MSB As New stRegisterList("trim_try_password_msb", 249, 0, 8)

        ''' <summary>
        ''' Index 25 is split into four-wide halves, loop 1 low and loop 2 high.
        ''' </summary>
        Public LOOP_1_DVID_DELAY As New stRegisterList("loop_1_dvid_delay", 25, 0, 4)
        Public LOOP_2_DVID_DELAY As New stRegisterList("loop_2_dvid_delay", 25, 4, 4)

        ''' <summary>
        ''' These share indexes 41, 43, 45 and 47 with the KP and KD entries further down. SR_SLOW
        ''' takes position 1, SR_FAST takes 0–1, and the gains take 2–7.
        ''' </summary>
        Public LOOP_1_SR_SLOW As New stRegisterList("loop_1_sr_slow", 41, 1, 1)
        Public LOOP_1_SR_FAST As New stRegisterList("loop_1_sr_fast", 43, 0, 2)
        Public LOOP_2_SR_SLOW As New stRegisterList("loop_2_sr_slow", 45, 1, 1)
        Public LOOP_2_SR_FAST As New stRegisterList("loop_2_sr_fast", 47, 0, 2)
        Public REDUCE_DVID_SPEED_BY_10X As New stRegisterList("reduce_dvid_speed_by_10x", 49, 0, 1)

        ''' <summary>
        ''' Indexes 101 and 102 are full width, one per loop. Index 103 is split into loop 1 low and
        ''' loop 2 high.
        ''' </summary>
        Public LOOP_1_C As New stRegisterList("loop_1_c", 101, 0, 8)
        Public LOOP_2_C As New stRegisterList("loop_2_c", 102, 0, 8)
        Public LOOP_1_LL_BW As New stRegisterList("loop_1_ll_bw", 103, 0, 4)
        Public LOOP_2_LL_BW As New stRegisterList("loop_2_ll_bw", 103, 4, 4)

        Public DVID_ALERT_MODE As New stRegisterList("dvid_alert_mode", 143, 4, 1)

        ''' <summary>
        ''' Position 1 of index 104. ADDR_16_MODE (0), the two DVID_SPEED fields (2–3, 4–5) and the
        ''' two START_DVID flags (6, 7) complete it.
        ''' </summary>
        Public PI_FAULT_EN As New stRegisterList("pi_fault_en", 104, 1, 1)
        ''' <summary>
        ''' Index 109 is covered by eight one-wide enables at positions 0 to 7.
        ''' </summary>
        Public V12_HIGH_EN As New stRegisterList("v12_high_en", 109, 0, 1)
        Public VCPU_LOW_EN As New stRegisterList("vcpu_low_en", 109, 1, 1)
        Public OC_EN As New stRegisterList("oc_en", 109, 2, 1)
        Public V12_LOW_EN As New stRegisterList("v12_low_en", 109, 3, 1)
        Public V3_LOW_EN As New stRegisterList("v3_low_en", 109, 4, 1)
        Public VCPU_HIGH_EN As New stRegisterList("vcpu_high_en", 109, 5, 1)
        Public CFP_EN As New stRegisterList("cfp_en", 109, 6, 1)
        Public OTP_EN As New stRegisterList("otp_en", 109, 7, 1)

        ''' <summary>
        ''' Indexes 21 and 22 are full width, one per loop.
        ''' </summary>
        Public LOOP_1_ICC_MAX As New stRegisterList("loop_1_icc_max", 21, 0, 8)
        Public LOOP_2_ICC_MAX As New stRegisterList("loop_2_icc_max", 22, 0, 8)

        ''' <summary>
        ''' Positions 6–7 of index 50, below which TEMP_MAX covers 0–5. The two OCP_THR entries take
        ''' 3–7 of 51 and 52, whose 0–2 are the OVP and UVP thresholds.
        ''' </summary>
        Public OCP_MODE As New stRegisterList("ocp_mode", 50, 6, 2)
        Public LOOP_1_OCP_THR As New stRegisterList("loop_1_ocp_thr", 51, 3, 5)
        Public LOOP_2_OCP_THR As New stRegisterList("loop_2_ocp_thr", 52, 3, 5)

        ''' <summary>
        ''' Position 0 of index 58. ENAB_SVI_C_D_PULLUP (1), ENAB_SVI_T_PULLUP (2) and
        ''' LOOP_2_CURRENT_OFFSET (3–7) complete it.
        ''' </summary>
        Public INDIVIDUAL_MODE As New stRegisterList("individual_mode", 58, 0, 1)
        Public LOOP_1_SLOW_IPH_MAX As New stRegisterList("loop_1_slow_iph_max", 77, 3, 5)
        Public LOOP_2_SLOW_IPH_MAX As New stRegisterList("loop_2_slow_iph_max", 78, 3, 5)

        ''' <summary>
        ''' Positions 3–7 of index 49, alongside REDUCE_DVID_SPEED_BY_10X at 0 and VR_HOT_MODE at
        ''' 1–2.
        ''' </summary>
        Public OTP_THRESH As New stRegisterList("otp_thresh", 49, 3, 5)
        Public TEMP_MAX As New stRegisterList("temp_max", 50, 0, 6)
        Public SECOND_TSEN_EN_REG As New stRegisterList("second_tsen_en_reg", 93, 2, 1)

        ''' <summary>
        ''' Three wide at 0–2 of index 51. It is paired with UVP_THRESH at 0–2 of index 52.
        ''' </summary>
        Public OVP_THRESH As New stRegisterList("ovp_thresh", 51, 0, 3)
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", 57, 2, 1)
        Public DISABLE_VCPU_HIGH_WITH_NO_V12 As New stRegisterList("disable_vcpu_high_with_no_v12", 73, 0, 1)
        Public EN_OVP_ON_DISABLE As New stRegisterList("en_ovp_on_disable", 76, 0, 1)
        Public FIX_OVP_THRESH As New stRegisterList("fix_ovp_thresh", 105, 0, 2)
        ''' <summary>
        ''' Seven wide at positions 1–7 of index 71. VID_DECAY_MODE takes 0.
        ''' </summary>
        Public P_IN_THR As New stRegisterList("p_in_thr", 71, 1, 7)

        Public UVP_THRESH As New stRegisterList("uvp_thresh", 52, 0, 3)
        Public ADC_UVP As New stRegisterList("adc_uvp", 56, 5, 1)
        Public AVP_EN_4UVP_LOOP_1 As New stRegisterList("avp_en_4uvp_loop_1", 77, 2, 1)
        Public AVP_EN_4UVP_LOOP_2 As New stRegisterList("avp_en_4uvp_loop_2", 78, 2, 1)
        Public DISABLE_VCPU_LOW_ON_START_UP As New stRegisterList("disable_vcpu_low_on_start_up", 139, 5, 1)
        ''' <summary>
        ''' Indexes 64 and 65 hold one full-width entry each.
        ''' </summary>
        Public V12_UV_HTH As New stRegisterList("v12_uv_hth", 64, 0, 8)
        Public V12_UV_LTH As New stRegisterList("v12_uv_lth", 65, 0, 8)
        Public VIN_DIV_MODE As New stRegisterList("vin_div_mode", 73, 1, 1)
        Public VAUX_EN As New stRegisterList("vaux_en", 93, 1, 1)

        Public GPR_2 As New stRegisterList("gpr_2", 62, 0, 8)
        Public GPR_1 As New stRegisterList("gpr_1", 63, 0, 8)
        ''' <summary>
        ''' Index 66 is named twice. This entry covers all eight positions, while
        ''' SECOND_ENABLE_PIN_SELECT and the VR125_* entries split the same index into 1 + 1 + 1 + 2
        ''' + 1 + 1 + 1. Both views refer to the same positions.
        ''' </summary>
        Public GPU_MAIN_VID_VALUE_0 As New stRegisterList("gpu_main_vid_value_0", 66, 0, 8)
        Public GPU_MAIN_VID_VALUE_1 As New stRegisterList("gpu_main_vid_value_1", 67, 0, 8)
        Public GPU_MAIN_VID_VALUE_2 As New stRegisterList("gpu_main_vid_value_2", 68, 0, 8)
        Public GPU_MAIN_VID_VALUE_3 As New stRegisterList("gpu_main_vid_value_3", 69, 0, 8)
        Public GPU_SECOND_VID_VALUE_0 As New stRegisterList("gpu_second_vid_value_0", 70, 0, 8)
        ''' <summary>
        ''' Position 0 of index 75. TELEMETRY_BW at 1 and LOOP_1_TEMP_OFFSET at 2–7 complete it.
        ''' </summary>
        Public VBOOT_TRANS_ENABLE As New stRegisterList("vboot_trans_enable", 75, 0, 1)
        Public GPU_LOOP_1_DVID_SPEED As New stRegisterList("gpu_loop_1_dvid_speed", 104, 2, 2)
        Public GPU_LOOP_2_DVID_SPEED As New stRegisterList("gpu_loop_2_dvid_speed", 104, 4, 2)
        Public LOOP_1_GPU_START_DVID As New stRegisterList("loop_1_gpu_start_dvid", 104, 6, 1)
        Public LOOP_2_GPU_START_DVID As New stRegisterList("loop_2_gpu_start_dvid", 104, 7, 1)

        ''' <summary>
        ''' Index 18 is covered as 1 + 7: an enable at 0 and a seven-wide address at 1–7.
        ''' </summary>
        Public I2C_ENABLE As New stRegisterList("i2c_enable", 18, 0, 1)
        Public I2C_HIGH_SPEED_MODE As New stRegisterList("i2c_high_speed_mode", 72, 0, 1)
        Public I2C_ADDRESS As New stRegisterList("i2c_address", 18, 1, 7)
        ''' <summary>
        ''' Index 19 reverses the usual loop order: loop 2 is in the low half (0–3) and loop 1 in
        ''' the high half (4–7).
        ''' </summary>
        Public LOOP_2_SVID_LOCAL_ADDR As New stRegisterList("loop_2_svid_local_addr", 19, 0, 4)
        Public LOOP_1_SVID_LOCAL_ADDR As New stRegisterList("loop_1_svid_local_addr", 19, 4, 4)
        ''' <summary>
        ''' Four wide at 0–3 of index 39. DELAY_MODE (4) and ENABLE_DELAY_TIME (5–7) complete it.
        ''' </summary>
        Public LOCAL_PMBUS_ADDR As New stRegisterList("local_pmbus_addr", 39, 0, 4)
        ''' <summary>
        ''' Positions 0 and 1 of index 42. LOOP_1_KI takes 2–7.
        ''' </summary>
        Public I2C_TAKE_ADDR_FROM_EXT As New stRegisterList("i2c_take_addr_from_ext", 42, 0, 1)
        Public SVID_TAKE_ADDR_FROM_EXT As New stRegisterList("svid_take_addr_from_ext", 42, 1, 1)
        ''' <summary>
        ''' Position 6 of index 66, one of the pieces that overlap GPU_MAIN_VID_VALUE_0.
        ''' </summary>
        Public VR125_LOOP_2_ADDR_ACTIVE As New stRegisterList("vr125_loop_2_addr_active", 66, 6, 1)
        Public ADDR_16_MODE As New stRegisterList("addr_16_mode", 104, 0, 1)
        ''' <summary>
        ''' Index 229 is named only at positions 6 and 7.
        ''' </summary>
        Public I2C_LOCK As New stRegisterList("i2c_lock", 229, 6, 1)
        Public ADDRESS_LOCK As New stRegisterList("address_lock", 229, 7, 1)

        ''' <summary>
        ''' Position 0 of index 16. The four SVID_* entries below take 1–2, 3–4, 5–6 and 7.
        ''' </summary>
        Public DECAY_ALERT_MODE As New stRegisterList("decay_alert_mode", 16, 0, 1)
        Public AUTO_ALERT As New stRegisterList("auto_alert", 56, 3, 1)
        ''' <summary>
        ''' These VR125 entries take positions 0, 2, 3–4 and 5 of index 66. SECOND_ENABLE_PIN_SELECT
        ''' (1), VR125_LOOP_2_ADDR_ACTIVE (6) and VR125_MODE_NVM (7) fill the rest.
        ''' </summary>
        Public VR125_ALERT_ON_STARTUP As New stRegisterList("vr125_alert_on_startup", 66, 0, 1)
        Public VR125_DISABLE_SECOND_LOOP As New stRegisterList("vr125_disable_second_loop", 66, 2, 1)
        Public VR125_VBOOT_VALUE As New stRegisterList("vr125_vboot_value", 66, 3, 2)
        Public VR125_TRANSLATE As New stRegisterList("vr125_translate", 66, 5, 1)

        ''' <summary>
        ''' Indexes 110, 111 and 112 are consecutive full-width entries.
        ''' </summary>
        Public TIMEOUT_VALUE As New stRegisterList("timeout_value", 110, 0, 8)
        Public LOOP_1_VOUTMAX As New stRegisterList("loop_1_VoutMax", 111, 0, 8)
        Public LOOP_2_VOUTMAX As New stRegisterList("loop_2_VoutMax", 112, 0, 8)

        ''' <summary>
        ''' Positions 6 and 7 of 114 and 115, above the six-wide GPR_MFR fields.
        ''' </summary>
        Public LOOP_1_LOCK_VID As New stRegisterList("loop_1_lock_vid", 114, 6, 1)
        Public LOOP_1_VR_READY_0V As New stRegisterList("loop_1_vr_ready_0v", 114, 7, 1)
        Public LOOP_2_LOCK_VID As New stRegisterList("loop_2_lock_vid", 115, 6, 1)
        Public LOOP_2_VR_READY_0V As New stRegisterList("loop_2_vr_ready_0v", 115, 7, 1)

        ''' <summary>
        ''' Position 7 of index 137, above GPR_MFR4 at 6.
        ''' </summary>
        Public DISABLE_PS_IN_DVID As New stRegisterList("disable_ps_in_dvid", 137, 7, 1)
        Public SLOW_END_DVID_ENABLE As New stRegisterList("slow_end_dvid_enable", 138, 0, 1)
        Public HYST_ENABLE As New stRegisterList("hyst_enable", 139, 6, 1)
        Public SVID_POWER_STATE_READ_MODE As New stRegisterList("svid_power_state_read_mode", 139, 7, 1)
        Public CLEAR_GAMER_WITH_0_V_ENABLE As New stRegisterList("clear_gamer_with_0_v_enable", 143, 5, 1)
        Public V12_CLEAR_REGISTER_ENABLE As New stRegisterList("v12_clear_register_enable", 143, 6, 1)
        Public EARLY_CLEAR_ENABLE As New stRegisterList("early_clear_enable", 143, 7, 1)
        Public VR125_MODE_NVM As New stRegisterList("vr125_mode_nvm", 66, 7, 1)

        ''' <summary>
        ''' Indexes 36 and 37 are full width, one per loop.
        ''' </summary>
        Public LOOP_1_LL_REG As New stRegisterList("loop_1_ll_reg", 36, 0, 8)
        Public LOOP_2_LL_REG As New stRegisterList("loop_2_ll_reg", 37, 0, 8)
        Public LOOP_1_LL_EN As New stRegisterList("loop_1_ll_en", 56, 0, 1)
        Public LOOP_2_LL_EN As New stRegisterList("loop_2_ll_en", 56, 1, 1)
        ''' <summary>
        ''' This load-line group reaches into the read-write range: the RLL fields sit at 3–7 of 243
        ''' and 244.
        ''' </summary>
        Public LOOP_1_RLL As New stRegisterList("loop_1_rll", 243, 3, 5)
        Public RLL_OVERRIDE As New stRegisterList("rll_override", 244, 2, 1)
        Public LOOP_2_RLL As New stRegisterList("loop_2_rll", 244, 3, 5)
        ''' <summary>
        ''' Index 61 is split into four-wide halves.
        ''' </summary>
        Public LOOP_1_VMAX As New stRegisterList("loop_1_vmax", 61, 0, 4)
        Public LOOP_2_VMAX As New stRegisterList("loop_2_vmax", 61, 4, 4)
        ''' <summary>
        ''' Position 2 of 105 and 107. The MANUAL_VID entries at 106 and 108 are full width, one per
        ''' loop.
        ''' </summary>
        Public LOOP_1_PS_OVERRIDE As New stRegisterList("loop_1_ps_override", 105, 2, 1)
        Public LOOP_1_MANUAL_VID As New stRegisterList("loop_1_manual_vid", 106, 0, 8)
        Public LOOP_2_PS_OVERRIDE As New stRegisterList("loop_2_ps_override", 107, 2, 1)
        Public LOOP_2_MANUAL_VID As New stRegisterList("loop_2_manual_vid", 108, 0, 8)
        ''' <summary>
        ''' Only position 7 of index 228 is named.
        ''' </summary>
        Public VMAX_LOCK As New stRegisterList("vmax_lock", 228, 7, 1)

        ''' <summary>
        ''' Indexes 16 and 17 share the same 2 + 2 + 2 + 1 layout from position 1 upward. Position 0
        ''' is DECAY_ALERT_MODE on 16 and MULTI_VR_DEFAULT on 17.
        ''' </summary>
        Public SVID_GLITCH_EATER_DEL As New stRegisterList("svid_glitch_eater_del", 16, 1, 2)
        Public SVID_DEL_SKEW As New stRegisterList("svid_del_skew", 16, 3, 2)
        Public SVID_FILTER_CORNER As New stRegisterList("svid_filter_corner", 16, 5, 2)
        Public SVID_TCO_DELAY_MODE As New stRegisterList("svid_tco_delay_mode", 16, 7, 1)
        Public SMB_GLITCH_EATER_DEL As New stRegisterList("smb_glitch_eater_del", 17, 1, 2)
        Public SMB_DEL_SKEW As New stRegisterList("smb_del_skew", 17, 3, 2)
        Public SMB_FILTER_CORNER As New stRegisterList("smb_filter_corner", 17, 5, 2)
        Public SMB_TCO_DELAY_MODE As New stRegisterList("smb_tco_delay_mode", 17, 7, 1)

        ''' <summary>
        ''' Index 38 is split into four-wide halves.
        ''' </summary>
        Public LOOP_1_VID_OFFSET As New stRegisterList("loop_1_vid_offset", 38, 0, 4)
        Public LOOP_2_VID_OFFSET As New stRegisterList("loop_2_vid_offset", 38, 4, 4)
        ''' <summary>
        ''' Positions 3–7 of 57 and 58. The lower three positions of each are filled by one-wide
        ''' entries from other groups.
        ''' </summary>
        Public LOOP_1_CURRENT_OFFSET As New stRegisterList("loop_1_current_offset", 57, 3, 5)
        Public LOOP_2_CURRENT_OFFSET As New stRegisterList("loop_2_current_offset", 58, 3, 5)
        ''' <summary>
        ''' Indexes 59 and 60 are each split into four-wide halves, loop 1 low and loop 2 high.
        ''' </summary>
        Public LOOP_1_IIN_FIXED_OFFSET As New stRegisterList("loop_1_iin_fixed_offset", 59, 0, 4)
        Public LOOP_2_IIN_FIXED_OFFSET As New stRegisterList("loop_2_iin_fixed_offset", 59, 4, 4)
        Public LOOP_1_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_1_iin_per_phase_offset", 60, 0, 4)
        Public LOOP_2_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_2_iin_per_phase_offset", 60, 4, 4)
        ''' <summary>
        ''' Six wide at 2–7 of 75 and 76, above two one-wide entries on each index.
        ''' </summary>
        Public LOOP_1_TEMP_OFFSET As New stRegisterList("loop_1_temp_offset", 75, 2, 6)
        Public LOOP_2_TEMP_OFFSET As New stRegisterList("loop_2_temp_offset", 76, 2, 6)

        ''' <summary>
        ''' Indexes 30 to 33 each hold two four-wide phase gains, the lower phase number in the low
        ''' half.
        ''' </summary>
        Public PH1_GAIN As New stRegisterList("ph1_gain", 30, 0, 4)
        Public PH2_GAIN As New stRegisterList("ph2_gain", 30, 4, 4)
        Public PH3_GAIN As New stRegisterList("ph3_gain", 31, 0, 4)
        Public PH4_GAIN As New stRegisterList("ph4_gain", 31, 4, 4)
        Public PH5_GAIN As New stRegisterList("ph5_gain", 32, 0, 4)
        Public PH6_GAIN As New stRegisterList("ph6_gain", 32, 4, 4)
        Public PH7_GAIN As New stRegisterList("ph7_gain", 33, 0, 4)
        Public PH8_GAIN As New stRegisterList("ph8_gain", 33, 4, 4)
        ''' <summary>
        ''' Positions 0 and 1 of index 57, below VCPU_HIGH_RELEASE_EN at 2 and LOOP_1_CURRENT_OFFSET
        ''' at 3–7.
        ''' </summary>
        Public LOOP_1_LOW_PBAL_EN As New stRegisterList("loop_1_low_pbal_en", 57, 0, 1)
        Public LOOP_2_LOW_PBAL_EN As New stRegisterList("loop_2_low_pbal_en", 57, 1, 1)

        ''' <summary>
        ''' Indexes 82, 84 and 92 are each split into four-wide halves per loop.
        ''' </summary>
        Public LOOP_1_HSPB_FTH As New stRegisterList("loop_1_hspb_fth", 82, 0, 4)
        Public LOOP_2_HSPB_FTH As New stRegisterList("loop_2_hspb_fth", 82, 4, 4)
        Public LOOP_1_HSPB_HTH As New stRegisterList("loop_1_hspb_hth", 84, 0, 4)
        Public LOOP_2_HSPB_HTH As New stRegisterList("loop_2_hspb_hth", 84, 4, 4)
        Public LOOP_1_HSPB_DELTA As New stRegisterList("loop_1_hspb_delta", 92, 0, 4)
        Public LOOP_2_HSPB_DELTA As New stRegisterList("loop_2_hspb_delta", 92, 4, 4)

        ''' <summary>
        ''' Six wide at 2–7 of 41 to 43 and 45 to 47, above the SR_SLOW, SR_FAST and other
        ''' low-position entries. The KPOLE entries split 44 and 48 into halves.
        ''' </summary>
        Public LOOP_1_KP As New stRegisterList("loop_1_kp", 41, 2, 6)
        Public LOOP_1_KI As New stRegisterList("loop_1_ki", 42, 2, 6)
        Public LOOP_1_KD As New stRegisterList("loop_1_kd", 43, 2, 6)
        Public LOOP_1_KPOLE1 As New stRegisterList("loop_1_kpole1", 44, 0, 4)
        Public LOOP_1_KPOLE2 As New stRegisterList("loop_1_kpole2", 44, 4, 4)
        Public LOOP_2_KP As New stRegisterList("loop_2_kp", 45, 2, 6)
        Public LOOP_2_KI As New stRegisterList("loop_2_ki", 46, 2, 6)
        Public LOOP_2_KD As New stRegisterList("loop_2_kd", 47, 2, 6)
        Public LOOP_2_KPOLE1 As New stRegisterList("loop_2_kpole1", 48, 0, 4)
        Public LOOP_2_KPOLE2 As New stRegisterList("loop_2_kpole2", 48, 4, 4)

        ''' <summary>
        ''' Two wide at positions 1–2 of index 49.
        ''' </summary>
        Public VR_HOT_MODE As New stRegisterList("vr_hot_mode", 49, 1, 2)
        ''' <summary>
        ''' Two wide at 6–7 of index 56.
        ''' </summary>
        Public PAD_OUTPUT_MODE As New stRegisterList("pad_output_mode", 56, 6, 2)
        Public SECOND_ENABLE_PIN_SELECT As New stRegisterList("second_enable_pin_select", 66, 1, 1)
        Public SECOND_ENABLE_FROM_PIN As New stRegisterList("second_enable_from_pin", 76, 1, 1)

        ''' <summary>
        ''' Indexes 26 to 29 are four-wide halves. Loop 1 uses seven halves (26 low through 29 low),
        ''' and LOOP_2_PHASE1_THRESH takes the high half of 29.
        ''' </summary>
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", 26, 0, 4)
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", 26, 4, 4)
        Public LOOP_1_PHASE3_DELTA As New stRegisterList("loop_1_phase3_delta", 27, 0, 4)
        Public LOOP_1_PHASE4_DELTA As New stRegisterList("loop_1_phase4_delta", 27, 4, 4)
        Public LOOP_1_PHASE5_DELTA As New stRegisterList("loop_1_phase5_delta", 28, 0, 4)
        Public LOOP_1_PHASE6_DELTA As New stRegisterList("loop_1_phase6_delta", 28, 4, 4)
        Public LOOP_1_PHASE7_DELTA As New stRegisterList("loop_1_phase7_delta", 29, 0, 4)
        Public LOOP_2_PHASE1_THRESH As New stRegisterList("loop_2_phase1_thresh", 29, 4, 4)
        ''' <summary>
        ''' Indexes 53 and 54 are each split 3 + 5.
        ''' </summary>
        Public LOOP_1_DE_THRESH As New stRegisterList("loop_1_de_thresh", 53, 0, 3)
        Public LOOP_1_PULSE_WIDTH_DE As New stRegisterList("loop_1_pulse_width_de", 53, 3, 5)
        Public LOOP_2_DE_THRESH As New stRegisterList("loop_2_de_thresh", 54, 0, 3)
        Public LOOP_2_PULSE_WIDTH_DE As New stRegisterList("loop_2_pulse_width_de", 54, 3, 5)

        ''' <summary>
        ''' Positions 0, 1 and 2 of index 55 for loop 1. Loop 2 has only the one-wide AUTO_PS_MODE
        ''' at 6.
        ''' </summary>
        Public LOOP_1_P_ACTIVE_PSI As New stRegisterList("loop_1_p_active_psi", 55, 0, 1)
        Public LOOP_1_P_ACTIVE_MIN As New stRegisterList("loop_1_p_active_min", 55, 1, 1)
        Public LOOP_1_AUTO_PS_MODE As New stRegisterList("loop_1_auto_ps_mode", 55, 2, 1)
        Public LOOP_2_AUTO_PS_MODE As New stRegisterList("loop_2_auto_ps_mode", 55, 6, 1)

        ''' <summary>
        ''' Six wide at 2–7 of 72 and 73.
        ''' </summary>
        Public LOOP_1_NI_THRESH As New stRegisterList("loop_1_ni_thresh", 72, 2, 6)
        Public LOOP_2_NI_THRESH As New stRegisterList("loop_2_ni_thresh", 73, 2, 6)
        ''' <summary>
        ''' Index 74 is split into four-wide halves.
        ''' </summary>
        Public LOOP_1_OFF_TIME_ADJ As New stRegisterList("loop_1_off_time_adj", 74, 0, 4)
        Public LOOP_2_OFF_TIME_ADJ As New stRegisterList("loop_2_off_time_adj", 74, 4, 4)

        ''' <summary>
        ''' Index 83 is split into four-wide halves.
        ''' </summary>
        Public LOOP_1_LE_TH As New stRegisterList("loop_1_le_th", 83, 0, 4)
        Public LOOP_2_LE_TH As New stRegisterList("loop_2_le_th", 83, 4, 4)
        ''' <summary>
        ''' Indexes 34 and 35 are full width, one per loop.
        ''' </summary>
        Public LOOP_1_SW_PERIOD As New stRegisterList("loop_1_sw_period", 34, 0, 8)
        Public LOOP_2_SW_PERIOD As New stRegisterList("loop_2_sw_period", 35, 0, 8)
        ''' <summary>
        ''' The two PHASE_MULT entries are not placed alike: loop 1 uses 0–1 of index 46, while loop
        ''' 2 uses 0–1 of index 87.
        ''' </summary>
        Public LOOP_1_PHASE_MULT As New stRegisterList("loop_1_phase_mult", 46, 0, 2)
        Public PWM_EN_ATS As New stRegisterList("pwm_en_ats", 56, 2, 1)
        Public LOOP_2_PHASE_MULT As New stRegisterList("loop_2_phase_mult", 87, 0, 2)
        ''' <summary>
        ''' The two PW_LIMIT entries fill 2–4 and 5–7 of index 87 above LOOP_2_PHASE_MULT.
        ''' </summary>
        Public LOOP_1_PW_LIMIT As New stRegisterList("loop_1_pw_limit", 87, 2, 3)
        Public LOOP_2_PW_LIMIT As New stRegisterList("loop_2_pw_limit", 87, 5, 3)
        ''' <summary>
        ''' Indexes 95 and 96 are full width, one per loop.
        ''' </summary>
        Public LOOP_1_K_VREF As New stRegisterList("loop_1_k_vref", 95, 0, 8)
        Public LOOP_2_K_VREF As New stRegisterList("loop_2_k_vref", 96, 0, 8)
        ''' <summary>
        ''' Positions 6 and 7 of index 136, above the three two-wide fields.
        ''' </summary>
        Public LOOP_1_FORCE_OFF_TIME As New stRegisterList("loop_1_force_off_time", 136, 6, 1)
        Public LOOP_2_FORCE_OFF_TIME As New stRegisterList("loop_2_force_off_time", 136, 7, 1)
        ''' <summary>
        ''' Positions 0–3 of index 170, shared with the VID_DECODE_8 flags at 6 and 7.
        ''' </summary>
        Public L1_P_ACTIVE_TARGET As New stRegisterList("l1_p_active_target", 170, 0, 3)
        Public L2_P_ACTIVE_TARGET As New stRegisterList("l2_p_active_target", 170, 3, 1)

        ''' <summary>
        ''' Indexes 79 and 80 hold the user password LSB and MSB. The try-password pair sits in the
        ''' read-write range at 246 and 247.
        ''' </summary>
        Public USR_PASSWORD_LSB As New stRegisterList("usr_password_lsb", 79, 0, 8)
        Public USR_PASSWORD_MSB As New stRegisterList("usr_password_msb", 80, 0, 8)
        ''' <summary>
        ''' Index 81 is split into four two-wide fields: 0–1, 2–3, 4–5 and 6–7.
        ''' </summary>
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", 81, 0, 2)
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", 81, 2, 2)
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", 81, 4, 2)
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", 81, 6, 2)
        ''' <summary>
        ''' Position 0 of index 234. RW_FPGA1 takes 1–7.
        ''' </summary>
        Public WRITE_PROTECT_FOREVER_OVERRIDE As New stRegisterList("write_protect_forever_override", 234, 0, 1)
        Public USR_TRY_PASSWORD_LSB As New stRegisterList("usr_try_password_lsb", 246, 0, 8)
        Public USR_TRY_PASSWORD_MSB As New stRegisterList("usr_try_password_msb", 247, 0, 8)
        ''' <summary>
        ''' Two wide at 0–1 of index 20, below DEVICE_PERSONALITIES and LOOPS_CONFIGURATION.
        ''' </summary>
        Public SEQUENCE_MODE As New stRegisterList("sequence_mode", 20, 0, 2)
        ''' <summary>
        ''' Indexes 23 and 24 are full width, one per loop.
        ''' </summary>
        Public LOOP_1_VBOOT As New stRegisterList("loop_1_vboot", 23, 0, 8)
        Public LOOP_2_VBOOT As New stRegisterList("loop_2_vboot", 24, 0, 8)

        ''' <summary>
        ''' Positions 4 and 5–7 of index 39, above LOCAL_PMBUS_ADDR at 0–3.
        ''' </summary>
        Public DELAY_MODE As New stRegisterList("delay_mode", 39, 4, 1)
        Public ENABLE_DELAY_TIME As New stRegisterList("enable_delay_time", 39, 5, 3)
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", 75, 1, 1)
        ''' <summary>
        ''' Index 40 is split 3 + 5. VGD_INVERT takes position 0 of 41.
        ''' </summary>
        Public R_VGD As New stRegisterList("r_vgd", 40, 0, 3)
        Public VGD_MIN As New stRegisterList("vgd_min", 40, 3, 5)
        Public VGD_INVERT As New stRegisterList("vgd_invert", 41, 0, 1)

        ''' <summary>
        ''' Position 1 of 72, and positions 3 and 4 of 139.
        ''' </summary>
        Public VGD_EN_ATS As New stRegisterList("vgd_en_ats", 72, 1, 1)
        Public VGD_TRISTATE As New stRegisterList("vgd_tristate", 139, 3, 1)
        Public VGD_VALUE As New stRegisterList("vgd_value", 139, 4, 1)

        ''' <summary>
        ''' Inclusive bounds of the five index ranges, written in hex. Trim is 0–15, user 16–103,
        ''' mfr 104–144, read-only 145–205 and read-write 208–249. Each range starts one after the
        ''' previous end, except that 206 and 207 belong to none.
        ''' </summary>
        Public MtpTrimStart As Integer = &H0
        Public MtpTrimEnd As Integer = &HF
        Public MtpUserStart As Integer = &H10
        Public MtpUserEnd As Integer = &H67
        Public MtpMfrStart As Integer = &H68
        Public MtpMfrEnd As Integer = &H90
        ''' <summary>
        ''' &amp;H91 = 145 and &amp;HCD = 205, matching SILICON_VER and PRODUCT_ID, the lowest and
        ''' highest read-only entries.
        ''' </summary>
        Public MtpReadOnlyStart As Integer = &H91
        Public MtpReadOnlyEnd As Integer = &HCD
        ''' <summary>
        ''' &amp;HD0 = 208 and &amp;HF9 = 249, matching OTP_COMMAND and TRIM_TRY_PASSWORD_MSB.
        ''' </summary>
        Public MtpReadWriteStart As Integer = &HD0
        Public MtpReadWriteEnd As Integer = &HF9

        ''' <summary>
        ''' Instance field initializers run in textual order, so these lines must stay below the
        ''' bounds they read. If they were moved above, the bounds would still be 0, and
        ''' MtpUserLength would come out as 0 - 0 + 1 = 1.
        ''' </summary>
        Public MtpTrimLength As Integer = MtpTrimEnd + 1
        ''' <summary>
        ''' Inclusive count: User is &amp;H67 - &amp;H10 + 1 = 103 - 16 + 1 = 88, and Mfr is
        ''' &amp;H90 - &amp;H68 + 1 = 144 - 104 + 1 = 41.
        ''' </summary>
        Public MtpUserLength As Integer = MtpUserEnd - MtpUserStart + 1
        Public MtpMfrLength As Integer = MtpMfrEnd - MtpMfrStart + 1
        ''' <summary>
        ''' ReadOnly is 205 - 145 + 1 = 61, and ReadWrite is 249 - 208 + 1 = 42. With Trim's 16 the
        ''' five lengths total 248, two short of 0–249 because 206 and 207 are excluded.
        ''' </summary>
        Public MtpReadOnlyLength As Integer = MtpReadOnlyEnd - MtpReadOnlyStart + 1
        Public MtpReadWriteLength As Integer = MtpReadWriteEnd - MtpReadWriteStart + 1
#End Region
    End Class
End Module
