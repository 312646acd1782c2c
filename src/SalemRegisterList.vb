''' <summary>
''' Sets up one shared register map for a device. Most public fields of SalemRegisterClass are
''' stRegisterList objects, each built from a lowercase name, a byte address between 0 and 255, a
''' lowest bit and a bit width. The trailing Integer fields split that 256-byte address space into
''' six inclusive ranges (trim, user, manufacturer, read-only, read-write and user read-only) and
''' give each range a length. Callers reach all of it through the module-level Salem instance. Many
''' bytes hold several fields side by side, so updating one field at byte level must keep the other
''' bits of that byte. Nothing runs here except field initializers, which execute in declaration
''' order when the instance is built.
''' </summary>
Module SalemRegisterList

    ''' <summary>
    ''' Salem is the one module-level instance that all callers share. Assigning a new value to it,
    ''' or to any of its public fields, changes the map for every caller that reads it afterwards.
    ''' It is created by the module's shared initialization before any module member is first used.
    ''' </summary>
    Public Salem As New SalemRegisterClass

    ''' <summary>
    ''' The constructor arguments follow the layout the summaries give for byte 28: name, byte
    ''' address, lowest bit and width. A field's mask within its byte is (2^width - 1) shifted left
    ''' by its bit. ADC2_RFLAG (bit 0, width 2) covers 0x03 of byte 186, and L1_P_ACTIVE_TARGET (bit
    ''' 2, width 3) covers 0x1C of the same byte.
    ''' </summary>
    Public Class SalemRegisterClass
        ''' <summary>
        ''' Five fields spread through the list fill byte 186 from bit 0 to bit 7: this one (0-1),
        ''' L1_P_ACTIVE_TARGET (2-4), L2_P_ACTIVE_TARGET (5), LOOP_1_VID_DECODE_8 (6) and
        ''' LOOP_2_VID_DECODE_8 (7). No bit is free, so any new field at this address would overlap
        ''' one of them.
        ''' </summary>
        Public ADC2_RFLAG As New stRegisterList("adc2_rflag", 186, 0, 2)
        ''' <summary>
        ''' Byte 23 is shared by five fields declared far apart: GPR_TRIM_2 (bit 0),
        ''' DISABLE_HP_IIC_OC_ON_VRHOT (1), HP_CMD_ON (2), TORRITIX_CMD_ON (3) and this 4-bit field
        ''' (4-7). A whole-byte value built from one of them alone would replace the other four.
        ''' </summary>
        Public BG_TS As New stRegisterList("bg_ts", 23, 4, 4)
        ''' <summary>
        ''' Byte 7 holds TRIM_SYNC_ENABLE at bit 0, this field at bits 1-2 and LOOP_1_VADC_OFFSET at
        ''' bits 3-7. The loop-2 VADC offset lives in byte 24, not next to this one.
        ''' </summary>
        Public BGAP_DECODE As New stRegisterList("bgap_decode", 7, 1, 2)
        ''' <summary>
        ''' Bits 0-2 of byte 183 belong to LOOP_2_MAX_COND, LOOP_2_MIN_COND and OSC_TRIM_PASS. That
        ''' leaves bits 3-7 for this 5-bit field, whose values run from 0 to 31.
        ''' </summary>
        Public CURRENT_RO_SEL1 As New stRegisterList("current_ro_sel1", 183, 3, 5)
        Public TORRITIX_CMD_ON As New stRegisterList("torritix_cmd_on", 23, 3, 1)
        Public DISABLE_HP_IIC_OC_ON_VRHOT As New stRegisterList("disable_hp_iic_oc_on_vrhot", 23, 1, 1)
        ''' <summary>
        ''' A field with bit 0 and width 8 covers the whole byte, so its value is the raw byte, from
        ''' 0 to 255.
        ''' </summary>
        Public DTB_OUT As New stRegisterList("dtb_out", 192, 0, 8)
        ''' <summary>
        ''' The fault and warn codes sit at 190 and 189 in the read-only range. Their gains and
        ''' offsets (32-35) are in the trim range, and their two state bits share byte 191.
        ''' </summary>
        Public FAST_OCP_FAULT_CODE As New stRegisterList("fast_ocp_fault_code", 190, 0, 8)
        Public FAST_OCP_FAULT_GAIN As New stRegisterList("fast_ocp_fault_gain", 32, 0, 8)
        Public FAST_OCP_FAULT_OFFSET As New stRegisterList("fast_ocp_fault_offset", 33, 0, 8)
        ''' <summary>
        ''' FAST_OCP_FAULT_STATE (bit 7) and FAST_OCP_WARN_STATE (bit 6) are the only fields
        ''' declared at byte 191, so bits 0-5 of that byte carry no name in this map.
        ''' </summary>
        Public FAST_OCP_FAULT_STATE As New stRegisterList("fast_ocp_fault_state", 191, 7, 1)
        Public FAST_OCP_WARN_CODE As New stRegisterList("fast_ocp_warn_code", 189, 0, 8)
        Public FAST_OCP_WARN_GAIN As New stRegisterList("fast_ocp_warn_gain", 34, 0, 8)
        Public FAST_OCP_WARN_OFFSET As New stRegisterList("fast_ocp_warn_offset", 35, 0, 8)
        Public FAST_OCP_WARN_STATE As New stRegisterList("fast_ocp_warn_state", 191, 6, 1)
        ''' <summary>
        ''' Addresses 250-255 (SILICON_VER, PRODUCT_ID, MFR_ID_MAJ, MFR_ID_MIN, GPR_1_RO, GPR_2_RO)
        ''' hold one whole-byte field each. Together they cover exactly the span from
        ''' MtpUserReadOnlyStart to MtpUserReadOnlyEnd.
        ''' </summary>
        Public GPR_1_RO As New stRegisterList("gpr_1_ro", 254, 0, 8)
        Public GPR_2_RO As New stRegisterList("gpr_2_ro", 255, 0, 8)
        ''' <summary>
        ''' Byte 22 holds this single bit at bit 0 and MISC_ADC_OFFSET in bits 1-7. The offset
        ''' therefore adds twice its value to the raw byte: an offset of 5 contributes 10.
        ''' </summary>
        Public GPR_TRIM_1 As New stRegisterList("gpr_trim_1", 22, 0, 1)
        Public GPR_TRIM_2 As New stRegisterList("gpr_trim_2", 23, 0, 1)
        ''' <summary>
        ''' Byte 28 sits in the trim range and is shared by BRIVERIA_MODE (bit 0), PWM_EN_ATS (bit 1),
        ''' TRIM_PWM_EN_ATS (bit 2) and this 5-bit field (bits 3-7).
        ''' </summary>
        Public GPR_TRIM_3 As New stRegisterList("gpr_trim_3", 28, 3, 5)
        Public HP_CMD_ON As New stRegisterList("hp_cmd_on", 23, 2, 1)
        Public L1_P_ACTIVE_TARGET As New stRegisterList("l1_p_active_target", 186, 2, 3)
        Public L2_P_ACTIVE_TARGET As New stRegisterList("l2_p_active_target", 186, 5, 1)
        ''' <summary>
        ''' The AFE trims take one whole byte each, with loop 1 at bytes 1-3 and loop 2 at bytes
        ''' 4-6. By address the order within each loop is 5mV, 6mV, 10mV, but the declarations list
        ''' 10mV first, so declaration order and address order differ here.
        ''' </summary>
        Public LOOP_1_AFE_TRIM_10MV As New stRegisterList("loop_1_afe_trim_10mV", 3, 0, 8)
        Public LOOP_1_AFE_TRIM_5MV As New stRegisterList("loop_1_afe_trim_5mV", 1, 0, 8)
        Public LOOP_1_AFE_TRIM_6MV As New stRegisterList("loop_1_afe_trim_6mV", 2, 0, 8)
        Public LOOP_1_CHIP_ENABLE As New stRegisterList("loop_1_chip_enable", 179, 2, 1)
        ''' <summary>
        ''' Bytes 8, 9 and 10 each pack a 2-bit coarse trim in bits 0-1 and a 6-bit VID trim in bits
        ''' 2-7, for 5mV, 6mV and 10mV in that order. Loop 2 repeats the pattern in bytes 11-13. A
        ''' coarse value of 2 with a VID trim of 17 gives a byte of 17*4 + 2 = 70.
        ''' </summary>
        Public LOOP_1_COARSE_TRIM_10MV As New stRegisterList("loop_1_coarse_trim_10mV", 10, 0, 2)
        Public LOOP_1_COARSE_TRIM_5MV As New stRegisterList("loop_1_coarse_trim_5mV", 8, 0, 2)
        Public LOOP_1_COARSE_TRIM_6MV As New stRegisterList("loop_1_coarse_trim_6mV", 9, 0, 2)
        ''' <summary>
        ''' Bytes 25 and 26 each hold a 7-bit GM trim in bits 1-7. Bit 0 of byte 25 is
        ''' SM_ALERT_SHARE_PAD and bit 0 of byte 26 is LOOP_1_IMON_TRIM_RANGE_INCR, so that loop-1
        ''' bit shares a byte with the loop-2 GM trim.
        ''' </summary>
        Public LOOP_1_GM_TRIM As New stRegisterList("loop_1_gm_trim", 25, 1, 7)
        Public LOOP_1_IMON_GAIN_TRIM As New stRegisterList("loop_1_imon_gain_trim", 15, 0, 8)
        Public LOOP_1_IMON_OFFSET_TRIM As New stRegisterList("loop_1_imon_offset_trim", 14, 0, 8)
        Public LOOP_1_IMON_TRIM_RANGE_INCR As New stRegisterList("loop_1_imon_trim_range_incr", 26, 0, 1)
        ''' <summary>
        ''' The IS trims are whole bytes: loop 1 uses addresses 17-19 and loop 2 uses 20-21.
        ''' </summary>
        Public LOOP_1_IS_TRIM_6P2 As New stRegisterList("loop_1_is_trim_6p2", 17, 0, 8)
        Public LOOP_1_IS_TRIM_7P1 As New stRegisterList("loop_1_is_trim_7p1", 18, 0, 8)
        Public LOOP_1_IS_TRIM_8P0 As New stRegisterList("loop_1_is_trim_8p0", 19, 0, 8)
        ''' <summary>
        ''' Byte 182 packs the loop-1 MAX and MIN condition bits (0, 1) with OTP_TRIM_PTR (2-4) and
        ''' OTP_MFR_PTR (5-7). The loop-2 condition bits are in byte 183.
        ''' </summary>
        Public LOOP_1_MAX_COND As New stRegisterList("loop_1_max_cond", 182, 0, 1)
        Public LOOP_1_MIN_COND As New stRegisterList("loop_1_min_cond", 182, 1, 1)
        ''' <summary>
        ''' Byte 185 splits into two 4-bit SS_STATE fields, with loop 1 in the low nibble and loop 2
        ''' in the high nibble. A raw byte of 0x52 reads as loop 1 = 2 and loop 2 = 5.
        ''' </summary>
        Public LOOP_1_SS_STATE As New stRegisterList("loop_1_ss_state", 185, 0, 4)
        ''' <summary>
        ''' LOOP_1_SVID and LOOP_2_SVID are whole bytes at 176 and 177, the first two addresses of
        ''' the range that starts at MtpReadOnlyStart.
        ''' </summary>
        Public LOOP_1_SVID As New stRegisterList("loop_1_svid", 176, 0, 8)
        Public LOOP_1_VADC_OFFSET As New stRegisterList("loop_1_vadc_offset", 7, 3, 5)
        ''' <summary>
        ''' This whole byte and LOOP_1_VID_DECODE_8 (bit 6 of byte 186) hold nine bits between them.
        ''' Joined with the single bit on top, a decode byte of 20 with that bit set gives 256 + 20
        ''' = 276. Loop 2 pairs byte 188 with bit 7 of 186 in the same way.
        ''' </summary>
        Public LOOP_1_VID_DECODE As New stRegisterList("loop_1_vid_decode", 187, 0, 8)
        Public LOOP_1_VID_DECODE_8 As New stRegisterList("loop_1_vid_decode_8", 186, 6, 1)
        Public LOOP_1_VID_TRIM_10MV As New stRegisterList("loop_1_vid_trim_10mV", 10, 2, 6)
        Public LOOP_1_VID_TRIM_5MV As New stRegisterList("loop_1_vid_trim_5mV", 8, 2, 6)
        Public LOOP_1_VID_TRIM_6MV As New stRegisterList("loop_1_vid_trim_6mV", 9, 2, 6)
        Public LOOP_2_AFE_TRIM_10MV As New stRegisterList("loop_2_afe_trim_10mV", 6, 0, 8)
        Public LOOP_2_AFE_TRIM_5MV As New stRegisterList("loop_2_afe_trim_5mV", 4, 0, 8)
        Public LOOP_2_AFE_TRIM_6MV As New stRegisterList("loop_2_afe_trim_6mV", 5, 0, 8)
        Public LOOP_2_CHIP_ENABLE As New stRegisterList("loop_2_chip_enable", 179, 3, 1)
        Public LOOP_2_COARSE_TRIM_10MV As New stRegisterList("loop_2_coarse_trim_10mV", 13, 0, 2)
        Public LOOP_2_COARSE_TRIM_5MV As New stRegisterList("loop_2_coarse_trim_5mV", 11, 0, 2)
        Public LOOP_2_COARSE_TRIM_6MV As New stRegisterList("loop_2_coarse_trim_6mV", 12, 0, 2)
        Public LOOP_2_GM_TRIM As New stRegisterList("loop_2_gm_trim", 26, 1, 7)
        Public LOOP_2_IS_TRIM_6P2 As New stRegisterList("loop_2_is_trim_6p2", 20, 0, 8)
        Public LOOP_2_IS_TRIM_7P1 As New stRegisterList("loop_2_is_trim_7p1", 21, 0, 8)
        Public LOOP_2_MAX_COND As New stRegisterList("loop_2_max_cond", 183, 0, 1)
        Public LOOP_2_MIN_COND As New stRegisterList("loop_2_min_cond", 183, 1, 1)
        Public LOOP_2_SS_STATE As New stRegisterList("loop_2_ss_state", 185, 4, 4)
        Public LOOP_2_SVID As New stRegisterList("loop_2_svid", 177, 0, 8)
        Public LOOP_2_VADC_OFFSET As New stRegisterList("loop_2_vadc_offset", 24, 3, 5)
        Public LOOP_2_VID_DECODE As New stRegisterList("loop_2_vid_decode", 188, 0, 8)
        Public LOOP_2_VID_DECODE_8 As New stRegisterList("loop_2_vid_decode_8", 186, 7, 1)
        Public LOOP_2_VID_TRIM_10MV As New stRegisterList("loop_2_vid_trim_10mV", 13, 2, 6)
        Public LOOP_2_VID_TRIM_5MV As New stRegisterList("loop_2_vid_trim_5mV", 11, 2, 6)
        Public LOOP_2_VID_TRIM_6MV As New stRegisterList("loop_2_vid_trim_6mV", 12, 2, 6)
        ''' <summary>
        ''' Byte 181 puts the 5-bit OTP_STATE in bits 0-4 and three CRC flags above it:
        ''' TRIM_CRC_FLAG at 5, USR_CRC_FLAG at 6 and this one at 7.
        ''' </summary>
        Public MFR_CRC_FLAG As New stRegisterList("mfr_crc_flag", 181, 7, 1)
        Public MFR_ID_MAJ As New stRegisterList("mfr_id_maj", 252, 0, 8)
        Public MFR_ID_MIN As New stRegisterList("mfr_id_min", 253, 0, 8)
        Public MINMAX_VAL As New stRegisterList("minmax_val", 200, 0, 8)
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", 22, 1, 7)
        Public MISC_ADC_SC As New stRegisterList("misc_adc_sc", 16, 0, 8)
        Public MUXED_RO_REG1 As New stRegisterList("muxed_ro_reg1", 180, 0, 8)
        Public NVM_OSC_TRIM As New stRegisterList("nvm_osc_trim", 0, 0, 8)
        Public OSC_TRIM_PASS As New stRegisterList("osc_trim_pass", 183, 2, 1)
        Public OTP_MFR_PTR As New stRegisterList("otp_mfr_ptr", 182, 5, 3)
        Public OTP_STATE As New stRegisterList("otp_state", 181, 0, 5)
        Public OTP_TRIM_PTR As New stRegisterList("otp_trim_ptr", 182, 2, 3)
        ''' <summary>
        ''' Byte 184 declares RETRY_COUNTER in bits 1-3 and this field in bits 4-7, so bit 0 of that
        ''' byte has no name in this map.
        ''' </summary>
        Public OTP_USR_PTR As New stRegisterList("otp_usr_ptr", 184, 4, 4)
        Public POWER_OK As New stRegisterList("power_ok", 179, 1, 1)
        Public PREC_RES_TRIM As New stRegisterList("prec_res_trim", 27, 0, 8)
        Public PRODUCT_ID As New stRegisterList("product_id", 251, 0, 8)
        ''' <summary>
        ''' PRODUCT_ID_OTP at 31 is in the trim range, while PRODUCT_ID at 251 is in the user
        ''' read-only range. They are separate addresses.
        ''' </summary>
        Public PRODUCT_ID_OTP As New stRegisterList("product_id_otp", 31, 0, 8)
        ''' <summary>
        ''' Byte 198 gives bits 0-6 to PXI_ADJ_CNT and bit 7 to PXI_CODE_REF_LSB_H, whose partner
        ''' PXI_CODE_REF_LSB_L fills byte 199. With the H bit placed above the L byte, the two form
        ''' nine bits: H = 1 and L = 10 give 266.
        ''' </summary>
        Public PXI_ADJ_CNT As New stRegisterList("pxi_adj_cnt", 198, 0, 7)
        Public PXI_CODE_REF_LSB_H As New stRegisterList("pxi_code_ref_lsb_h", 198, 7, 1)
        Public PXI_CODE_REF_LSB_L As New stRegisterList("pxi_code_ref_lsb_l", 199, 0, 8)
        Public PXI_FILT As New stRegisterList("pxi_filt", 178, 0, 8)
        ''' <summary>
        ''' Byte 24 sets REG_1P8_TARGET in bits 0-2 under LOOP_2_VADC_OFFSET in bits 3-7. This
        ''' matches byte 7, where LOOP_1_VADC_OFFSET also takes bits 3-7.
        ''' </summary>
        Public REG_1P8_TARGET As New stRegisterList("reg_1p8_target", 24, 0, 3)
        Public RETRY_COUNTER As New stRegisterList("retry_counter", 184, 1, 3)
        Public RO_FPGA As New stRegisterList("ro_fpga", 197, 0, 8)
        Public SILICON_VER As New stRegisterList("silicon_ver", 250, 0, 8)
        Public SM_ALERT_SHARE_PAD As New stRegisterList("sm_alert_share_pad", 25, 0, 1)
        Public SVID_DATA_IN_BYTE As New stRegisterList("svid_data_in_byte", 193, 0, 8)
        Public TOTAL_INPUT_CURRENT As New stRegisterList("total_input_current", 201, 0, 8)
        Public TRIM_CRC_FLAG As New stRegisterList("trim_crc_flag", 181, 5, 1)
        ''' <summary>
        ''' Each password is split into LSB and MSB bytes at consecutive addresses, with the LSB at
        ''' the lower address. The trim password is at 29/30 and its try bytes at 239/240;
        ''' USR_PASSWORD is at 99/100 and USR_TRY_PASSWORD at 237/238. An LSB of 0x34 with an MSB of
        ''' 0x12 forms the 16-bit value 0x1234.
        ''' </summary>
        Public TRIM_PASSWORD_LSB As New stRegisterList("trim_password_lsb", 29, 0, 8)
        Public TRIM_PASSWORD_MSB As New stRegisterList("trim_password_msb", 30, 0, 8)
        Public TRIM_PWM_EN_ATS As New stRegisterList("trim_pwm_en_ats", 28, 2, 1)
        Public TRIM_SYNC_ENABLE As New stRegisterList("trim_sync_enable", 7, 0, 1)
        Public USR_CRC As New stRegisterList("usr_crc", 194, 0, 8)
        Public USR_CRC_FLAG As New stRegisterList("usr_crc_flag", 181, 6, 1)
        Public V3_LOW As New stRegisterList("v3_low", 179, 0, 1)
        Public VBOOT_VAL As New stRegisterList("vboot_val", 179, 4, 4)
        ''' <summary>
        ''' VIN1_FILT puts its MSB at 195, below its LSB at 196. This is the reverse of the password
        ''' pairs, so byte order can't be read from address order alone.
        ''' </summary>
        Public VIN1_FILT_LSB As New stRegisterList("vin1_filt_lsb", 196, 0, 8)
        Public VIN1_FILT_MSB As New stRegisterList("vin1_filt_msb", 195, 0, 8)
        ''' <summary>
        ''' Byte 120 holds POPULATED_CHECK (bit 0), SVI2_MODE (1), this flag (2) and
        ''' LOOP_2_ISCALE_MSB (3-7).
        ''' </summary>
        Public ACK_SUPPORT As New stRegisterList("ack_support", 120, 2, 1)
        ''' <summary>
        ''' Byte 118 holds ALWAYS_DECAY_DOWN, APPLICATION_MODE and INTERFACE_MODE in bits 0-2, under
        ''' LOOP_1_ISCALE_MSB in bits 3-7.
        ''' </summary>
        Public ALWAYS_DECAY_DOWN As New stRegisterList("always_decay_down", 118, 0, 1)
        Public AMD_CMD_MODE As New stRegisterList("amd_cmd_mode", 78, 5, 1)
        Public DELAY_OCP As New stRegisterList("delay_ocp", 67, 0, 1)
        ''' <summary>
        ''' Bits 0-2 of byte 163 are three separate pad flags. Bits 3-7 go to DONT_STOP_DAC,
        ''' DONT_RESTART_GAMER_ON_0_V, LOOP_2_PS_OVERRIDE and LOOP_2_PS_VALUE_MANUAL, while loop 1's
        ''' override and manual value sit in bits 2-4 of byte 161.
        ''' </summary>
        Public EN_HALF_DRV_PAD_1 As New stRegisterList("en_half_drv_pad_1", 163, 0, 1)
        Public EN_HALF_DRV_PAD_2 As New stRegisterList("en_half_drv_pad_2", 163, 1, 1)
        Public EN_HALF_DRV_PAD_3 As New stRegisterList("en_half_drv_pad_3", 163, 2, 1)
        ''' <summary>
        ''' Byte 161 is full: SLOW_END_DVID_ENABLE (0), V3_LPS_DISABLE (1), LOOP_1_PS_OVERRIDE (2),
        ''' LOOP_1_PS_VALUE_MANUAL (3-4), the two pull-up enables (5, 6) and ENABLE_VBOOT_100U (7).
        ''' </summary>
        Public ENAB_SVI_C_D_PULLUP As New stRegisterList("enab_svi_c_d_pullup", 161, 5, 1)
        Public ENAB_SVI_T_PULLUP As New stRegisterList("enab_svi_t_pullup", 161, 6, 1)
        ''' <summary>
        ''' GPR_1 and TOTAL_INPUT_POWER_MAX are both whole-byte fields at 138, and GPR_2 and
        ''' PIN_ALERT_THRESH are both whole-byte fields at 139. Each pair names the same eight bits,
        ''' so a value stored through one name is what the other name reads.
        ''' </summary>
        Public GPR_1 As New stRegisterList("gpr_1", 138, 0, 8)
        Public GPR_2 As New stRegisterList("gpr_2", 139, 0, 8)
        Public INTERFACE_MODE As New stRegisterList("interface_mode", 118, 2, 1)
        Public SVI2_MODE As New stRegisterList("svi2_mode", 120, 1, 1)
        Public VID_DECAY_MODE As New stRegisterList("vid_decay_mode", 91, 0, 1)
        ''' <summary>
        ''' Unlike the other BRIVERIA fields (141-145, user range), this bit is at address 28 in the
        ''' trim range.
        ''' </summary>
        Public BRIVERIA_MODE As New stRegisterList("briveria_mode", 28, 0, 1)
        ''' <summary>
        ''' The BRIVERIA thresholds and offsets are whole bytes at 142-145. The enable is bit 0 of
        ''' byte 141, shared with LOOP_1_ALERT_ON_0V (1), LOOP_2_ALERT_ON_0V (2),
        ''' LOOP_2_GAMER_PIN_EN (3) and LOOP_1_DUTYC_ADJ (4-7).
        ''' </summary>
        Public BRIVERIA_VOUT_OFFSET_DN As New stRegisterList("briveria_vout_offset_dn", 145, 0, 8)
        Public BRIVERIA_VOUT_OFFSET_EN As New stRegisterList("briveria_vout_offset_en", 141, 0, 1)
        Public BRIVERIA_VOUT_OFFSET_UP As New stRegisterList("briveria_vout_offset_up", 144, 0, 8)
        Public BRIVERIA_VOUT_THRESH_DN As New stRegisterList("briveria_vout_thresh_dn", 143, 0, 8)
        Public BRIVERIA_VOUT_THRESH_UP As New stRegisterList("briveria_vout_thresh_up", 142, 0, 8)
        Public DISABLE_VR_SHUTDOWN_PIN As New stRegisterList("disable_vr_shutdown_pin", 59, 5, 1)
        Public ENABLE_PIN_VBOOT As New stRegisterList("enable_pin_vboot", 129, 0, 1)
        Public ENABLE_VBOOT_100U As New stRegisterList("enable_vboot_100u", 161, 7, 1)
        ''' <summary>
        ''' LOOP_1_GAMER_PIN_EN is bit 4 of byte 137, but LOOP_2_GAMER_PIN_EN is bit 3 of byte 141,
        ''' so the two loops' pin enables are not a fixed offset apart.
        ''' </summary>
        Public LOOP_1_GAMER_PIN_EN As New stRegisterList("loop_1_gamer_pin_en", 137, 4, 1)
        ''' <summary>
        ''' The two GAMER_VID fields are whole bytes at 156 and 157, inside the manufacturer range.
        ''' </summary>
        Public LOOP_1_GAMER_VID As New stRegisterList("loop_1_gamer_vid", 156, 0, 8)
        ''' <summary>
        ''' Byte 154 packs both loops' GAMER_VID_LSB bits (0, 1) ahead of loop 1's PS override (2),
        ''' PS value (3-4), manual LL scale (5-6) and manual type (7). Byte 155 repeats bits 2-7 for
        ''' loop 2 but uses bits 0-1 for RST_IS_NULL and DECAY_ERROR_CHECK_MODE.
        ''' </summary>
        Public LOOP_1_PS_OVERRIDE_GAMER As New stRegisterList("loop_1_ps_override_gamer", 154, 2, 1)
        Public LOOP_1_PS_VALUE_GAMER As New stRegisterList("loop_1_ps_value_gamer", 154, 3, 2)
        Public LOOP_2_GAMER_PIN_EN As New stRegisterList("loop_2_gamer_pin_en", 141, 3, 1)
        Public LOOP_2_GAMER_VID As New stRegisterList("loop_2_gamer_vid", 157, 0, 8)
        Public LOOP_2_PS_OVERRIDE_GAMER As New stRegisterList("loop_2_ps_override_gamer", 155, 2, 1)
        Public LOOP_2_PS_VALUE_GAMER As New stRegisterList("loop_2_ps_value_gamer", 155, 3, 2)
        ''' <summary>
        ''' Byte 112 has one flag per bit: SVADDR_PIN_SEL, OCP_CFP, CURRENT_LIMITING_EN and
        ''' FINE_IN_RANGE_EN, then the two PWM_EN_ATS bits (4, 5) and the two HSPB_ENABLE bits (6,
        ''' 7), with loop 1 before loop 2 in each pair.
        ''' </summary>
        Public SVADDR_PIN_SEL As New stRegisterList("svaddr_pin_sel", 112, 0, 1)
        ''' <summary>
        ''' Bytes 59 and 60 share one layout for loops 1 and 2: DB_DURATION in bits 0-2,
        ''' DVID_BB_DELAY in 3-4, one flag in bit 5 (DISABLE_VR_SHUTDOWN_PIN in 59, DIS_SM_ALERT in
        ''' 60) and TSENSE_METHOD in 6-7.
        ''' </summary>
        Public LOOP_1_DB_DURATION As New stRegisterList("loop_1_db_duration", 59, 0, 3)
        Public LOOP_1_DIODE_BRAKE As New stRegisterList("loop_1_diode_brake", 116, 3, 1)
        ''' <summary>
        ''' In bytes 102-105 and 109-111 each loop has a 4-bit field, with loop 1 in bits 0-3 and
        ''' loop 2 in bits 4-7. A raw 0x7A in byte 104 gives LOOP_1_ERR_LTH = 10 and LOOP_2_ERR_LTH
        ''' = 7.
        ''' </summary>
        Public LOOP_1_ERR_LTH As New stRegisterList("loop_1_err_lth", 104, 0, 4)
        Public LOOP_1_FC_D As New stRegisterList("loop_1_fc_d", 109, 0, 4)
        Public LOOP_1_FC_HTH As New stRegisterList("loop_1_fc_hth", 105, 0, 4)
        ''' <summary>
        ''' Each FC_P has its own byte (107 for loop 1, 108 for loop 2) with the value in bits 0-4
        ''' and FC_SLOPE_TH in bits 5-7. FC_P therefore ranges 0-31 and the slope threshold 0-7.
        ''' </summary>
        Public LOOP_1_FC_P As New stRegisterList("loop_1_fc_p", 107, 0, 5)
        ''' <summary>
        ''' Bytes 116 and 117 each end in a 3-bit FC_SHAPE (bits 5-7) with DIODE_BRAKE at bit 3.
        ''' Their remaining bits hold unrelated flags such as VAUX_EN and INDIVIDUAL_MODE.
        ''' </summary>
        Public LOOP_1_FC_SHAPE As New stRegisterList("loop_1_fc_shape", 116, 5, 3)
        Public LOOP_1_FC_SLOPE_TH As New stRegisterList("loop_1_fc_slope_th", 107, 5, 3)
        Public LOOP_1_V_LIFT As New stRegisterList("loop_1_v_lift", 103, 0, 4)
        Public LOOP_2_DB_DURATION As New stRegisterList("loop_2_db_duration", 60, 0, 3)
        Public LOOP_2_DIODE_BRAKE As New stRegisterList("loop_2_diode_brake", 117, 3, 1)
        Public LOOP_2_ERR_LTH As New stRegisterList("loop_2_err_lth", 104, 4, 4)
        Public LOOP_2_FC_D As New stRegisterList("loop_2_fc_d", 109, 4, 4)
        Public LOOP_2_FC_HTH As New stRegisterList("loop_2_fc_hth", 105, 4, 4)
        Public LOOP_2_FC_P As New stRegisterList("loop_2_fc_p", 108, 0, 5)
        Public LOOP_2_FC_SHAPE As New stRegisterList("loop_2_fc_shape", 117, 5, 3)
        Public LOOP_2_FC_SLOPE_TH As New stRegisterList("loop_2_fc_slope_th", 108, 5, 3)
        Public LOOP_2_V_LIFT As New stRegisterList("loop_2_v_lift", 103, 4, 4)
        Public APPLICATION_MODE As New stRegisterList("application_mode", 118, 1, 1)
        Public BCC_TIME As New stRegisterList("bcc_time", 137, 0, 4)
        ''' <summary>
        ''' Byte 39 holds CHIP_ENABLE_POLARITY at bit 0, this 2-bit field at bits 1-2 and
        ''' LOOPS_CONFIGURATION at bits 3-7.
        ''' </summary>
        Public DEVICE_PERSONALITIES As New stRegisterList("device_personalities", 39, 1, 2)
        Public DIG_REG_CLAMP_DISABLE As New stRegisterList("dig_reg_clamp_disable", 129, 3, 1)
        Public DONT_STOP_DAC As New stRegisterList("dont_stop_dac", 163, 3, 1)
        Public EN_COMP_FULL_BIAS As New stRegisterList("en_comp_full_bias", 95, 1, 1)
        Public ENABLE_SHORT_DETECT As New stRegisterList("enable_short_detect", 162, 0, 1)
        Public LOOPS_CONFIGURATION As New stRegisterList("loops_configuration", 39, 3, 5)
        Public NULL_BELOW_200MV As New stRegisterList("null_below_200mv", 117, 1, 1)
        Public SCALE_SPEED As New stRegisterList("scale_speed", 152, 2, 1)
        Public SVID_PMBUS_VOUT_SEL As New stRegisterList("svid_pmbus_vout_sel", 47, 0, 1)
        ''' <summary>
        ''' Bytes 97 and 98 give each loop I_GAIN in bits 0-1, an AVP_EN_4UVP flag in bit 2 and
        ''' SLOW_IPH_MAX in bits 3-7.
        ''' </summary>
        Public LOOP_1_I_GAIN As New stRegisterList("loop_1_i_gain", 97, 0, 2)
        ''' <summary>
        ''' Each loop's ISCALE is split across two bytes. The LSB is a whole byte (119 for loop 1,
        ''' 121 for loop 2), and the MSB is a 5-bit field in bits 3-7 of the byte just below (118,
        ''' 120). With the MSB placed above the LSB, the result has 13 bits: MSB 3 and LSB 200 give
        ''' 3*256 + 200 = 968, and the largest value is 31*256 + 255 = 8191.
        ''' </summary>
        Public LOOP_1_ISCALE_LSB As New stRegisterList("loop_1_iscale_lsb", 119, 0, 8)
        Public LOOP_1_ISCALE_MSB As New stRegisterList("loop_1_iscale_msb", 118, 3, 5)
        Public LOOP_2_I_GAIN As New stRegisterList("loop_2_i_gain", 98, 0, 2)
        Public LOOP_2_ISCALE_LSB As New stRegisterList("loop_2_iscale_lsb", 121, 0, 8)
        Public LOOP_2_ISCALE_MSB As New stRegisterList("loop_2_iscale_msb", 120, 3, 5)
        ''' <summary>
        ''' Byte 214 holds ANALOG_TB_EN (0), ANALOG_MUX_SEL (1-2) and ANALOG_TB_SEL (3-7), all
        ''' inside the read-write range.
        ''' </summary>
        Public ANALOG_MUX_SEL As New stRegisterList("analog_mux_sel", 214, 1, 2)
        Public ANALOG_TB_EN As New stRegisterList("analog_tb_en", 214, 0, 1)
        Public ANALOG_TB_SEL As New stRegisterList("analog_tb_sel", 214, 3, 5)
        Public ANALOG_TEST_CTRL_A As New stRegisterList("analog_test_ctrl_a", 205, 0, 8)
        Public ANALOG_TEST_CTRL_B As New stRegisterList("analog_test_ctrl_b", 215, 0, 8)
        Public ANALOG_TEST_CTRL_C As New stRegisterList("analog_test_ctrl_c", 216, 0, 8)
        Public ANALOG_TEST_CTRL_D As New stRegisterList("analog_test_ctrl_d", 217, 0, 8)
        Public BRIVERIA_MODE_LATCH_ON As New stRegisterList("briveria_mode_latch_on", 207, 2, 1)
        ''' <summary>
        ''' Byte 229 holds the two MANUAL_VID_LSB bits (0 for loop 1, 1 for loop 2), this flag at
        ''' bit 2 and RO_SEL1 in bits 3-7.
        ''' </summary>
        Public AUTO_INCREMENT As New stRegisterList("auto_increment", 229, 2, 1)
        ''' <summary>
        ''' Byte 236 holds this flag at bit 0, the two RLL_OVERRIDE bits at 1 (loop 1) and 2 (loop
        ''' 2), and LOOP_2_RLL in bits 3-7. LOOP_1_RLL instead sits in bits 3-7 of byte 235.
        ''' </summary>
        Public CLEAR_PHASE_FAULTS As New stRegisterList("clear_phase_faults", 236, 0, 1)
        Public CS_AAF_CK_RATE As New stRegisterList("cs_aaf_ck_rate", 162, 5, 1)
        Public CS_AAF_EN_LOOP1 As New stRegisterList("cs_aaf_en_loop1", 208, 4, 1)
        Public CS_AAF_EN_LOOP2 As New stRegisterList("cs_aaf_en_loop2", 208, 5, 1)
        ''' <summary>
        ''' Byte 231 splits into CURRENT_LIMIT_I (bits 0-2, values 0-7) and MINMAX_SEL (bits 3-7,
        ''' values 0-31).
        ''' </summary>
        Public CURRENT_LIMIT_I As New stRegisterList("current_limit_i", 231, 0, 3)
        ''' <summary>
        ''' Bytes 212 and 213 share one layout: a 2-bit DFT_MODE in bits 0-1 and a 6-bit field
        ''' (DFT_VALUE or DFT_OD) in bits 2-7.
        ''' </summary>
        Public DFT_MODE_1 As New stRegisterList("dft_mode_1", 212, 0, 2)
        Public DFT_MODE_2 As New stRegisterList("dft_mode_2", 213, 0, 2)
        Public DFT_OD As New stRegisterList("dft_od", 213, 2, 6)
        Public DFT_VALUE As New stRegisterList("dft_value", 212, 2, 6)
        Public DIGITAL_TB_MODE As New stRegisterList("digital_tb_mode", 211, 7, 1)
        Public DIGITAL_TB_SEL As New stRegisterList("digital_tb_sel", 218, 0, 8)
        ''' <summary>
        ''' Byte 221 is filled by TURN_ON_SRC_1 (0), TURN_ON_SRC_2 (1), VERR_ADC_RATE (2-3),
        ''' DITHER_CLOCK_RATE (4-6) and DITHER_ENABLE (7).
        ''' </summary>
        Public DITHER_CLOCK_RATE As New stRegisterList("dither_clock_rate", 221, 4, 3)
        Public DITHER_ENABLE As New stRegisterList("dither_enable", 221, 7, 1)
        Public DRIVER_FAULT_EN As New stRegisterList("driver_fault_en", 77, 5, 1)
        Public DYN_SVID_EN As New stRegisterList("dyn_svid_en", 235, 1, 1)
        ''' <summary>
        ''' Byte 204 has no free bit: the two TO_PIN flags (0, 1), the FORCE_COMP_EN,
        ''' FORCE_OVP_UVPB, FORCE_VBOOT and FORCE_IN_RANGE flags (2-5), and RW_IN_RANGE (6-7).
        ''' </summary>
        Public FAST_OCP_FAULT_TO_PIN As New stRegisterList("fast_ocp_fault_to_pin", 204, 1, 1)
        Public FAST_OCP_WARN_TO_PIN As New stRegisterList("fast_ocp_warn_to_pin", 204, 0, 1)
        Public FINE_IN_RANGE_EN As New stRegisterList("fine_in_range_en", 112, 3, 1)
        Public FORCE_COMP_EN As New stRegisterList("force_comp_en", 204, 2, 1)
        ''' <summary>
        ''' Byte 207 carries eight single-bit flags, one per bit, declared at scattered points in
        ''' this list; FORCE_FULL_PHASE_CNT takes the top bit.
        ''' </summary>
        Public FORCE_FULL_PHASE_CNT As New stRegisterList("force_full_phase_cnt", 207, 7, 1)
        Public FORCE_IN_RANGE As New stRegisterList("force_in_range", 204, 5, 1)
        Public FORCE_OTP_LOADED As New stRegisterList("force_otp_loaded", 211, 6, 1)
        Public FORCE_OVP_UVPB As New stRegisterList("force_ovp_uvpb", 204, 3, 1)
        Public FORCE_VBOOT As New stRegisterList("force_vboot", 204, 4, 1)
        Public GPR_MFR1 As New stRegisterList("gpr_mfr1", 152, 4, 1)
        Public GPR_MFR3 As New stRegisterList("gpr_mfr3", 162, 4, 1)
        Public GPR_RW0 As New stRegisterList("gpr_rw0", 232, 0, 2)
        Public GPR_USR0 As New stRegisterList("gpr_usr0", 78, 0, 1)
        Public GPR_USR1 As New stRegisterList("gpr_usr1", 113, 0, 1)
        Public GPR_USR2 As New stRegisterList("gpr_usr2", 114, 0, 1)
        Public GPR_USR3 As New stRegisterList("gpr_usr3", 150, 4, 2)
        Public GPU_MAIN_VID_VALUE_4 As New stRegisterList("gpu_main_vid_value_4", 90, 0, 8)
        Public GPU_MAIN_VID_VALUE_5 As New stRegisterList("gpu_main_vid_value_5", 125, 0, 8)
        ''' <summary>
        ''' HIGH_SIZE and LOW_SIZE split byte 222, with HIGH in the low nibble and LOW in the high
        ''' nibble. A raw 0x31 gives HIGH_SIZE = 1 and LOW_SIZE = 3.
        ''' </summary>
        Public HIGH_SIZE As New stRegisterList("high_size", 222, 0, 4)
        Public HSADC_EXT_CLK As New stRegisterList("hsadc_ext_clk", 211, 2, 1)
        Public I2C_LOOP_SELECT As New stRegisterList("i2c_loop_select", 235, 2, 1)
        Public IMON_DAC_DIRECT As New stRegisterList("imon_dac_direct", 210, 0, 1)
        Public IR_LOCK As New stRegisterList("ir_lock", 233, 7, 1)
        Public IS_INPUT_NULL As New stRegisterList("is_input_null", 207, 6, 1)
        Public LEAVE_OTP_CLOCK_EN As New stRegisterList("leave_otp_clock_en", 160, 4, 1)
        ''' <summary>
        ''' Byte 224 interleaves eight clear bits by loop. MFR_STATUS_CLEAR, TEMP_STATUS_CLEAR,
        ''' STATUS_CLEAR and CLEAR_STICKY_CODES sit at bits 0, 2, 4 and 6 for loop 1 and at 1, 3, 5
        ''' and 7 for loop 2, so each loop-2 bit is its loop-1 bit plus one.
        ''' </summary>
        Public LOOP_1_CLEAR_STICKY_CODES As New stRegisterList("loop_1_clear_sticky_codes", 224, 6, 1)
        ''' <summary>
        ''' Byte 223 holds LOOP_1_FORCE_PW (0), LOOP_2_FORCE_PW (1) and the 6-bit PROG_PW (2-7),
        ''' whose values run from 0 to 63.
        ''' </summary>
        Public LOOP_1_FORCE_PW As New stRegisterList("loop_1_force_pw", 223, 0, 1)
        ''' <summary>
        ''' Byte 230 holds the two FORCE_PWR_GOOD bits at 0-1, then WRITE_PROTECT_FOREVER_OVERRIDE,
        ''' TURN_ON_VBOOT and PREVENT_OTP_READ at 2-4, and PXI_SEL at 5-7.
        ''' </summary>
        Public LOOP_1_FORCE_PWR_GOOD As New stRegisterList("loop_1_force_pwr_good", 230, 0, 1)
        Public LOOP_1_GAMER_VID_LSB As New stRegisterList("loop_1_gamer_vid_lsb", 154, 0, 1)
        ''' <summary>
        ''' Bytes 61 and 62 each pair NUMBER_IN_GROUP (bits 0-3) with INTERLEAVE_ORDER (bits 4-7)
        ''' for one loop.
        ''' </summary>
        Public LOOP_1_INTERLEAVE_ORDER As New stRegisterList("loop_1_interleave_order", 61, 4, 4)
        Public LOOP_1_MANUAL_VID_LSB As New stRegisterList("loop_1_manual_vid_lsb", 229, 0, 1)
        Public LOOP_1_MFR_STATUS_CLEAR As New stRegisterList("loop_1_mfr_status_clear", 224, 0, 1)
        Public LOOP_1_NUMBER_IN_GROUP As New stRegisterList("loop_1_number_in_group", 61, 0, 4)
        Public LOOP_1_PWM_EN_ATS As New stRegisterList("loop_1_pwm_en_ats", 112, 4, 1)
        Public LOOP_1_STATUS_CLEAR As New stRegisterList("loop_1_status_clear", 224, 4, 1)
        Public LOOP_1_TEMP_STATUS_CLEAR As New stRegisterList("loop_1_temp_status_clear", 224, 2, 1)
        ''' <summary>
        ''' Byte 208 is full: the two VID_DIRECT bits, the two PIN_VDEC bypass bits, the two CS_AAF
        ''' loop enables, PAGE_SELECT, and VID_PROGRAM_MSB at bit 7.
        ''' </summary>
        Public LOOP_1_VID_DIRECT As New stRegisterList("loop_1_vid_direct", 208, 0, 1)
        Public LOOP_2_CLEAR_STICKY_CODES As New stRegisterList("loop_2_clear_sticky_codes", 224, 7, 1)
        Public LOOP_2_FORCE_PW As New stRegisterList("loop_2_force_pw", 223, 1, 1)
        Public LOOP_2_FORCE_PWR_GOOD As New stRegisterList("loop_2_force_pwr_good", 230, 1, 1)
        Public LOOP_2_GAMER_VID_LSB As New stRegisterList("loop_2_gamer_vid_lsb", 154, 1, 1)
        Public LOOP_2_INTERLEAVE_ORDER As New stRegisterList("loop_2_interleave_order", 62, 4, 4)
        Public LOOP_2_MANUAL_VID_LSB As New stRegisterList("loop_2_manual_vid_lsb", 229, 1, 1)
        Public LOOP_2_MFR_STATUS_CLEAR As New stRegisterList("loop_2_mfr_status_clear", 224, 1, 1)
        Public LOOP_2_NUMBER_IN_GROUP As New stRegisterList("loop_2_number_in_group", 62, 0, 4)
        Public LOOP_2_PWM_EN_ATS As New stRegisterList("loop_2_pwm_en_ats", 112, 5, 1)
        ''' <summary>
        ''' Byte 160 starts with DECAY_DELAY in bits 0-2 and gives each of bits 3-7 to its own clock
        ''' enable.
        ''' </summary>
        Public LOOP_2_PWM_GEN_CLOCK_EN As New stRegisterList("loop_2_pwm_gen_clock_en", 160, 3, 1)
        Public LOOP_2_SST_CLOCK_EN As New stRegisterList("loop_2_sst_clock_en", 160, 7, 1)
        Public LOOP_2_STATUS_CLEAR As New stRegisterList("loop_2_status_clear", 224, 5, 1)
        Public LOOP_2_TEMP_STATUS_CLEAR As New stRegisterList("loop_2_temp_status_clear", 224, 3, 1)
        Public LOOP_2_VID_DIRECT As New stRegisterList("loop_2_vid_direct", 208, 1, 1)
        Public LOW_SIZE As New stRegisterList("low_size", 222, 4, 4)
        Public LSADC_EXT_CLK As New stRegisterList("lsadc_ext_clk", 211, 3, 1)
        Public MINMAX_OUTPUT_I_BW As New stRegisterList("minmax_output_i_bw", 207, 1, 1)
        Public MINMAX_SEL As New stRegisterList("minmax_sel", 231, 3, 5)
        ''' <summary>
        ''' Byte 210 packs IMON_DAC_DIRECT (0), REDUCE_CLOCK_DTB (1), this freeze flag (2) and the
        ''' 5-bit MISC_ADC_SEL (3-7).
        ''' </summary>
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", 210, 2, 1)
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", 210, 3, 5)
        Public OSC_TRIM_EN As New stRegisterList("osc_trim_en", 207, 3, 1)
        Public OTP_CLOCK_EN As New stRegisterList("otp_clock_en", 160, 5, 1)
        Public OTP_COMMAND As New stRegisterList("otp_command", 206, 0, 8)
        Public OTP_CRC_BYTE As New stRegisterList("otp_crc_byte", 234, 0, 8)
        Public OVP_UVP_DELAY As New stRegisterList("ovp_uvp_delay", 235, 0, 1)
        Public PAGE_SELECT As New stRegisterList("page_select", 208, 6, 1)
        Public PHASE_7_GM_TRIM As New stRegisterList("phase_7_gm_trim", 150, 6, 1)
        Public PHASE_8_GM_TRIM As New stRegisterList("phase_8_gm_trim", 150, 7, 1)
        Public PIN_VDEC_BYPASS As New stRegisterList("pin_vdec_bypass", 208, 2, 1)
        Public PIN_VDEC_TRANS_BYPASS As New stRegisterList("pin_vdec_trans_bypass", 208, 3, 1)
        Public PREVENT_OTP_READ As New stRegisterList("prevent_otp_read", 230, 4, 1)
        Public PROG_PW As New stRegisterList("prog_pw", 223, 2, 6)
        Public PS3_SLOW_CLK_DISABLE As New stRegisterList("ps3_slow_clk_disable", 162, 1, 1)
        Public PWR_DN_A As New stRegisterList("pwr_dn_a", 219, 0, 8)
        Public PWR_DN_B As New stRegisterList("pwr_dn_b", 220, 0, 8)
        ''' <summary>
        ''' Byte 211 puts the 2-bit PWR_DN_LDO in bits 0-1 and a single flag on each of bits 2-7,
        ''' with SOFT_RESET at bit 4.
        ''' </summary>
        Public PWR_DN_LDO As New stRegisterList("pwr_dn_ldo", 211, 0, 2)
        Public PWR_DN_VDAC As New stRegisterList("pwr_dn_vdac", 162, 3, 1)
        Public PXI_SEL As New stRegisterList("pxi_sel", 230, 5, 3)
        ''' <summary>
        ''' Byte 52 holds SVID_REPORT_HALF_T_AND_I_EN at bit 0, R_VGD at bits 1-3 and VGD_MIN at
        ''' bits 4-7.
        ''' </summary>
        Public R_VGD As New stRegisterList("r_vgd", 52, 1, 3)
        Public REDUCE_CLOCK_DTB As New stRegisterList("reduce_clock_dtb", 210, 1, 1)
        Public REF_CLOCK_EN As New stRegisterList("ref_clock_en", 207, 4, 1)
        ''' <summary>
        ''' Byte 232 carries GPR_RW0 (0-1), RO_FPGA_SEL (2-4) and three lock flags: VMAX_LOCK (5),
        ''' I2C_LOCK (6) and ADDRESS_LOCK (7).
        ''' </summary>
        Public RO_FPGA_SEL As New stRegisterList("ro_fpga_sel", 232, 2, 3)
        Public RO_SEL1 As New stRegisterList("ro_sel1", 229, 3, 5)
        Public RST_IS_NULL As New stRegisterList("rst_is_null", 155, 0, 1)
        ''' <summary>
        ''' RW_FPGA0 uses bits 0-6 of byte 233, beside IR_LOCK at bit 7. RW_FPGA1 to RW_FPGA9 are
        ''' whole bytes at 241-249, ending at MtpReadWriteEnd.
        ''' </summary>
        Public RW_FPGA0 As New stRegisterList("rw_fpga0", 233, 0, 7)
        Public RW_FPGA1 As New stRegisterList("rw_fpga1", 241, 0, 8)
        Public RW_FPGA2 As New stRegisterList("rw_fpga2", 242, 0, 8)
        Public RW_FPGA3 As New stRegisterList("rw_fpga3", 243, 0, 8)
        Public RW_FPGA4 As New stRegisterList("rw_fpga4", 244, 0, 8)
        Public RW_FPGA5 As New stRegisterList("rw_fpga5", 245, 0, 8)
        Public RW_FPGA6 As New stRegisterList("rw_fpga6", 246, 0, 8)
        Public RW_FPGA7 As New stRegisterList("rw_fpga7", 247, 0, 8)
        Public RW_FPGA8 As New stRegisterList("rw_fpga8", 248, 0, 8)
        Public RW_FPGA9 As New stRegisterList("rw_fpga9", 249, 0, 8)
        Public RW_IN_RANGE As New stRegisterList("rw_in_range", 204, 6, 2)
        Public SCAN_MODE_EN As New stRegisterList("scan_mode_en", 211, 5, 1)
        Public SOFT_RESET As New stRegisterList("soft_reset", 211, 4, 1)
        Public TEST_IN_PROGRESS As New stRegisterList("test_in_progress", 207, 0, 1)
        Public TEST_RST_IS_NULL As New stRegisterList("test_rst_is_null", 207, 5, 1)
        Public TRIM_CLOCK_EN As New stRegisterList("trim_clock_en", 160, 6, 1)
        Public TRIM_TRY_PASSWORD_LSB As New stRegisterList("trim_try_password_lsb", 239, 0, 8)
        Public TRIM_TRY_PASSWORD_MSB As New stRegisterList("trim_try_password_msb", 240, 0, 8)
        Public TURN_ON_SRC_1 As New stRegisterList("turn_on_src_1", 221, 0, 1)
        Public TURN_ON_SRC_2 As New stRegisterList("turn_on_src_2", 221, 1, 1)
        Public TURN_ON_VBOOT As New stRegisterList("turn_on_vboot", 230, 3, 1)
        Public USR_SYNC_ENABLE As New stRegisterList("usr_sync_enable", 91, 6, 1)
        Public V3_LPS_DISABLE As New stRegisterList("v3_lps_disable", 161, 1, 1)
        Public VBOOT_TRANS_ENABLE As New stRegisterList("vboot_trans_enable", 95, 0, 1)
        Public VERR_ADC_RATE As New stRegisterList("verr_adc_rate", 221, 2, 2)
        Public VGD_EN_ATS As New stRegisterList("vgd_en_ats", 129, 4, 1)
        Public VGD_INVERT As New stRegisterList("vgd_invert", 67, 1, 1)
        Public VGD_MIN As New stRegisterList("vgd_min", 52, 4, 4)
        ''' <summary>
        ''' VID_PROGRAM is the whole of byte 209, and VID_PROGRAM_MSB is bit 7 of byte 208. Joined
        ''' with that bit on top they give nine bits, so VID_PROGRAM 100 with the MSB set is 356.
        ''' </summary>
        Public VID_PROGRAM As New stRegisterList("vid_program", 209, 0, 8)
        Public VID_PROGRAM_MSB As New stRegisterList("vid_program_msb", 208, 7, 1)
        Public VIN2_EN As New stRegisterList("vin2_en", 129, 1, 1)
        Public VIN2_HIGH_EN As New stRegisterList("vin2_high_en", 153, 0, 1)
        Public VIN2_LOW_EN As New stRegisterList("vin2_low_en", 153, 3, 1)
        Public VR_SETTLED_AT_0 As New stRegisterList("vr_settled_at_0", 78, 3, 1)
        Public PWM_EN_ATS As New stRegisterList("pwm_en_ats", 28, 1, 1)
        Public LOOP_1_C As New stRegisterList("loop_1_c", 122, 0, 8)
        Public LOOP_1_DVID_BB_DELAY As New stRegisterList("loop_1_dvid_bb_delay", 59, 3, 2)
        Public LOOP_1_DVID_DELAY As New stRegisterList("loop_1_dvid_delay", 140, 0, 4)
        Public LOOP_1_LL_BW As New stRegisterList("loop_1_ll_bw", 123, 0, 4)
        Public LOOP_1_SR_FAST As New stRegisterList("loop_1_sr_fast", 124, 0, 4)
        ''' <summary>
        ''' LOOP_1_SR_SLOW is bits 0-1 of byte 63, under LOOP_1_KP. LOOP_2_SR_SLOW is bits 0-1 of
        ''' byte 65, under LOOP_1_KD rather than in a loop-2 gain byte.
        ''' </summary>
        Public LOOP_1_SR_SLOW As New stRegisterList("loop_1_sr_slow", 63, 0, 2)
        Public LOOP_2_C As New stRegisterList("loop_2_c", 128, 0, 8)
        Public LOOP_2_DVID_BB_DELAY As New stRegisterList("loop_2_dvid_bb_delay", 60, 3, 2)
        Public LOOP_2_DVID_DELAY As New stRegisterList("loop_2_dvid_delay", 140, 4, 4)
        Public LOOP_2_LL_BW As New stRegisterList("loop_2_ll_bw", 123, 4, 4)
        Public LOOP_2_SR_FAST As New stRegisterList("loop_2_sr_fast", 124, 4, 4)
        Public LOOP_2_SR_SLOW As New stRegisterList("loop_2_sr_slow", 65, 0, 2)
        ''' <summary>
        ''' Byte 137 holds BCC_TIME (0-3), LOOP_1_GAMER_PIN_EN (4), DVID_ALERT_MODE (5) and this
        ''' 2-bit field (6-7).
        ''' </summary>
        Public REDUCE_DVID_SPEED As New stRegisterList("reduce_dvid_speed", 137, 6, 2)
        ''' <summary>
        ''' Byte 129 holds ENABLE_PIN_VBOOT (0), VIN2_EN (1), this flag (2), DIG_REG_CLAMP_DISABLE
        ''' (3), VGD_EN_ATS (4) and the 3-bit TELEMETRY_BW (5-7).
        ''' </summary>
        Public CFP_EN As New stRegisterList("cfp_en", 129, 2, 1)
        ''' <summary>
        ''' Byte 149 holds the two DE_X2 bits (0, 1), this enable at bit 2 and the 5-bit
        ''' FAST_OCP_FAULT_DELAY at bits 3-7.
        ''' </summary>
        Public FAST_OCP_ENABLE As New stRegisterList("fast_ocp_enable", 149, 2, 1)
        ''' <summary>
        ''' Bytes 152 and 153 each end with LOCK_VID at bit 6 and VR_READY_0V at bit 7, loop 1 in
        ''' 152 and loop 2 in 153. The VIN and VCPU enables below those bits do not sit at matching
        ''' positions in the two bytes.
        ''' </summary>
        Public OC_EN As New stRegisterList("oc_en", 153, 2, 1)
        Public OTP_EN As New stRegisterList("otp_en", 152, 5, 1)
        Public PI_FAULT_EN As New stRegisterList("pi_fault_en", 77, 4, 1)
        Public V3_LOW_EN As New stRegisterList("v3_low_en", 153, 4, 1)
        Public VCPU_HIGH_EN As New stRegisterList("vcpu_high_en", 153, 5, 1)
        Public VCPU_LOW_EN As New stRegisterList("vcpu_low_en", 153, 1, 1)
        Public VIN1_HIGH_EN As New stRegisterList("vin1_high_en", 152, 0, 1)
        Public VIN1_LOW_EN As New stRegisterList("vin1_low_en", 152, 1, 1)
        Public FAST_OCP_ENABLE_ON_DVID As New stRegisterList("fast_ocp_enable_on_dvid", 117, 0, 1)
        Public FAST_OCP_FAULT_DELAY As New stRegisterList("fast_ocp_fault_delay", 149, 3, 5)
        ''' <summary>
        ''' Byte 146 splits into FAST_OCP_WARN_TIMER (0-3), FAST_OCP_FAULT_HYS (4-5) and
        ''' FAST_OCP_WARN_HYS (6-7). The two limits take whole bytes at 147 and 148.
        ''' </summary>
        Public FAST_OCP_FAULT_HYS As New stRegisterList("fast_ocp_fault_hys", 146, 4, 2)
        Public FAST_OCP_FAULT_LIMIT As New stRegisterList("fast_ocp_fault_limit", 147, 0, 8)
        Public FAST_OCP_WARN_HYS As New stRegisterList("fast_ocp_warn_hys", 146, 6, 2)
        Public FAST_OCP_WARN_LIMIT As New stRegisterList("fast_ocp_warn_limit", 148, 0, 8)
        Public FAST_OCP_WARN_TIMER As New stRegisterList("fast_ocp_warn_timer", 146, 0, 4)
        Public CURRENT_LIMITING_EN As New stRegisterList("current_limiting_en", 112, 2, 1)
        Public INDIVIDUAL_MODE As New stRegisterList("individual_mode", 117, 2, 1)
        Public LOOP_1_ICC_MAX As New stRegisterList("loop_1_icc_max", 40, 0, 8)
        ''' <summary>
        ''' Bytes 73 and 74 each put a 3-bit threshold (OVP_THRESH or UVP_THRESH) in bits 0-2 and
        ''' one loop's OCP_THR in bits 3-7.
        ''' </summary>
        Public LOOP_1_OCP_THR As New stRegisterList("loop_1_ocp_thr", 73, 3, 5)
        Public LOOP_1_SLOW_IPH_MAX As New stRegisterList("loop_1_slow_iph_max", 97, 3, 5)
        Public LOOP_2_ICC_MAX As New stRegisterList("loop_2_icc_max", 41, 0, 8)
        Public LOOP_2_OCP_THR As New stRegisterList("loop_2_ocp_thr", 74, 3, 5)
        Public LOOP_2_SLOW_IPH_MAX As New stRegisterList("loop_2_slow_iph_max", 98, 3, 5)
        Public OCP_CFP As New stRegisterList("ocp_cfp", 112, 1, 1)
        ''' <summary>
        ''' Byte 72 holds TEMP_MAX in bits 0-5 (values 0-63) and this field in bits 6-7. Byte 71
        ''' holds VR_HOT_MODE in bits 0-2 and OVTP_THRESH in bits 3-7.
        ''' </summary>
        Public OCP_MODE As New stRegisterList("ocp_mode", 72, 6, 2)
        Public LOOP_1_TSENSE_METHOD As New stRegisterList("loop_1_tsense_method", 59, 6, 2)
        Public LOOP_2_TSENSE_METHOD As New stRegisterList("loop_2_tsense_method", 60, 6, 2)
        Public OVTP_THRESH As New stRegisterList("ovtp_thresh", 71, 3, 5)
        Public SECOND_TSEN_EN_REG As New stRegisterList("second_tsen_en_reg", 116, 2, 1)
        Public TEMP_MAX As New stRegisterList("temp_max", 72, 0, 6)
        Public DISABLE_VCPU_HIGH_WITH_NO_VIN As New stRegisterList("disable_vcpu_high_with_no_vin", 93, 0, 1)
        Public EN_OVP_ON_DISABLE As New stRegisterList("en_ovp_on_disable", 96, 0, 1)
        Public FIX_OVP_THRESH As New stRegisterList("fix_ovp_thresh", 77, 6, 2)
        ''' <summary>
        ''' Byte 91 is filled by VID_DECAY_MODE (0), the C_COMP OVP and UVP enables for loop 1 (1,
        ''' 2) and loop 2 (3, 4), ENABLE_THRESH (5), USR_SYNC_ENABLE (6) and SVID_BW (7).
        ''' </summary>
        Public LOOP_1_C_COMP_OVP_EN As New stRegisterList("loop_1_c_comp_ovp_en", 91, 1, 1)
        Public LOOP_2_C_COMP_OVP_EN As New stRegisterList("loop_2_c_comp_ovp_en", 91, 3, 1)
        Public OVP_THRESH As New stRegisterList("ovp_thresh", 73, 0, 3)
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", 80, 2, 1)
        Public AVP_EN_4UVP_LOOP_1 As New stRegisterList("avp_en_4uvp_loop_1", 97, 2, 1)
        Public AVP_EN_4UVP_LOOP_2 As New stRegisterList("avp_en_4uvp_loop_2", 98, 2, 1)
        Public DISABLE_VCPU_LOW_ON_START_UP As New stRegisterList("disable_vcpu_low_on_start_up", 93, 1, 1)
        Public LOOP_1_C_COMP_UVP_EN As New stRegisterList("loop_1_c_comp_uvp_en", 91, 2, 1)
        Public LOOP_2_C_COMP_UVP_EN As New stRegisterList("loop_2_c_comp_uvp_en", 91, 4, 1)
        Public UVP_THRESH As New stRegisterList("uvp_thresh", 74, 0, 3)
        Public VAUX_EN As New stRegisterList("vaux_en", 116, 1, 1)
        ''' <summary>
        ''' Four whole-byte thresholds sit at 82-85: HTH then LTH for VIN1, then the same pair for
        ''' VIN2.
        ''' </summary>
        Public VIN1_UV_HTH As New stRegisterList("vin1_uv_hth", 82, 0, 8)
        Public VIN1_UV_LTH As New stRegisterList("vin1_uv_lth", 83, 0, 8)
        Public VIN2_UV_HTH As New stRegisterList("vin2_uv_hth", 84, 0, 8)
        Public VIN2_UV_LTH As New stRegisterList("vin2_uv_lth", 85, 0, 8)
        Public ADD_DELAY_TO_I2C As New stRegisterList("add_delay_to_i2c", 36, 0, 1)
        Public DIS_SM_ALERT As New stRegisterList("dis_sm_alert", 60, 5, 1)
        Public I2C_HIGH_SPEED_MODE As New stRegisterList("i2c_high_speed_mode", 92, 0, 1)
        ''' <summary>
        ''' Byte 77 holds PEC_MODE (0-1), the loop-1 P_ACTIVE_PSI and P_ACTIVE_MIN bits (2, 3),
        ''' PI_FAULT_EN (4), DRIVER_FAULT_EN (5) and FIX_OVP_THRESH (6-7).
        ''' </summary>
        Public PEC_MODE As New stRegisterList("pec_mode", 77, 0, 2)
        Public PMBUS_MFR_DATE_BYTE1 As New stRegisterList("pmbus_mfr_date_byte1", 133, 0, 8)
        Public PMBUS_MFR_DATE_BYTE2 As New stRegisterList("pmbus_mfr_date_byte2", 134, 0, 8)
        Public PMBUS_MFR_ID_BYTE1 As New stRegisterList("pmbus_mfr_id_byte1", 131, 0, 8)
        Public PMBUS_MFR_ID_BYTE2 As New stRegisterList("pmbus_mfr_id_byte2", 132, 0, 8)
        Public PMBUS_MFR_MODEL As New stRegisterList("pmbus_mfr_model", 135, 0, 8)
        Public PMBUS_MFR_REVISION As New stRegisterList("pmbus_mfr_revision", 136, 0, 8)
        Public PMBUS_TIMEOUT_VALUE As New stRegisterList("pmbus_timeout_value", 165, 0, 8)
        Public SALERT_POLARITY As New stRegisterList("salert_polarity", 69, 0, 2)
        Public ADDRESS_LOCK As New stRegisterList("address_lock", 232, 7, 1)
        Public VR125_LOOP_2_ADDR_ACTIVE As New stRegisterList("vr125_loop_2_addr_active", 86, 6, 1)
        ''' <summary>
        ''' I2C_ADDRESS fills bits 1-7 of byte 36, above ADD_DELAY_TO_I2C at bit 0, so in the raw
        ''' byte its value appears shifted left by one: 0x30 becomes 0x60 plus the delay bit. The
        ''' two PMBUS_ADDR fields at 113 and 114 follow the same pattern over GPR_USR1 and GPR_USR2.
        ''' </summary>
        Public I2C_ADDRESS As New stRegisterList("i2c_address", 36, 1, 7)
        Public I2C_LOCK As New stRegisterList("i2c_lock", 232, 6, 1)
        Public I2C_TAKE_ADDR_FROM_EXT As New stRegisterList("i2c_take_addr_from_ext", 64, 0, 1)
        Public LOOP_1_PMBUS_ADDR As New stRegisterList("loop_1_pmbus_addr", 113, 1, 7)
        ''' <summary>
        ''' The fields declared at byte 38 overlap. This one covers bits 4-7, while the next two
        ''' declarations cover bits 6-7 and bit 4 of the same span. Likewise, LOOP_2_SVID_LOCAL_ADDR
        ''' (bits 0-3) contains the 2-bit field at bits 2-3. Overlapping names read the same
        ''' underlying bits, so setting one changes what the others hold.
        ''' </summary>
        Public LOOP_1_SVID_LOCAL_ADDR As New stRegisterList("loop_1_svid_local_addr", 38, 4, 4)
        Public LOOP_1_AMD_ADDRESS As New stRegisterList("loop_1_amd_address", 38, 6, 2)
        Public AMD_NOT_P2P_MODE As New stRegisterList("amd_not_p2p_mode", 38, 4, 1)
        Public LOOP_2_PMBUS_ADDR As New stRegisterList("loop_2_pmbus_addr", 114, 1, 7)
        Public LOOP_2_SVID_LOCAL_ADDR As New stRegisterList("loop_2_svid_local_addr", 38, 0, 4)
        Public LOOP_2_AMD_ADDRESS As New stRegisterList("loop_2_amd_address", 38, 2, 2)
        Public SVID_TAKE_ADDR_FROM_EXT As New stRegisterList("svid_take_addr_from_ext", 64, 1, 1)
        Public TOTAL_INPUT_POWER_MAX As New stRegisterList("total_input_power_max", 138, 0, 8)
        Public PIN_ALERT_THRESH As New stRegisterList("pin_alert_thresh", 139, 0, 8)
        ''' <summary>
        ''' Byte 89 names only bits 5-7 (PIN_ALERT_MUX_SEL, IIN_VIN2_SEL and PIN_METHOD_SEL); bits
        ''' 0-4 have no field in this map.
        ''' </summary>
        Public PIN_ALERT_MUX_SEL As New stRegisterList("pin_alert_mux_sel", 89, 5, 1)
        Public IIN_VIN2_SEL As New stRegisterList("iin_vin2_sel", 89, 6, 1)
        Public PIN_METHOD_SEL As New stRegisterList("pin_method_sel", 89, 7, 1)
        Public INPUT_CURRENT_SCALE As New stRegisterList("input_current_scale", 54, 0, 2)
        Public ALERT_ON_SLEW_RATE_MODE As New stRegisterList("alert_on_slew_rate_mode", 116, 0, 1)
        Public AUTO_ALERT As New stRegisterList("auto_alert", 78, 4, 1)
        Public DECAY_ALERT_MODE As New stRegisterList("decay_alert_mode", 117, 4, 1)
        Public DECAY_DELAY As New stRegisterList("decay_delay", 160, 0, 3)
        Public DECAY_ERROR_CHECK_MODE As New stRegisterList("decay_error_check_mode", 155, 1, 1)
        Public DVID_ALERT_MODE As New stRegisterList("dvid_alert_mode", 137, 5, 1)
        ''' <summary>
        ''' Byte 86 is fully named: this flag (0), SECOND_ENABLE_PIN_SELECT (1),
        ''' VR125_DISABLE_SECOND_LOOP (2), VR125_VBOOT_VALUE (3-4), VR125_TRANSLATE (5),
        ''' VR125_LOOP_2_ADDR_ACTIVE (6) and VR125_MODE_NVM (7).
        ''' </summary>
        Public VR125_ALERT_ON_STARTUP As New stRegisterList("vr125_alert_on_startup", 86, 0, 1)
        ''' <summary>
        ''' Byte 87 holds mode and alert bits at 0-3 and 5-7, with this flag at bit 7; bit 4 has no
        ''' field in this list.
        ''' </summary>
        Public ALERT_ON_0V As New stRegisterList("alert_on_0v", 87, 7, 1)
        Public LOOP_1_ALERT_ON_0V As New stRegisterList("loop_1_alert_on_0v", 141, 1, 1)
        ''' <summary>
        ''' Byte 150, the last address of the user range, holds both DECAY_ALERT_DELAY fields (0-1
        ''' and 2-3), GPR_USR3 (4-5) and the PHASE_7 and PHASE_8 GM trim bits (6, 7).
        ''' </summary>
        Public LOOP_1_DECAY_ALERT_DELAY As New stRegisterList("loop_1_decay_alert_delay", 150, 0, 2)
        Public LOOP_2_ALERT_ON_0V As New stRegisterList("loop_2_alert_on_0v", 141, 2, 1)
        Public LOOP_2_DECAY_ALERT_DELAY As New stRegisterList("loop_2_decay_alert_delay", 150, 2, 2)
        Public CLEAR_GAMER_WITH_0_V_ENABLE As New stRegisterList("clear_gamer_with_0_v_enable", 92, 1, 1)
        Public DISABLE_PS_IN_DVID As New stRegisterList("disable_ps_in_dvid", 152, 3, 1)
        Public VR125_DISABLE_SECOND_LOOP As New stRegisterList("vr125_disable_second_loop", 86, 2, 1)
        Public VR125_VBOOT_VALUE As New stRegisterList("vr125_vboot_value", 86, 3, 2)
        Public VR125_TRANSLATE As New stRegisterList("vr125_translate", 86, 5, 1)
        Public MPOL_INTERFACE_MODE As New stRegisterList("mpol_interface_mode", 87, 2, 1)
        Public PS4_DVID_OR_DECAY As New stRegisterList("ps4_dvid_or_decay", 87, 3, 1)
        Public PS4_ENABLE As New stRegisterList("ps4_enable", 87, 5, 1)
        ''' <summary>
        ''' Byte 88 holds four ALLCALL bits at 0-3 and the two VID_STEP bits at 6 and 7; bits 4-5
        ''' are unnamed.
        ''' </summary>
        Public LOOP_1_ALLCALL_ADDR_0E As New stRegisterList("loop_1_allcall_addr_0E", 88, 0, 1)
        Public LOOP_1_ALLCALL_ADDR_0F As New stRegisterList("loop_1_allcall_addr_0F", 88, 1, 1)
        Public LOOP_2_ALLCALL_ADDR_0E As New stRegisterList("loop_2_allcall_addr_0E", 88, 2, 1)
        Public LOOP_2_ALLCALL_ADDR_0F As New stRegisterList("loop_2_allcall_addr_0F", 88, 3, 1)
        Public LOOP_1_VID_STEP As New stRegisterList("loop_1_vid_step", 88, 6, 1)
        Public LOOP_2_VID_STEP As New stRegisterList("loop_2_vid_step", 88, 7, 1)
        Public HYST_ENABLE As New stRegisterList("hyst_enable", 162, 6, 1)
        Public LOOP_1_LOCK_VID As New stRegisterList("loop_1_lock_vid", 152, 6, 1)
        Public LOOP_1_VOUTMAX As New stRegisterList("loop_1_VoutMax", 158, 0, 8)
        Public LOOP_1_VR_READY_0V As New stRegisterList("loop_1_vr_ready_0v", 152, 7, 1)
        Public LOOP_2_LOCK_VID As New stRegisterList("loop_2_lock_vid", 153, 6, 1)
        Public LOOP_2_VOUTMAX As New stRegisterList("loop_2_VoutMax", 159, 0, 8)
        Public LOOP_2_VR_READY_0V As New stRegisterList("loop_2_vr_ready_0v", 153, 7, 1)
        Public SLOW_END_DVID_ENABLE As New stRegisterList("slow_end_dvid_enable", 161, 0, 1)
        Public SVID_BW As New stRegisterList("svid_bw", 91, 7, 1)
        Public SVID_POWER_STATE_READ_MODE As New stRegisterList("svid_power_state_read_mode", 162, 7, 1)
        ''' <summary>
        ''' TIMEOUT_VALUE and PMBUS_TIMEOUT_VALUE are whole bytes at 164 and 165. The second one
        ''' sits at MtpMfrEnd.
        ''' </summary>
        Public TIMEOUT_VALUE As New stRegisterList("timeout_value", 164, 0, 8)
        Public VR125_MODE_NVM As New stRegisterList("vr125_mode_nvm", 86, 7, 1)
        Public IMVP8_MODE As New stRegisterList("imvp8_mode", 87, 0, 1)
        Public VR13_MODE As New stRegisterList("vr13_mode", 87, 1, 1)
        Public VR126_MODE As New stRegisterList("vr126_mode", 87, 6, 1)
        ''' <summary>
        ''' The two LL_EN bits are bits 1 and 2 of byte 78. That byte also holds GPR_USR0 (0),
        ''' VR_SETTLED_AT_0 (3), AUTO_ALERT (4), a mode flag (5) and PAD_OUTPUT_MODE (6-7).
        ''' </summary>
        Public LOOP_1_LL_EN As New stRegisterList("loop_1_ll_en", 78, 1, 1)
        Public LOOP_1_LL_REG As New stRegisterList("loop_1_ll_reg", 55, 0, 8)
        Public LOOP_1_LOADLINE_TRIM As New stRegisterList("loop_1_loadline_trim", 130, 0, 4)
        Public LOOP_1_MANUAL_LL_SCALE As New stRegisterList("loop_1_manual_ll_scale", 154, 5, 2)
        ''' <summary>
        ''' Each RLL is a 5-bit field (0-31) in bits 3-7, loop 1 in byte 235 and loop 2 in byte 236.
        ''' A raw 0x58 in byte 235 gives RLL 11 and leaves the low three bits (OVP_UVP_DELAY,
        ''' DYN_SVID_EN, I2C_LOOP_SELECT) at 0.
        ''' </summary>
        Public LOOP_1_RLL As New stRegisterList("loop_1_rll", 235, 3, 5)
        Public LOOP_1_RLL_OVERRIDE As New stRegisterList("loop_1_rll_override", 236, 1, 1)
        Public LOOP_2_LL_EN As New stRegisterList("loop_2_ll_en", 78, 2, 1)
        Public LOOP_2_LL_REG As New stRegisterList("loop_2_ll_reg", 56, 0, 8)
        Public LOOP_2_LOADLINE_TRIM As New stRegisterList("loop_2_loadline_trim", 130, 4, 4)
        Public LOOP_2_MANUAL_LL_SCALE As New stRegisterList("loop_2_manual_ll_scale", 155, 5, 2)
        Public LOOP_2_RLL As New stRegisterList("loop_2_rll", 236, 3, 5)
        Public LOOP_2_RLL_OVERRIDE As New stRegisterList("loop_2_rll_override", 236, 2, 1)
        Public DONT_RESTART_GAMER_ON_0_V As New stRegisterList("dont_restart_gamer_on_0_v", 163, 4, 1)
        Public LOOP_1_MANUAL_TYPE As New stRegisterList("loop_1_manual_type", 154, 7, 1)
        ''' <summary>
        ''' The manual VIDs are whole bytes at 227 and 228, and their LSB bits are bits 0 and 1 of
        ''' byte 229.
        ''' </summary>
        Public LOOP_1_MANUAL_VID As New stRegisterList("loop_1_manual_vid", 227, 0, 8)
        Public LOOP_1_PS_OVERRIDE As New stRegisterList("loop_1_ps_override", 161, 2, 1)
        Public LOOP_1_PS_VALUE_MANUAL As New stRegisterList("loop_1_ps_value_manual", 161, 3, 2)
        ''' <summary>
        ''' Byte 81 holds both VMAX fields: loop 1 in the low nibble and loop 2 in the high nibble.
        ''' </summary>
        Public LOOP_1_VMAX As New stRegisterList("loop_1_vmax", 81, 0, 4)
        Public LOOP_2_MANUAL_TYPE As New stRegisterList("loop_2_manual_type", 155, 7, 1)
        Public LOOP_2_MANUAL_VID As New stRegisterList("loop_2_manual_vid", 228, 0, 8)
        Public LOOP_2_PS_OVERRIDE As New stRegisterList("loop_2_ps_override", 163, 5, 1)
        Public LOOP_2_PS_VALUE_MANUAL As New stRegisterList("loop_2_ps_value_manual", 163, 6, 2)
        Public LOOP_2_VMAX As New stRegisterList("loop_2_vmax", 81, 4, 4)
        Public SVID_REPORT_HALF_T_AND_I_EN As New stRegisterList("svid_report_half_t_and_i_en", 52, 0, 1)
        Public VMAX_LOCK As New stRegisterList("vmax_lock", 232, 5, 1)
        ''' <summary>
        ''' Byte 37 holds IMON_EN (0), SVID_GLITCH_EATER_DEL (1-2), this field (3-4),
        ''' SVID_FILTER_CORNER (5-6) and SVID_TCO_DELAY_MODE (7), so each 2-bit field ranges from 0
        ''' to 3.
        ''' </summary>
        Public SVID_DEL_SKEW As New stRegisterList("svid_del_skew", 37, 3, 2)
        Public SVID_FILTER_CORNER As New stRegisterList("svid_filter_corner", 37, 5, 2)
        Public SVID_GLITCH_EATER_DEL As New stRegisterList("svid_glitch_eater_del", 37, 1, 2)
        Public SVID_TCO_DELAY_MODE As New stRegisterList("svid_tco_delay_mode", 37, 7, 1)
        ''' <summary>
        ''' CURRENT_OFFSET uses bits 3-7 of byte 79 for loop 1, above SW_PERIOD_SKEW in bits 0-2.
        ''' For loop 2 it uses bits 3-7 of byte 80, above the two LOW_PBAL_EN bits and
        ''' VCPU_HIGH_RELEASE_EN.
        ''' </summary>
        Public LOOP_1_CURRENT_OFFSET As New stRegisterList("loop_1_current_offset", 79, 3, 5)
        ''' <summary>
        ''' LOOP_1_DUTYC_ADJ is the top nibble of byte 141. LOOP_2_DUTYC_ADJ is the bottom nibble of
        ''' byte 58, under DELAY_MODE (4) and ENABLE_DELAY_TIME (5-7).
        ''' </summary>
        Public LOOP_1_DUTYC_ADJ As New stRegisterList("loop_1_dutyc_adj", 141, 4, 4)
        ''' <summary>
        ''' Bytes 126 and 127 each hold IIN_FIXED_OFFSET in the low nibble and IIN_PER_PHASE_OFFSET
        ''' in the high nibble, one byte per loop.
        ''' </summary>
        Public LOOP_1_IIN_FIXED_OFFSET As New stRegisterList("loop_1_iin_fixed_offset", 126, 0, 4)
        Public LOOP_1_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_1_iin_per_phase_offset", 126, 4, 4)
        ''' <summary>
        ''' TEMP_OFFSET takes bits 2-7 (values 0-63) of byte 95 for loop 1 and of byte 96 for loop
        ''' 2. The low two bits of each of those bytes are unrelated flags.
        ''' </summary>
        Public LOOP_1_TEMP_OFFSET As New stRegisterList("loop_1_temp_offset", 95, 2, 6)
        Public LOOP_1_VID_OFFSET As New stRegisterList("loop_1_vid_offset", 57, 0, 4)
        ''' <summary>
        ''' The VOUT_OFFSET fields are whole bytes at 225 and 226 in the read-write range, whereas
        ''' both loops' VID_OFFSET nibbles share byte 57.
        ''' </summary>
        Public LOOP_1_VOUT_OFFSET As New stRegisterList("loop_1_vout_offset", 225, 0, 8)
        Public LOOP_2_CURRENT_OFFSET As New stRegisterList("loop_2_current_offset", 80, 3, 5)
        Public LOOP_2_DUTYC_ADJ As New stRegisterList("loop_2_dutyc_adj", 58, 0, 4)
        Public LOOP_2_IIN_FIXED_OFFSET As New stRegisterList("loop_2_iin_fixed_offset", 127, 0, 4)
        Public LOOP_2_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_2_iin_per_phase_offset", 127, 4, 4)
        Public LOOP_2_TEMP_OFFSET As New stRegisterList("loop_2_temp_offset", 96, 2, 6)
        Public LOOP_2_VID_OFFSET As New stRegisterList("loop_2_vid_offset", 57, 4, 4)
        Public LOOP_2_VOUT_OFFSET As New stRegisterList("loop_2_vout_offset", 226, 0, 8)
        Public LOOP_1_HSPB_ENABLE As New stRegisterList("loop_1_hspb_enable", 112, 6, 1)
        Public LOOP_1_HSPB_FTH As New stRegisterList("loop_1_hspb_fth", 110, 0, 4)
        Public LOOP_1_HSPB_HTH As New stRegisterList("loop_1_hspb_hth", 111, 0, 4)
        Public LOOP_1_LOW_PBAL_EN As New stRegisterList("loop_1_low_pbal_en", 80, 0, 1)
        Public LOOP_2_HSPB_ENABLE As New stRegisterList("loop_2_hspb_enable", 112, 7, 1)
        Public LOOP_2_HSPB_FTH As New stRegisterList("loop_2_hspb_fth", 110, 4, 4)
        Public LOOP_2_HSPB_HTH As New stRegisterList("loop_2_hspb_hth", 111, 4, 4)
        Public LOOP_2_LOW_PBAL_EN As New stRegisterList("loop_2_low_pbal_en", 80, 1, 1)
        ''' <summary>
        ''' Phase gains are 4-bit fields, two per byte. Phase n sits in byte 48 + (n-1)\2 at bit
        ''' 4*((n-1) Mod 2), so PH5 is at 48 + 2 = 50, bit 0, and PH8 is at 48 + 3 = 51, bit 4.
        ''' </summary>
        Public PH1_GAIN As New stRegisterList("ph1_gain", 48, 0, 4)
        Public PH2_GAIN As New stRegisterList("ph2_gain", 48, 4, 4)
        Public PH3_GAIN As New stRegisterList("ph3_gain", 49, 0, 4)
        Public PH4_GAIN As New stRegisterList("ph4_gain", 49, 4, 4)
        Public PH5_GAIN As New stRegisterList("ph5_gain", 50, 0, 4)
        Public PH6_GAIN As New stRegisterList("ph6_gain", 50, 4, 4)
        Public PH7_GAIN As New stRegisterList("ph7_gain", 51, 0, 4)
        Public PH8_GAIN As New stRegisterList("ph8_gain", 51, 4, 4)
        ''' <summary>
        ''' Each loop keeps KP, KI and KD in bits 2-7 of three consecutive bytes (63-65 for loop 1,
        ''' 67-69 for loop 2) and KPOLE1/KPOLE2 as the nibbles of the next byte (66 or 70). A KP of
        ''' 25 adds 25*4 = 100 to its raw byte. The low two bits of those gain bytes belong to
        ''' unrelated fields such as SR_SLOW, the TAKE_ADDR_FROM_EXT flags, DELAY_OCP, VGD_INVERT,
        ''' LOOP_1_PHASE_MULT and SALERT_POLARITY.
        ''' </summary>
        Public LOOP_1_KD As New stRegisterList("loop_1_kd", 65, 2, 6)
        Public LOOP_1_KI As New stRegisterList("loop_1_ki", 64, 2, 6)
        Public LOOP_1_KP As New stRegisterList("loop_1_kp", 63, 2, 6)
        Public LOOP_1_KPOLE1 As New stRegisterList("loop_1_kpole1", 66, 0, 4)
        Public LOOP_1_KPOLE2 As New stRegisterList("loop_1_kpole2", 66, 4, 4)
        Public LOOP_2_KD As New stRegisterList("loop_2_kd", 69, 2, 6)
        Public LOOP_2_KI As New stRegisterList("loop_2_ki", 68, 2, 6)
        Public LOOP_2_KP As New stRegisterList("loop_2_kp", 67, 2, 6)
        Public LOOP_2_KPOLE1 As New stRegisterList("loop_2_kpole1", 70, 0, 4)
        Public LOOP_2_KPOLE2 As New stRegisterList("loop_2_kpole2", 70, 4, 4)
        Public CHIP_ENABLE_POLARITY As New stRegisterList("chip_enable_polarity", 39, 0, 1)
        Public ENABLE_THRESH As New stRegisterList("enable_thresh", 91, 5, 1)
        Public SECOND_ENABLE_PIN_SELECT As New stRegisterList("second_enable_pin_select", 86, 1, 1)
        Public PAD_OUTPUT_MODE As New stRegisterList("pad_output_mode", 78, 6, 2)
        ''' <summary>
        ''' Byte 106 holds LOOP_2_PHASE_MULT (0-1), MIN_PULSE_WIDTH (2-4) and this 3-bit field
        ''' (5-7). Loop 1's PHASE_MULT is instead in bits 0-1 of byte 68.
        ''' </summary>
        Public PSI_PIN_MODE As New stRegisterList("psi_pin_mode", 106, 5, 3)
        Public SECOND_ENABLE_FROM_PIN As New stRegisterList("second_enable_from_pin", 96, 1, 1)
        Public VR_HOT_MODE As New stRegisterList("vr_hot_mode", 71, 0, 3)
        Public COMP_PWR_DN_DISABLE As New stRegisterList("comp_pwr_dn_disable", 162, 2, 1)
        ''' <summary>
        ''' Bytes 75 and 76 each hold DE_THRESH (0-2) and DE_PW (3-5) for one loop. The top two bits
        ''' are SEQUENCE_MODE in byte 75 and the two AUTO_PS_MODE bits in byte 76.
        ''' </summary>
        Public LOOP_1_AUTO_PS_MODE As New stRegisterList("loop_1_auto_ps_mode", 76, 6, 1)
        Public LOOP_1_DE_PW As New stRegisterList("loop_1_de_pw", 75, 3, 3)
        Public LOOP_1_DE_THRESH As New stRegisterList("loop_1_de_thresh", 75, 0, 3)
        Public LOOP_1_DE_X2 As New stRegisterList("loop_1_de_x2", 149, 0, 1)
        Public LOOP_1_LE_TH As New stRegisterList("loop_1_le_th", 102, 0, 4)
        ''' <summary>
        ''' NI_THRESH takes bits 2-7 of byte 92 for loop 1 and of byte 93 for loop 2, above
        ''' unrelated flags in bits 0-1.
        ''' </summary>
        Public LOOP_1_NI_THRESH As New stRegisterList("loop_1_ni_thresh", 92, 2, 6)
        Public LOOP_1_OFF_TIME_ADJ As New stRegisterList("loop_1_off_time_adj", 94, 0, 4)
        Public LOOP_1_P_ACTIVE_MIN As New stRegisterList("loop_1_p_active_min", 77, 3, 1)
        Public LOOP_1_P_ACTIVE_PSI As New stRegisterList("loop_1_p_active_psi", 77, 2, 1)
        ''' <summary>
        ''' Loop 1's phase thresholds follow the same nibble formula as the gains, based at 44.
        ''' Phase n is in byte 44 + (n-1)\2 at bit 4*((n-1) Mod 2), so PHASE3_DELTA is at 45, bit 0,
        ''' and PHASE6_DELTA at 46, bit 4. Loop 2's only PHASE1_THRESH is the high nibble of byte
        ''' 47.
        ''' </summary>
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", 44, 0, 4)
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", 44, 4, 4)
        Public LOOP_1_PHASE3_DELTA As New stRegisterList("loop_1_phase3_delta", 45, 0, 4)
        Public LOOP_1_PHASE4_DELTA As New stRegisterList("loop_1_phase4_delta", 45, 4, 4)
        Public LOOP_1_PHASE5_DELTA As New stRegisterList("loop_1_phase5_delta", 46, 0, 4)
        Public LOOP_1_PHASE6_DELTA As New stRegisterList("loop_1_phase6_delta", 46, 4, 4)
        Public LOOP_2_AUTO_PS_MODE As New stRegisterList("loop_2_auto_ps_mode", 76, 7, 1)
        Public LOOP_2_DE_PW As New stRegisterList("loop_2_de_pw", 76, 3, 3)
        Public LOOP_2_DE_THRESH As New stRegisterList("loop_2_de_thresh", 76, 0, 3)
        Public LOOP_2_DE_X2 As New stRegisterList("loop_2_de_x2", 149, 1, 1)
        Public LOOP_2_LE_TH As New stRegisterList("loop_2_le_th", 102, 4, 4)
        Public LOOP_2_NI_THRESH As New stRegisterList("loop_2_ni_thresh", 93, 2, 6)
        Public LOOP_2_OFF_TIME_ADJ As New stRegisterList("loop_2_off_time_adj", 94, 4, 4)
        Public LOOP_2_PHASE1_THRESH As New stRegisterList("loop_2_phase1_thresh", 47, 4, 4)
        Public PS3_ISENSE_SHUTDOWN_DISABLE As New stRegisterList("ps3_isense_shutdown_disable", 116, 4, 1)
        ''' <summary>
        ''' Byte 53 holds LOOP_2_FORCE_OFF_TIME at bit 0 and LOOP_1_FORCE_OFF_TIME at bit 1, the
        ''' reverse of the loop-1-first order used in other bytes. LOOP_1_SW_PERIOD takes bits 2-7
        ''' here, and LOOP_2_SW_PERIOD takes bits 2-7 of byte 54.
        ''' </summary>
        Public LOOP_1_FORCE_OFF_TIME As New stRegisterList("loop_1_force_off_time", 53, 1, 1)
        Public LOOP_1_PHASE_MULT As New stRegisterList("loop_1_phase_mult", 68, 0, 2)
        Public LOOP_1_SW_PERIOD As New stRegisterList("loop_1_sw_period", 53, 2, 6)
        Public LOOP_1_SW_PERIOD_SKEW As New stRegisterList("loop_1_sw_period_skew", 79, 0, 3)
        Public LOOP_2_FORCE_OFF_TIME As New stRegisterList("loop_2_force_off_time", 53, 0, 1)
        Public LOOP_2_PHASE_MULT As New stRegisterList("loop_2_phase_mult", 106, 0, 2)
        Public LOOP_2_SW_PERIOD As New stRegisterList("loop_2_sw_period", 54, 2, 6)
        Public MIN_PULSE_WIDTH As New stRegisterList("min_pulse_width", 106, 2, 3)
        Public POPULATED_CHECK As New stRegisterList("populated_check", 120, 0, 1)
        Public START_MIN_PULSE_WIDTH As New stRegisterList("start_min_pulse_width", 47, 1, 3)
        ''' <summary>
        ''' Byte 101 interleaves the protect fields: WRITE_PROTECT_MODE (0-1), READ_PROTECT_MODE
        ''' (2-3), WRITE_PROTECT_SECTION (4-5) and READ_PROTECT_SECTION (6-7).
        ''' </summary>
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", 101, 2, 2)
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", 101, 6, 2)
        Public USR_PASSWORD_LSB As New stRegisterList("usr_password_lsb", 99, 0, 8)
        Public USR_PASSWORD_MSB As New stRegisterList("usr_password_msb", 100, 0, 8)
        Public USR_TRY_PASSWORD_LSB As New stRegisterList("usr_try_password_lsb", 237, 0, 8)
        Public USR_TRY_PASSWORD_MSB As New stRegisterList("usr_try_password_msb", 238, 0, 8)
        Public WRITE_PROTECT_FOREVER_OVERRIDE As New stRegisterList("write_protect_forever_override", 230, 2, 1)
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", 101, 0, 2)
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", 101, 4, 2)
        Public DELAY_MODE As New stRegisterList("delay_mode", 58, 4, 1)
        Public ENABLE_DELAY_TIME As New stRegisterList("enable_delay_time", 58, 5, 3)
        ''' <summary>
        ''' Each VBOOT is a whole byte, at 42 for loop 1 and 43 for loop 2.
        ''' </summary>
        Public LOOP_1_VBOOT As New stRegisterList("loop_1_vboot", 42, 0, 8)
        Public LOOP_2_VBOOT As New stRegisterList("loop_2_vboot", 43, 0, 8)
        Public SEQUENCE_MODE As New stRegisterList("sequence_mode", 75, 6, 2)
        Public IMON_EN As New stRegisterList("imon_en", 37, 0, 1)
        Public LOOP_1_MAX_CURRENT_SUPPORT As New stRegisterList("loop_1_max_current_support", 115, 0, 4)
        Public LOOP_2_MAX_CURRENT_SUPPORT As New stRegisterList("loop_2_max_current_support", 115, 4, 4)
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", 129, 5, 3)
        ''' <summary>
        ''' Each Start/End pair is an inclusive byte range. Addresses 151, 166-175 and 202-203 lie
        ''' outside all six ranges, and no field declared above uses any of them.
        ''' </summary>
        Public MtpTrimStart As Integer = 0
        Public MtpTrimEnd As Integer = 35
        Public MtpUserStart As Integer = 36
        Public MtpUserEnd As Integer = 150
        Public MtpMfrStart As Integer = 152
        Public MtpMfrEnd As Integer = 165
        Public MtpReadOnlyStart As Integer = 176
        Public MtpReadOnlyEnd As Integer = 201
        Public MtpReadWriteStart As Integer = 204
        Public MtpReadWriteEnd As Integer = 249
        Public MtpUserReadOnlyStart As Integer = 250
        Public MtpUserReadOnlyEnd As Integer = 255
        ''' <summary>
        ''' MtpTrimLength adds one to MtpTrimEnd without subtracting MtpTrimStart, so it equals the
        ''' trim span of 36 bytes only while MtpTrimStart is 0.
        ''' </summary>
        Public MtpTrimLength As Integer = MtpTrimEnd + 1
        ''' <summary>
        ''' Each of the other lengths is End - Start + 1: user 150 - 36 + 1 = 115, then manufacturer
        ''' 14, read-only 26, read-write 46 and user read-only 6. They are computed once, from the
        ''' bounds declared above them, when the instance is built. Moving them above those bounds,
        ''' or changing a bound later, leaves them stale.
        ''' </summary>
        Public MtpUserLength As Integer = MtpUserEnd - MtpUserStart + 1
        Public MtpMfrLength As Integer = MtpMfrEnd - MtpMfrStart + 1
        Public MtpReadOnlyLength As Integer = MtpReadOnlyEnd - MtpReadOnlyStart + 1
        Public MtpReadWriteLength As Integer = MtpReadWriteEnd - MtpReadWriteStart + 1
        ''' <summary>
        ''' The six lengths add up to 36 + 115 + 14 + 26 + 46 + 6 = 243 of the 256 addresses. The
        ''' other 13 are the gaps at 151, 166-175 and 202-203.
        ''' </summary>
        Public MtpUserReadOnlyLength As Integer = MtpUserReadOnlyEnd - MtpUserReadOnlyStart + 1
    End Class

End Module
