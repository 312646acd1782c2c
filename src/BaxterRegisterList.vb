''' <summary>
''' Declares the register map for one controller family. Being a Module, the shared Baxter instance
''' below is visible to all code in the namespace without qualification.
''' </summary>
Module BaxterRegisterList

    ''' <summary>
    ''' Each public field is a stRegisterList built from a name string and three integers. Across
    ''' every field here, the first integer lies in 0-255, the second in 0-7, and the second plus
    ''' the third never exceeds 8, so no field crosses into the next address. The fields are plain
    ''' Public members, not ReadOnly, so any caller can replace one and every user of the shared
    ''' instance sees the change.
    ''' </summary>
    Public Class BaxterRegisterClass
        ''' <summary>
        ''' Argument order is the name, then address, bit offset and width. A width of 8 with offset
        ''' 0 takes the whole byte.
        ''' </summary>
        Public NVM_OSC_TRIM As New stRegisterList("nvm_osc_trim", 0, 0, 8)
        ''' <summary>
        ''' The name strings mostly repeat the field name in lower case, but some keep mixed-case
        ''' parts such as "mV" and "VoutMax". Keep each string exactly as written.
        ''' </summary>
        Public LOOP_1_AFE_TRIM_5MV As New stRegisterList("loop_1_afe_trim_5mV", 1, 0, 8)
        ''' <summary>
        ''' Addresses 1-3 hold loop 1's three full-byte AFE trims in the order 5mV, 6mV, 10mV. Each
        ''' has width 8 at offset 0, so it owns its whole address and spans 256 codes, 0-255.
        ''' </summary>
        Public LOOP_1_AFE_TRIM_6MV As New stRegisterList("loop_1_afe_trim_6mV", 2, 0, 8)
        Public LOOP_1_AFE_TRIM_10MV As New stRegisterList("loop_1_afe_trim_10mV", 3, 0, 8)
        ''' <summary>
        ''' Loop 2's AFE trims begin here at address 4 and keep the loop 1 order, so each loop 2
        ''' address is the loop 1 address plus 3: 1→4, 2→5 and 3→6.
        ''' </summary>
        Public LOOP_2_AFE_TRIM_5MV As New stRegisterList("loop_2_afe_trim_5mV", 4, 0, 8)
        Public LOOP_2_AFE_TRIM_6MV As New stRegisterList("loop_2_afe_trim_6mV", 5, 0, 8)
        Public LOOP_2_AFE_TRIM_10MV As New stRegisterList("loop_2_afe_trim_10mV", 6, 0, 8)
        ''' <summary>
        ''' A 1-bit field at bit 0 of address 7, so it holds only 0 or 1. Its last bit is offset +
        ''' width - 1 = 0.
        ''' </summary>
        Public TRIM_SYNC_ENABLE As New stRegisterList("trim_sync_enable", 7, 0, 1)
        ''' <summary>
        ''' Address 7 is fully packed by three fields: widths 1, 2 and 5 at offsets 0, 1 and 3 add
        ''' up to 8 bits. Widening any of them would overlap its neighbour.
        ''' </summary>
        Public BGAP_DECODE As New stRegisterList("bgap_decode", 7, 1, 2)
        ''' <summary>
        ''' Offset 3 and width 5 end at bit 3 + 5 - 1 = 7, giving 2^5 = 32 codes, 0-31.
        ''' LOOP_2_VADC_OFFSET has the same offset and width but sits at address 21, not beside this
        ''' field.
        ''' </summary>
        Public LOOP_1_VADC_OFFSET As New stRegisterList("loop_1_vadc_offset", 7, 3, 5)
        ''' <summary>
        ''' Addresses 8 to 13 repeat one layout: a 2-bit coarse field at offset 0 and a 6-bit vid
        ''' field at offset 2. That gives 2 + 6 = 8 bits per address, with values 0-3 and 0-63.
        ''' </summary>
        Public LOOP_1_COARSE_TRIM_5MV As New stRegisterList("loop_1_coarse_trim_5mV", 8, 0, 2)
        ''' <summary>
        ''' The vid field starts at bit 2 and ends at 2 + 6 - 1 = 7, the top of address 8. The 6mV
        ''' and 10mV pairs at 9 and 10 use the identical split.
        ''' </summary>
        Public LOOP_1_VID_TRIM_5MV As New stRegisterList("loop_1_vid_trim_5mV", 8, 2, 6)
        ''' <summary>
        ''' Each loop and step pairs a full-byte AFE trim at 1-6 with a split coarse/vid address at
        ''' 8-13. For loop 1 at 6mV that is address 2 for the AFE trim and address 9 for coarse and
        ''' vid.
        ''' </summary>
        Public LOOP_1_COARSE_TRIM_6MV As New stRegisterList("loop_1_coarse_trim_6mV", 9, 0, 2)
        Public LOOP_1_VID_TRIM_6MV As New stRegisterList("loop_1_vid_trim_6mV", 9, 2, 6)
        Public LOOP_1_COARSE_TRIM_10MV As New stRegisterList("loop_1_coarse_trim_10mV", 10, 0, 2)
        Public LOOP_1_VID_TRIM_10MV As New stRegisterList("loop_1_vid_trim_10mV", 10, 2, 6)
        ''' <summary>
        ''' Loop 2's coarse/vid addresses 11-13 sit three above loop 1's 8-10. That is the same +3
        ''' spacing the AFE trims use between 1-3 and 4-6.
        ''' </summary>
        Public LOOP_2_COARSE_TRIM_5MV As New stRegisterList("loop_2_coarse_trim_5mV", 11, 0, 2)
        Public LOOP_2_VID_TRIM_5MV As New stRegisterList("loop_2_vid_trim_5mV", 11, 2, 6)
        Public LOOP_2_COARSE_TRIM_6MV As New stRegisterList("loop_2_coarse_trim_6mV", 12, 0, 2)
        Public LOOP_2_VID_TRIM_6MV As New stRegisterList("loop_2_vid_trim_6mV", 12, 2, 6)
        Public LOOP_2_COARSE_TRIM_10MV As New stRegisterList("loop_2_coarse_trim_10mV", 13, 0, 2)
        Public LOOP_2_VID_TRIM_10MV As New stRegisterList("loop_2_vid_trim_10mV", 13, 2, 6)
        ''' <summary>
        ''' Full-byte imon offset and gain trims at 14 and 15. The class declares them only for loop
        ''' 1, with no loop 2 counterpart.
        ''' </summary>
        Public LOOP_1_IMON_OFFSET_TRIM As New stRegisterList("loop_1_imon_offset_trim", 14, 0, 8)
        Public LOOP_1_IMON_GAIN_TRIM As New stRegisterList("loop_1_imon_gain_trim", 15, 0, 8)
        ''' <summary>
        ''' A full byte at 16. The other misc ADC fields are spread out: MISC_ADC_OFFSET at bits 1-7
        ''' of 19, and MISC_ADC_SEL and MISC_ADC_FREEZE at 212 in the read-write section.
        ''' </summary>
        Public MISC_ADC_SC As New stRegisterList("misc_adc_sc", 16, 0, 8)
        ''' <summary>
        ''' Loop 1 has two full-byte IS trims, this one at 17 and LOOP_1_IS_TRIM_8P0 at 25. Loop 2
        ''' has the single LOOP_2_IS_TRIM at 18.
        ''' </summary>
        Public LOOP_1_IS_TRIM_6P2 As New stRegisterList("loop_1_is_trim_6p2", 17, 0, 8)
        Public LOOP_2_IS_TRIM As New stRegisterList("loop_2_is_trim", 18, 0, 8)
        ''' <summary>
        ''' Address 19 holds this 1-bit field at bit 0 and MISC_ADC_OFFSET at bits 1-7, so 1 + 7 = 8
        ''' bits. MISC_ADC_OFFSET therefore spans 0-127.
        ''' </summary>
        Public GPR_TRIM_2 As New stRegisterList("gpr_trim_2", 19, 0, 1)
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", 19, 1, 7)
        ''' <summary>
        ''' Address 20 is packed by four fields with widths 2, 1, 1 and 4 at offsets 0, 2, 3 and 4.
        ''' That is 8 bits in total, and BG_TS ends at 4 + 4 - 1 = 7.
        ''' </summary>
        Public GPR_TRIM_3 As New stRegisterList("gpr_trim_3", 20, 0, 2)
        Public HP_CMD_ON As New stRegisterList("hp_cmd_on", 20, 2, 1)
        Public TORRITIX_CMD_ON As New stRegisterList("torritix_cmd_on", 20, 3, 1)
        Public BG_TS As New stRegisterList("bg_ts", 20, 4, 4)
        ''' <summary>
        ''' Address 21 holds a 3-bit target at bits 0-2 (codes 0-7) and the 5-bit loop 2 VADC offset
        ''' at bits 3-7, so 3 + 5 = 8.
        ''' </summary>
        Public REG_1P8_TARGET As New stRegisterList("reg_1p8_target", 21, 0, 3)
        Public LOOP_2_VADC_OFFSET As New stRegisterList("loop_2_vadc_offset", 21, 3, 5)
        ''' <summary>
        ''' Addresses 22 and 23 share one layout: a 1-bit field at bit 0 and a 7-bit gm trim at bits
        ''' 1-7, holding 0-127. Loop 1's trim is at 22 and loop 2's at 23.
        ''' </summary>
        Public SM_ALERT_SHARE_PAD As New stRegisterList("sm_alert_share_pad", 22, 0, 1)
        Public LOOP_1_GM_TRIM As New stRegisterList("loop_1_gm_trim", 22, 1, 7)
        Public LOOP_1_IMON_TRIM_RANGE_INCR As New stRegisterList("loop_1_imon_trim_range_incr", 23, 0, 1)
        Public LOOP_2_GM_TRIM As New stRegisterList("loop_2_gm_trim", 23, 1, 7)
        ''' <summary>
        ''' A full-byte trim at 24, between the packed addresses 19-23 and loop 1's second IS trim
        ''' at 25.
        ''' </summary>
        Public PREC_RES_TRIM As New stRegisterList("prec_res_trim", 24, 0, 8)
        Public LOOP_1_IS_TRIM_8P0 As New stRegisterList("loop_1_is_trim_8p0", 25, 0, 8)
        ''' <summary>
        ''' Address 26 is split between this group and fields declared much further down. Bits 0 and
        ''' 1 are taken there, and bits 2-7 here. Search the whole class for an address before
        ''' adding a field to it.
        ''' </summary>
        Public TRIM_PWM_EN_ATS As New stRegisterList("trim_pwm_en_ats", 26, 2, 1)
        ''' <summary>
        ''' Bits 3-7 of address 26, codes 0-31. With TRIM_PWM_EN_ATS at bit 2, and BRIVERIA_MODE at
        ''' bit 0 and PWM_EN_ATS at bit 1 declared far below, all 8 bits of address 26 are taken.
        ''' </summary>
        Public GPR_TRIM_4 As New stRegisterList("gpr_trim_4", 26, 3, 5)
        ''' <summary>
        ''' The trim password is split over two addresses, with the LSB at the lower one (27) and
        ''' the MSB at 28. Both lie inside the trim section, 0-29.
        ''' </summary>
        Public TRIM_PASSWORD_LSB As New stRegisterList("trim_password_lsb", 27, 0, 8)
        ''' <summary>
        ''' Addresses 27 and 28 are consecutive full bytes, 8 + 8 = 16 bits between the two halves.
        ''' Only PRODUCT_ID_OTP at 29 follows them in the trim section.
        ''' </summary>
        Public TRIM_PASSWORD_MSB As New stRegisterList("trim_password_msb", 28, 0, 8)
        ''' <summary>
        ''' This is the last trim address. MtpTrimEnd below is 29 to match it, so a trim field at 30
        ''' or 31 would fall outside every section.
        ''' </summary>
        Public PRODUCT_ID_OTP As New stRegisterList("product_id_otp", 29, 0, 8)
        ''' <summary>
        ''' Address 176 opens the read-only section, 176-197, declared as MtpReadOnlyStart and
        ''' MtpReadOnlyEnd below.
        ''' </summary>
        Public LOOP_1_SVID As New stRegisterList("loop_1_svid", 176, 0, 8)
        ''' <summary>
        ''' Loop 2's SVID byte at 177 follows loop 1's at 176. Both are full bytes at the start of
        ''' the read-only section.
        ''' </summary>
        Public LOOP_2_SVID As New stRegisterList("loop_2_svid", 177, 0, 8)
        ''' <summary>
        ''' A full byte at 178. Its neighbours in the PXI group are PXI_ADJ_CNT and the split
        ''' PXI_CODE_REF fields at 195-196.
        ''' </summary>
        Public PXI_FILT As New stRegisterList("pxi_filt", 178, 0, 8)
        ''' <summary>
        ''' Bit 0 of address 179 has no field here. Offset 1 plus width 1 ends at bit 1, and the
        ''' remaining fields fill bits 2-7.
        ''' </summary>
        Public POWER_OK As New stRegisterList("power_ok", 179, 1, 1)
        ''' <summary>
        ''' The two chip-enable bits sit at bits 2 and 3 of 179, loop 1 below loop 2. VBOOT_VAL
        ''' fills bits 4-7.
        ''' </summary>
        Public LOOP_1_CHIP_ENABLE As New stRegisterList("loop_1_chip_enable", 179, 2, 1)
        Public LOOP_2_CHIP_ENABLE As New stRegisterList("loop_2_chip_enable", 179, 3, 1)
        ''' <summary>
        ''' Four bits at offset 4 give codes 0-15. The full-byte LOOP_1_VBOOT and LOOP_2_VBOOT at 38
        ''' and 39 are separate fields in the user section.
        ''' </summary>
        Public VBOOT_VAL As New stRegisterList("vboot_val", 179, 4, 4)
        ''' <summary>
        ''' A full byte at 180, with no other field at that address.
        ''' </summary>
        Public MUXED_RO_REG1 As New stRegisterList("muxed_ro_reg1", 180, 0, 8)
        ''' <summary>
        ''' Address 181 packs a 5-bit state (bits 0-4, codes 0-31) with three 1-bit CRC flags at
        ''' bits 5, 6 and 7, in the order trim, usr, mfr. That gives 5 + 1 + 1 + 1 = 8 bits.
        ''' </summary>
        Public OTP_STATE As New stRegisterList("otp_state", 181, 0, 5)
        Public TRIM_CRC_FLAG As New stRegisterList("trim_crc_flag", 181, 5, 1)
        Public USR_CRC_FLAG As New stRegisterList("usr_crc_flag", 181, 6, 1)
        Public MFR_CRC_FLAG As New stRegisterList("mfr_crc_flag", 181, 7, 1)
        ''' <summary>
        ''' Address 182 opens with loop 1's max and min bits at 0 and 1. Address 183 repeats those
        ''' two bits for loop 2.
        ''' </summary>
        Public LOOP_1_MAX_COND As New stRegisterList("loop_1_max_cond", 182, 0, 1)
        Public LOOP_1_MIN_COND As New stRegisterList("loop_1_min_cond", 182, 1, 1)
        ''' <summary>
        ''' The trim and mfr pointers each take 3 bits, 2-4 and 5-7, so each holds 0-7. OTP_USR_PTR
        ''' at 184 is wider, at 4 bits.
        ''' </summary>
        Public OTP_TRIM_PTR As New stRegisterList("otp_trim_ptr", 182, 2, 3)
        Public OTP_MFR_PTR As New stRegisterList("otp_mfr_ptr", 182, 5, 3)
        Public LOOP_2_MAX_COND As New stRegisterList("loop_2_max_cond", 183, 0, 1)
        Public LOOP_2_MIN_COND As New stRegisterList("loop_2_min_cond", 183, 1, 1)
        Public OSC_TRIM_PASS As New stRegisterList("osc_trim_pass", 183, 2, 1)
        ''' <summary>
        ''' Bits 3-7 of 183, codes 0-31. RO_SEL1 at 222 in the read-write section has the same
        ''' offset and width.
        ''' </summary>
        Public CURRENT_RO_SEL1 As New stRegisterList("current_ro_sel1", 183, 3, 5)
        ''' <summary>
        ''' Bit 0 of address 184 has no field here. Bits 1-3 belong to this field and bits 4-7 to
        ''' OTP_USR_PTR.
        ''' </summary>
        Public RETRY_COUNTER As New stRegisterList("retry_counter", 184, 1, 3)
        ''' <summary>
        ''' Four bits at offset 4 give 0-15, one bit wider than the trim and mfr pointers at 182.
        ''' </summary>
        Public OTP_USR_PTR As New stRegisterList("otp_usr_ptr", 184, 4, 4)
        ''' <summary>
        ''' Address 185 is split into nibbles, with loop 1 in bits 0-3 and loop 2 in bits 4-7, each
        ''' 0-15.
        ''' </summary>
        Public LOOP_1_SS_STATE As New stRegisterList("loop_1_ss_state", 185, 0, 4)
        Public LOOP_2_SS_STATE As New stRegisterList("loop_2_ss_state", 185, 4, 4)
        ''' <summary>
        ''' Address 186 packs five fields with widths 2 + 3 + 1 + 1 + 1 = 8. The loop 1 active
        ''' target has 3 bits (0-7) but the loop 2 target only 1 bit (0-1).
        ''' </summary>
        Public ADC2_RFLAG As New stRegisterList("adc2_rflag", 186, 0, 2)
        Public L1_P_ACTIVE_TARGET As New stRegisterList("l1_p_active_target", 186, 2, 3)
        Public L2_P_ACTIVE_TARGET As New stRegisterList("l2_p_active_target", 186, 5, 1)
        ''' <summary>
        ''' Each loop has a 1-bit decode field here, at bit 6 for loop 1 and bit 7 for loop 2, plus
        ''' a full byte at 187 or 188. That is 1 + 8 = 9 bits per loop across two addresses.
        ''' </summary>
        Public LOOP_1_VID_DECODE_8 As New stRegisterList("loop_1_vid_decode_8", 186, 6, 1)
        Public LOOP_2_VID_DECODE_8 As New stRegisterList("loop_2_vid_decode_8", 186, 7, 1)
        Public LOOP_1_VID_DECODE As New stRegisterList("loop_1_vid_decode", 187, 0, 8)
        Public LOOP_2_VID_DECODE As New stRegisterList("loop_2_vid_decode", 188, 0, 8)
        ''' <summary>
        ''' Full bytes at 189, 190 and 191, each the only field at its address.
        ''' </summary>
        Public DTB_OUT As New stRegisterList("dtb_out", 189, 0, 8)
        Public SVID_DATA_IN_BYTE As New stRegisterList("svid_data_in_byte", 190, 0, 8)
        Public USR_CRC As New stRegisterList("usr_crc", 191, 0, 8)
        ''' <summary>
        ''' This pair puts the MSB at the lower address (192) and the LSB at 193. That is the
        ''' opposite of the password pairs, which put the LSB first.
        ''' </summary>
        Public VIN1_FILT_MSB As New stRegisterList("vin1_filt_msb", 192, 0, 8)
        ''' <summary>
        ''' The LSB half at 193, one address above its MSB at 192.
        ''' </summary>
        Public VIN1_FILT_LSB As New stRegisterList("vin1_filt_lsb", 193, 0, 8)
        ''' <summary>
        ''' A full read-only byte at 194. The read-write RO_FPGA_SEL at 230 is a separate 3-bit
        ''' field at bits 2-4.
        ''' </summary>
        Public RO_FPGA As New stRegisterList("ro_fpga", 194, 0, 8)
        ''' <summary>
        ''' Bits 0-6 of 195, codes 0-127. Bit 7 of the same address belongs to PXI_CODE_REF_LSB_H.
        ''' </summary>
        Public PXI_ADJ_CNT As New stRegisterList("pxi_adj_cnt", 195, 0, 7)
        ''' <summary>
        ''' One bit sits at offset 7 of address 195, and the rest of the same-named value fills all
        ''' of address 196. PXI_ADJ_CNT takes the lower 7 bits of 195, so 7 + 1 = 8 bits there.
        ''' </summary>
        Public PXI_CODE_REF_LSB_H As New stRegisterList("pxi_code_ref_lsb_h", 195, 7, 1)
        ''' <summary>
        ''' A full byte at 196. Together with the single bit at 195, the two fields hold 1 + 8 = 9
        ''' bits.
        ''' </summary>
        Public PXI_CODE_REF_LSB_L As New stRegisterList("pxi_code_ref_lsb_l", 196, 0, 8)
        ''' <summary>
        ''' This is the last read-only address, 197, matching MtpReadOnlyEnd. The read-write
        ''' MINMAX_SEL at 227 is a 5-bit field.
        ''' </summary>
        Public MINMAX_VAL As New stRegisterList("minmax_val", 197, 0, 8)
        ''' <summary>
        ''' Addresses 250-255 form the separate user read-only section declared below, not part of
        ''' the 176-197 read-only range.
        ''' </summary>
        Public SILICON_VER As New stRegisterList("silicon_ver", 250, 0, 8)
        ''' <summary>
        ''' Addresses 251-255 each hold exactly one full-byte field, so the user read-only section
        ''' is fully used from 250 up.
        ''' </summary>
        Public PRODUCT_ID As New stRegisterList("product_id", 251, 0, 8)
        Public MFR_ID_MAJ As New stRegisterList("mfr_id_maj", 252, 0, 8)
        Public MFR_ID_MIN As New stRegisterList("mfr_id_min", 253, 0, 8)
        Public GPR_1_RO As New stRegisterList("gpr_1_ro", 254, 0, 8)
        Public GPR_2_RO As New stRegisterList("gpr_2_ro", 255, 0, 8)
        ''' <summary>
        ''' From here on, fields are grouped by function rather than by address. Several addresses
        ''' below are shared by fields declared far apart, for example 74, 87, 108, 127 and 159.
        ''' </summary>
        Public BRIVERIA_MODE As New stRegisterList("briveria_mode", 26, 0, 1)
        ''' <summary>
        ''' Bit 5 of address 55. The rest of 55 is LOOP_1_DB_DURATION at bits 0-2,
        ''' LOOP_1_DVID_BB_DELAY at bits 3-4 and LOOP_1_TSENSE_METHOD at bits 6-7. That is 3 + 2 + 1
        ''' + 2 = 8, declared in four separate groups.
        ''' </summary>
        Public DISABLE_VR_SHUTDOWN_PIN As New stRegisterList("disable_vr_shutdown_pin", 55, 5, 1)
        ''' <summary>
        ''' Bit 0 of 127. Address 127 is filled by five 1-bit fields at bits 0-4 and TELEMETRY_BW at
        ''' bits 5-7, so 5 + 3 = 8.
        ''' </summary>
        Public ENABLE_PIN_VBOOT As New stRegisterList("enable_pin_vboot", 127, 0, 1)
        ''' <summary>
        ''' Bit 2 of 136. That address holds six fields, 1 + 1 + 1 + 1 + 2 + 2 = 8 bits: the DE_X2
        ''' pair, this bit, EN_INMODE, REDUCE_DVID_SPEED and CURRENT_SENSE_METHOD.
        ''' </summary>
        Public GAMER_PIN_EN As New stRegisterList("gamer_pin_en", 136, 2, 1)
        ''' <summary>
        ''' Bit 7 of 158, the top bit of an address split among seven fields from five groups.
        ''' </summary>
        Public ENABLE_VBOOT_100U As New stRegisterList("enable_vboot_100u", 158, 7, 1)
        ''' <summary>
        ''' Three bits give codes 0-7. Loop 2's copy is at 56, which mirrors 55 bit for bit except
        ''' that bit 5 there is DIS_SM_ALERT.
        ''' </summary>
        Public LOOP_1_DB_DURATION As New stRegisterList("loop_1_db_duration", 55, 0, 3)
        Public LOOP_2_DB_DURATION As New stRegisterList("loop_2_db_duration", 56, 0, 3)
        ''' <summary>
        ''' Addresses 99, 100, 101 and 105 all put loop 1 in the low nibble (bits 0-3) and loop 2 in
        ''' the high nibble (bits 4-7), each 0-15.
        ''' </summary>
        Public LOOP_1_V_LIFT As New stRegisterList("loop_1_v_lift", 99, 0, 4)
        Public LOOP_2_V_LIFT As New stRegisterList("loop_2_v_lift", 99, 4, 4)
        Public LOOP_1_ERR_LTH As New stRegisterList("loop_1_err_lth", 100, 0, 4)
        Public LOOP_2_ERR_LTH As New stRegisterList("loop_2_err_lth", 100, 4, 4)
        Public LOOP_1_FC_HTH As New stRegisterList("loop_1_fc_hth", 101, 0, 4)
        Public LOOP_2_FC_HTH As New stRegisterList("loop_2_fc_hth", 101, 4, 4)
        ''' <summary>
        ''' At 103, a 5-bit field (0-31) at bits 0-4 and a 3-bit field (0-7) at bits 5-7. Loop 2
        ''' repeats this at 104; address 102 in between holds unrelated phase and pulse-width
        ''' fields.
        ''' </summary>
        Public LOOP_1_FC_P As New stRegisterList("loop_1_fc_p", 103, 0, 5)
        Public LOOP_1_FC_SLOPE_TH As New stRegisterList("loop_1_fc_slope_th", 103, 5, 3)
        Public LOOP_2_FC_P As New stRegisterList("loop_2_fc_p", 104, 0, 5)
        Public LOOP_2_FC_SLOPE_TH As New stRegisterList("loop_2_fc_slope_th", 104, 5, 3)
        Public LOOP_1_FC_D As New stRegisterList("loop_1_fc_d", 105, 0, 4)
        Public LOOP_2_FC_D As New stRegisterList("loop_2_fc_d", 105, 4, 4)
        ''' <summary>
        ''' Bit 3 of 112. Bits 0-2 and 4 come from alert, VAUX, sensor and PS3 fields declared
        ''' elsewhere, and LOOP_1_FC_SHAPE takes bits 5-7.
        ''' </summary>
        Public LOOP_1_DIODE_BRAKE As New stRegisterList("loop_1_diode_brake", 112, 3, 1)
        Public LOOP_1_FC_SHAPE As New stRegisterList("loop_1_fc_shape", 112, 5, 3)
        ''' <summary>
        ''' Loop 2's brake and shape sit at the same bits of 113 (3 and 5-7) as loop 1's do at 112.
        ''' </summary>
        Public LOOP_2_DIODE_BRAKE As New stRegisterList("loop_2_diode_brake", 113, 3, 1)
        Public LOOP_2_FC_SHAPE As New stRegisterList("loop_2_fc_shape", 113, 5, 3)
        ''' <summary>
        ''' Bits 1-2 of 35, codes 0-3. Bit 0 is CHIP_ENABLE_POLARITY, declared much further down,
        ''' and LOOPS_CONFIGURATION takes bits 3-7 (0-31).
        ''' </summary>
        Public DEVICE_PERSONALITIES As New stRegisterList("device_personalities", 35, 1, 2)
        Public LOOPS_CONFIGURATION As New stRegisterList("loops_configuration", 35, 3, 5)
        ''' <summary>
        ''' Bit 0 of 43. START_MIN_PULSE_WIDTH at bits 1-3 and LOOP_2_PHASE1_THRESH at bits 4-7 fill
        ''' the rest, 1 + 3 + 4 = 8. Loop 2's phase threshold lives here rather than beside loop 1's
        ''' at 40.
        ''' </summary>
        Public SVID_PMBUS_VOUT_SEL As New stRegisterList("svid_pmbus_vout_sel", 43, 0, 1)
        ''' <summary>
        ''' Bit 1 of 91, between VBOOT_TRANS_ENABLE at bit 0 and LOOP_1_TEMP_OFFSET at bits 2-7.
        ''' </summary>
        Public EN_COMP_FULL_BIAS As New stRegisterList("en_comp_full_bias", 91, 1, 1)
        ''' <summary>
        ''' Address 108 is made of eight 1-bit fields declared across five groups. Loop 1 and loop 2
        ''' ATS enables are at bits 4 and 5, and the HSPB enables at 6 and 7.
        ''' </summary>
        Public LOOP_1_PWM_EN_ATS As New stRegisterList("loop_1_pwm_en_ats", 108, 4, 1)
        Public LOOP_2_PWM_EN_ATS As New stRegisterList("loop_2_pwm_en_ats", 108, 5, 1)
        ''' <summary>
        ''' Bit 1 of 114, one of the three 1-bit fields below LOOP_1_ISCALE_MSB.
        ''' </summary>
        Public APPLICATION_MODE As New stRegisterList("application_mode", 114, 1, 1)
        Public DIG_REG_CLAMP_DISABLE As New stRegisterList("dig_reg_clamp_disable", 127, 3, 1)
        ''' <summary>
        ''' Bit 6 of 157. Address 157 also holds GPR_MFR5 at bits 0-3, FIX_OVP_THRESH at bits 4-5
        ''' and DISABLE_PS_IN_DVID at bit 7.
        ''' </summary>
        Public SCALE_SPEED As New stRegisterList("scale_speed", 157, 6, 1)
        ''' <summary>
        ''' Bit 0 of 159. Every bit of 159 is a separate 1-bit field, eight in all, declared in
        ''' several groups.
        ''' </summary>
        Public ENABLE_SHORT_DETECT As New stRegisterList("enable_short_detect", 159, 0, 1)
        ''' <summary>
        ''' Bit 3 of 160. That address is also eight 1-bit fields, starting with the three
        ''' EN_HALF_DRV_PAD bits at 0-2.
        ''' </summary>
        Public DONT_STOP_DAC As New stRegisterList("dont_stop_dac", 160, 3, 1)
        ''' <summary>
        ''' Bits 0-1 of 93, codes 0-3. AVP_EN_4UVP_LOOP_1 at bit 2 and LOOP_1_SLOW_IPH_MAX at bits
        ''' 3-7 make 2 + 1 + 5 = 8. Address 94 repeats this for loop 2.
        ''' </summary>
        Public LOOP_1_I_GAIN As New stRegisterList("loop_1_i_gain", 93, 0, 2)
        Public LOOP_2_I_GAIN As New stRegisterList("loop_2_i_gain", 94, 0, 2)
        ''' <summary>
        ''' This 8-bit LSB at 115 pairs with LOOP_1_ISCALE_MSB, which holds 5 bits at offset 3 of
        ''' address 114. Together they hold 5 + 8 = 13 bits.
        ''' </summary>
        Public LOOP_1_ISCALE_LSB As New stRegisterList("loop_1_iscale_lsb", 115, 0, 8)
        ''' <summary>
        ''' This LSB at 117 pairs with LOOP_2_ISCALE_MSB at offset 3 of address 116, again 5 + 8 =
        ''' 13 bits.
        ''' </summary>
        Public LOOP_2_ISCALE_LSB As New stRegisterList("loop_2_iscale_lsb", 117, 0, 8)
        ''' <summary>
        ''' Bit 0 of 32. The four SVID fields below take bits 1-7 with widths 2 + 2 + 2 + 1 = 7.
        ''' </summary>
        Public LOW_POWER_ON_DISABLE As New stRegisterList("low_power_on_disable", 32, 0, 1)
        ''' <summary>
        ''' Address 48 holds 1 + 3 + 4 = 8 bits: this enable, R_VGD (0-7) and VGD_MIN (0-15).
        ''' </summary>
        Public PWM_MOVING_AVG_EN As New stRegisterList("pwm_moving_avg_en", 48, 0, 1)
        Public R_VGD As New stRegisterList("r_vgd", 48, 1, 3)
        Public VGD_MIN As New stRegisterList("vgd_min", 48, 4, 4)
        ''' <summary>
        ''' Bits 0-1 of 50. LOOP_2_SW_PERIOD takes bits 2-7, while loop 1's switching period is at
        ''' 49.
        ''' </summary>
        Public GPR_USR1 As New stRegisterList("gpr_usr1", 50, 0, 2)
        ''' <summary>
        ''' Group count in the low nibble and interleave order in the high nibble of 57, each 0-15.
        ''' Loop 2 uses 58 the same way.
        ''' </summary>
        Public LOOP_1_NUMBER_IN_GROUP As New stRegisterList("loop_1_number_in_group", 57, 0, 4)
        Public LOOP_2_NUMBER_IN_GROUP As New stRegisterList("loop_2_number_in_group", 58, 0, 4)
        ''' <summary>
        ''' Bits 0 and 1 of 63 hold these two flags, and LOOP_2_KP takes bits 2-7.
        ''' </summary>
        Public DELAY_OCP As New stRegisterList("delay_ocp", 63, 0, 1)
        Public VGD_INVERT As New stRegisterList("vgd_invert", 63, 1, 1)
        ''' <summary>
        ''' Address 74 holds seven fields from five groups: single bits at 0-5, including the loop
        ''' loadline enables at 1 and 2 and AUTO_ALERT at 4, plus PAD_OUTPUT_MODE at bits 6-7.
        ''' </summary>
        Public VIN1_DIV_MODE As New stRegisterList("vin1_div_mode", 74, 0, 1)
        Public VR_SETTLED_AT_0 As New stRegisterList("vr_settled_at_0", 74, 3, 1)
        Public AMD_CMD_MODE As New stRegisterList("amd_cmd_mode", 74, 5, 1)
        Public PAD_OUTPUT_MODE As New stRegisterList("pad_output_mode", 74, 6, 2)
        ''' <summary>
        ''' Bit 6 of 84, one of the five bit fields that overlap the full-byte GPU_MAIN_VID_VALUE_1.
        ''' </summary>
        Public VR126_MODE As New stRegisterList("vr126_mode", 84, 6, 1)
        ''' <summary>
        ''' Address 87 is eight 1-bit fields and nothing else. This one at bit 0 is followed by the
        ''' four OVP/UVP enables at 1-4, ENABLE_THRESH, USR_SYNC_ENABLE and SVID_BW.
        ''' </summary>
        Public VID_DECAY_MODE As New stRegisterList("vid_decay_mode", 87, 0, 1)
        ''' <summary>
        ''' Bit 1 of 89, while the matching VIN1_DIV_MODE is bit 0 of 74.
        ''' </summary>
        Public VIN2_DIV_MODE As New stRegisterList("vin2_div_mode", 89, 1, 1)
        Public VBOOT_TRANS_ENABLE As New stRegisterList("vboot_trans_enable", 91, 0, 1)
        ''' <summary>
        ''' Bits 5-7 of 102, codes 0-7. LOOP_2_PHASE_MULT takes bits 0-1 and MIN_PULSE_WIDTH bits
        ''' 2-4.
        ''' </summary>
        Public PSI_PIN_MODE As New stRegisterList("psi_pin_mode", 102, 5, 3)
        Public GPR_USR2 As New stRegisterList("gpr_usr2", 108, 0, 1)
        Public FINE_IN_RANGE_EN As New stRegisterList("fine_in_range_en", 108, 3, 1)
        ''' <summary>
        ''' Bit 0 of 109 for loop 1 and of 110 for loop 2. Each shares its address with a 7-bit
        ''' PMBus address.
        ''' </summary>
        Public LOOP_1_HALF_Q As New stRegisterList("loop_1_half_q", 109, 0, 1)
        Public LOOP_2_HALF_Q As New stRegisterList("loop_2_half_q", 110, 0, 1)
        ''' <summary>
        ''' Bits 0-1 of 113, codes 0-3, below ARA_ENABLED at bit 2.
        ''' </summary>
        Public ATA_REG_2 As New stRegisterList("ata_reg_2", 113, 0, 2)
        Public ARA_ENABLED As New stRegisterList("ara_enabled", 113, 2, 1)
        Public ALWAYS_DECAY_DOWN As New stRegisterList("always_decay_down", 114, 0, 1)
        Public INTERFACE_MODE As New stRegisterList("interface_mode", 114, 2, 1)
        ''' <summary>
        ''' Bits 0-2 of address 114 belong to ALWAYS_DECAY_DOWN, APPLICATION_MODE and
        ''' INTERFACE_MODE, so this field takes exactly the remaining 5 bits.
        ''' </summary>
        Public LOOP_1_ISCALE_MSB As New stRegisterList("loop_1_iscale_msb", 114, 3, 5)
        ''' <summary>
        ''' Address 116 mirrors 114: three 1-bit fields at 0-2 and a 5-bit ISCALE MSB at 3-7, here
        ''' for loop 2.
        ''' </summary>
        Public POPULATED_CHECK_NVM As New stRegisterList("populated_check_nvm", 116, 0, 1)
        Public SVI2_MODE As New stRegisterList("svi2_mode", 116, 1, 1)
        Public ACK_SUPPORT As New stRegisterList("ack_support", 116, 2, 1)
        Public LOOP_2_ISCALE_MSB As New stRegisterList("loop_2_iscale_msb", 116, 3, 5)
        Public VGD_EN_ATS As New stRegisterList("vgd_en_ats", 127, 4, 1)
        ''' <summary>
        ''' Bits 1-7 of 129, codes 0-127. INDIVIDUAL_MODE takes bit 0.
        ''' </summary>
        Public TSENSE_GAIN_ADJUST As New stRegisterList("tsense_gain_adjust", 129, 1, 7)
        Public EN_INMODE As New stRegisterList("en_inmode", 136, 3, 1)
        ''' <summary>
        ''' Bits 6-7 of 136, codes 0-3, the top of that address.
        ''' </summary>
        Public CURRENT_SENSE_METHOD As New stRegisterList("current_sense_method", 136, 6, 2)
        ''' <summary>
        ''' Low nibble of 140, the last user-section address. LOOP_1_DUTYC_ADJ holds the high nibble
        ''' there, while LOOP_2_DUTYC_ADJ sits in the low nibble of 54.
        ''' </summary>
        Public GPR_USR3 As New stRegisterList("gpr_usr3", 140, 0, 4)
        ''' <summary>
        ''' Bit 2 of 144, the first mfr address. Address 144 is eight 1-bit fields, with the four
        ''' GPU DVID bits at 4-7.
        ''' </summary>
        Public GPR_MFR1 As New stRegisterList("gpr_mfr1", 144, 2, 1)
        ''' <summary>
        ''' At 145 loop 1 uses bit 0 for CS_AAF_CK_RATE, bit 1 for the manual VID LSB, bit 2 for
        ''' gamer enable and bits 3-4 for the gamer PS. LL scale is at bits 5-6 and the manual type
        ''' at bit 7.
        ''' </summary>
        Public CS_AAF_CK_RATE As New stRegisterList("cs_aaf_ck_rate", 145, 0, 1)
        Public LOOP_1_MANUAL_VID_LSB As New stRegisterList("loop_1_manual_vid_lsb", 145, 1, 1)
        Public LOOP_1_PS_GAMER_ENABLE As New stRegisterList("loop_1_ps_gamer_enable", 145, 2, 1)
        Public LOOP_1_MANUAL_GAMER_PS As New stRegisterList("loop_1_manual_gamer_ps", 145, 3, 2)
        ''' <summary>
        ''' At 147 loop 2's fields start at bit 0, one bit lower than loop 1's at 145: VID LSB 0,
        ''' gamer enable 1, gamer PS 2-3 and LL scale 4-5. DECAY_ERROR_CHECK_MODE takes bit 6, and
        ''' the manual type stays at bit 7 in both.
        ''' </summary>
        Public LOOP_2_MANUAL_VID_LSB As New stRegisterList("loop_2_manual_vid_lsb", 147, 0, 1)
        Public LOOP_2_PS_GAMER_ENABLE As New stRegisterList("loop_2_ps_gamer_enable", 147, 1, 1)
        Public LOOP_2_MANUAL_GAMER_PS As New stRegisterList("loop_2_manual_gamer_ps", 147, 2, 2)
        ''' <summary>
        ''' Bit 6 of 149. The other seven bits of 149 are the VIN, VCPU, OC, V3 and OTP enables
        ''' declared further down.
        ''' </summary>
        Public DRIVER_FAULT_EN As New stRegisterList("driver_fault_en", 149, 6, 1)
        ''' <summary>
        ''' Address 153 holds DECAY_DELAY at bits 0-2 and five 1-bit clock enables at bits 3-7, 3 +
        ''' 5 = 8.
        ''' </summary>
        Public LOOP_2_PWM_GEN_CLOCK_EN As New stRegisterList("loop_2_pwm_gen_clock_en", 153, 3, 1)
        Public LEAVE_OTP_CLOCK_EN As New stRegisterList("leave_otp_clock_en", 153, 4, 1)
        Public OTP_CLOCK_EN As New stRegisterList("otp_clock_en", 153, 5, 1)
        Public TRIM_CLOCK_EN As New stRegisterList("trim_clock_en", 153, 6, 1)
        Public LOOP_2_SST_CLOCK_EN As New stRegisterList("loop_2_sst_clock_en", 153, 7, 1)
        ''' <summary>
        ''' Six bits give 0-63 at bits 0-5 of 154. Bits 6 and 7 are LOOP_1_LOCK_VID and
        ''' LOOP_1_VR_READY_0V; GPR_MFR3 at 155 pairs with loop 2's bits the same way.
        ''' </summary>
        Public GPR_MFR2 As New stRegisterList("gpr_mfr2", 154, 0, 6)
        Public GPR_MFR3 As New stRegisterList("gpr_mfr3", 155, 0, 6)
        ''' <summary>
        ''' Bits 0-3 of 156 (0-15). RST_IS_NULL, LOOP_2_PS_OVERRIDE and LOOP_2_MANUAL_PS fill bits
        ''' 4, 5 and 6-7.
        ''' </summary>
        Public GPR_MFR4 As New stRegisterList("gpr_mfr4", 156, 0, 4)
        Public RST_IS_NULL As New stRegisterList("rst_is_null", 156, 4, 1)
        Public LOOP_2_MANUAL_PS As New stRegisterList("loop_2_manual_ps", 156, 6, 2)
        ''' <summary>
        ''' Bits 0-3 of 157, codes 0-15.
        ''' </summary>
        Public GPR_MFR5 As New stRegisterList("gpr_mfr5", 157, 0, 4)
        Public V3_LPS_DISABLE As New stRegisterList("v3_lps_disable", 158, 1, 1)
        Public LOOP_1_MANUAL_PS As New stRegisterList("loop_1_manual_ps", 158, 3, 2)
        Public ENAB_SVI_C_D_PULLUP As New stRegisterList("enab_svi_c_d_pullup", 158, 5, 1)
        Public ENAB_SVI_T_PULLUP As New stRegisterList("enab_svi_t_pullup", 158, 6, 1)
        Public PS3_SLOW_CLK_DISABLE As New stRegisterList("ps3_slow_clk_disable", 159, 1, 1)
        Public PWR_DN_VDAC As New stRegisterList("pwr_dn_vdac", 159, 3, 1)
        Public V_1P8_PAD As New stRegisterList("v_1p8_pad", 159, 4, 1)
        Public EN_HALF_DRV_PAD_1 As New stRegisterList("en_half_drv_pad_1", 160, 0, 1)
        Public EN_HALF_DRV_PAD_2 As New stRegisterList("en_half_drv_pad_2", 160, 1, 1)
        Public EN_HALF_DRV_PAD_3 As New stRegisterList("en_half_drv_pad_3", 160, 2, 1)
        Public LOOP_1_SAMPLE_VALUE As New stRegisterList("loop_1_sample_value", 161, 0, 4)
        Public LOOP_2_SAMPLE_VALUE As New stRegisterList("loop_2_sample_value", 161, 4, 4)
        ''' <summary>
        ''' Address 163 ends the mfr section. Each address from 144 to 163 carries at least one
        ''' field.
        ''' </summary>
        Public ECO_MFR1 As New stRegisterList("eco_mfr1", 163, 0, 8)
        ''' <summary>
        ''' Address 206 opens the read-write section, 206-249. Bits 0 and 1 of 206 have no field
        ''' here.
        ''' </summary>
        Public FORCE_COMP_EN As New stRegisterList("force_comp_en", 206, 2, 1)
        ''' <summary>
        ''' Bits 2-5 are single force bits and RW_IN_RANGE takes bits 6-7 (0-3), so 206 has fields
        ''' only from bit 2 up.
        ''' </summary>
        Public FORCE_OVP_UVPB As New stRegisterList("force_ovp_uvpb", 206, 3, 1)
        Public FORCE_VBOOT As New stRegisterList("force_vboot", 206, 4, 1)
        Public FORCE_IN_RANGE As New stRegisterList("force_in_range", 206, 5, 1)
        Public RW_IN_RANGE As New stRegisterList("rw_in_range", 206, 6, 2)
        ''' <summary>
        ''' Full bytes at 207 and 208, each the only field at its address.
        ''' </summary>
        Public ANALOG_TEST_CTRL_A As New stRegisterList("analog_test_ctrl_a", 207, 0, 8)
        Public OTP_COMMAND As New stRegisterList("otp_command", 208, 0, 8)
        ''' <summary>
        ''' Address 209 is eight 1-bit fields, bits 0-7, declared in one run.
        ''' </summary>
        Public TEST_IN_PROGRESS As New stRegisterList("test_in_progress", 209, 0, 1)
        Public MINMAX_OUTPUT_I_BW As New stRegisterList("minmax_output_i_bw", 209, 1, 1)
        Public BRIVERIA_MODE_LATCH_ON As New stRegisterList("briveria_mode_latch_on", 209, 2, 1)
        Public OSC_TRIM_EN As New stRegisterList("osc_trim_en", 209, 3, 1)
        Public REF_CLOCK_EN As New stRegisterList("ref_clock_en", 209, 4, 1)
        Public TEST_RST_IS_NULL As New stRegisterList("test_rst_is_null", 209, 5, 1)
        Public IS_INPUT_NULL As New stRegisterList("is_input_null", 209, 6, 1)
        Public I2C_LOOP_SELECT As New stRegisterList("i2c_loop_select", 209, 7, 1)
        ''' <summary>
        ''' A full byte at 210. VID_PROGRAM_8 at bit 7 of 211 adds one more bit, 8 + 1 = 9 across
        ''' the two addresses.
        ''' </summary>
        Public VID_PROGRAM As New stRegisterList("vid_program", 210, 0, 8)
        ''' <summary>
        ''' Address 211 is eight 1-bit fields. The loop 1 and loop 2 direct bits are at 0 and 1, and
        ''' PAGE_SELECT is at 6.
        ''' </summary>
        Public LOOP_1_VID_DIRECT As New stRegisterList("loop_1_vid_direct", 211, 0, 1)
        Public LOOP_2_VID_DIRECT As New stRegisterList("loop_2_vid_direct", 211, 1, 1)
        Public PIN_VDEC_BYPASS As New stRegisterList("pin_vdec_bypass", 211, 2, 1)
        Public PIN_VDEC_TRANS_BYPASS As New stRegisterList("pin_vdec_trans_bypass", 211, 3, 1)
        Public CS_AAF_EN_LOOP1 As New stRegisterList("cs_aaf_en_loop1", 211, 4, 1)
        Public CS_AAF_EN_LOOP2 As New stRegisterList("cs_aaf_en_loop2", 211, 5, 1)
        Public PAGE_SELECT As New stRegisterList("page_select", 211, 6, 1)
        Public VID_PROGRAM_8 As New stRegisterList("vid_program_8", 211, 7, 1)
        ''' <summary>
        ''' Address 212 holds three single bits at 0-2 and MISC_ADC_SEL at bits 3-7 (0-31).
        ''' </summary>
        Public IMON_DAC_DIRECT As New stRegisterList("imon_dac_direct", 212, 0, 1)
        Public REDUCE_CLOCK_DTB As New stRegisterList("reduce_clock_dtb", 212, 1, 1)
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", 212, 2, 1)
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", 212, 3, 5)
        ''' <summary>
        ''' Addresses 213 and 214 share a layout: a 2-bit mode (0-3) at bits 0-1 and a 6-bit value
        ''' (0-63) at bits 2-7.
        ''' </summary>
        Public DFT_MODE_1 As New stRegisterList("dft_mode_1", 213, 0, 2)
        Public DFT_VALUE As New stRegisterList("dft_value", 213, 2, 6)
        Public DFT_MODE_2 As New stRegisterList("dft_mode_2", 214, 0, 2)
        Public DFT_OD As New stRegisterList("dft_od", 214, 2, 6)
        ''' <summary>
        ''' Address 215 is 1 + 2 + 5 = 8 bits: enable at 0, mux select at 1-2 and test-bus select at
        ''' 3-7.
        ''' </summary>
        Public ANALOG_TB_EN As New stRegisterList("analog_tb_en", 215, 0, 1)
        Public ANALOG_MUX_SEL As New stRegisterList("analog_mux_sel", 215, 1, 2)
        Public ANALOG_TB_SEL As New stRegisterList("analog_tb_sel", 215, 3, 5)
        ''' <summary>
        ''' Bits 0-1 of 216. Six 1-bit fields, including SOFT_RESET at bit 4, take bits 2-7.
        ''' </summary>
        Public PWR_DN_LDO As New stRegisterList("pwr_dn_ldo", 216, 0, 2)
        Public HSADC_EXT_CLK As New stRegisterList("hsadc_ext_clk", 216, 2, 1)
        Public LSADC_EXT_CLK As New stRegisterList("lsadc_ext_clk", 216, 3, 1)
        Public SOFT_RESET As New stRegisterList("soft_reset", 216, 4, 1)
        Public SCAN_MODE_EN As New stRegisterList("scan_mode_en", 216, 5, 1)
        Public FORCE_OTP_LOADED As New stRegisterList("force_otp_loaded", 216, 6, 1)
        Public DIGITAL_TB_MODE As New stRegisterList("digital_tb_mode", 216, 7, 1)
        ''' <summary>
        ''' Address 217 holds 1 + 1 + 2 + 4 = 8 bits, ending with TEST_SUBTRACTION_REF at bits 4-7.
        ''' </summary>
        Public TEST_5_100_UA As New stRegisterList("test_5_100_ua", 217, 0, 1)
        Public TEST_TSEN_ELEM_GAIN As New stRegisterList("test_tsen_elem_gain", 217, 1, 1)
        Public TEST_5UA_REF As New stRegisterList("test_5ua_ref", 217, 2, 2)
        Public TEST_SUBTRACTION_REF As New stRegisterList("test_subtraction_ref", 217, 4, 4)
        ''' <summary>
        ''' Full bytes at 218 through 221, one field per address.
        ''' </summary>
        Public DIGITAL_TB_SEL As New stRegisterList("digital_tb_sel", 218, 0, 8)
        Public ANALOG_TEST_CTRL_B As New stRegisterList("analog_test_ctrl_b", 219, 0, 8)
        Public ANALOG_TEST_CTRL_C As New stRegisterList("analog_test_ctrl_c", 220, 0, 8)
        Public ANALOG_TEST_CTRL_D As New stRegisterList("analog_test_ctrl_d", 221, 0, 8)
        ''' <summary>
        ''' Bit 2 of 222. Bits 0 and 1 of 222 carry no field, and RO_SEL1 takes bits 3-7.
        ''' </summary>
        Public AUTO_INCREMENT As New stRegisterList("auto_increment", 222, 2, 1)
        Public RO_SEL1 As New stRegisterList("ro_sel1", 222, 3, 5)
        ''' <summary>
        ''' Full bytes at 223 and 224.
        ''' </summary>
        Public PWR_DN_A As New stRegisterList("pwr_dn_a", 223, 0, 8)
        Public PWR_DN_B As New stRegisterList("pwr_dn_b", 224, 0, 8)
        ''' <summary>
        ''' Address 225 is eight clear bits, with loop 1 at the even bits 0, 2, 4 and 6 and loop 2
        ''' at the odd bits 1, 3, 5 and 7.
        ''' </summary>
        Public LOOP_1_MFR_STATUS_CLEAR As New stRegisterList("loop_1_mfr_status_clear", 225, 0, 1)
        Public LOOP_2_MFR_STATUS_CLEAR As New stRegisterList("loop_2_mfr_status_clear", 225, 1, 1)
        Public LOOP_1_TEMP_STATUS_CLEAR As New stRegisterList("loop_1_temp_status_clear", 225, 2, 1)
        Public LOOP_2_TEMP_STATUS_CLEAR As New stRegisterList("loop_2_temp_status_clear", 225, 3, 1)
        Public LOOP_1_STATUS_CLEAR As New stRegisterList("loop_1_status_clear", 225, 4, 1)
        Public LOOP_2_STATUS_CLEAR As New stRegisterList("loop_2_status_clear", 225, 5, 1)
        Public LOOP_1_CLEAR_STICKY_CODES As New stRegisterList("loop_1_clear_sticky_codes", 225, 6, 1)
        Public LOOP_2_CLEAR_STICKY_CODES As New stRegisterList("loop_2_clear_sticky_codes", 225, 7, 1)
        ''' <summary>
        ''' Address 226 holds the two force bits at 0-1, TURN_ON_VBOOT at 3, PREVENT_OTP_READ at 4
        ''' and PXI_SEL at 5-7. Bit 2 is WRITE_PROTECT_FOREVER_OVERRIDE, declared in the password
        ''' group.
        ''' </summary>
        Public LOOP_1_FORCE_PWR_GOOD As New stRegisterList("loop_1_force_pwr_good", 226, 0, 1)
        Public LOOP_2_FORCE_PWR_GOOD As New stRegisterList("loop_2_force_pwr_good", 226, 1, 1)
        Public TURN_ON_VBOOT As New stRegisterList("turn_on_vboot", 226, 3, 1)
        Public PREVENT_OTP_READ As New stRegisterList("prevent_otp_read", 226, 4, 1)
        Public PXI_SEL As New stRegisterList("pxi_sel", 226, 5, 3)
        ''' <summary>
        ''' Bits 0-2 of 227 (0-7), with MINMAX_SEL at bits 3-7 (0-31).
        ''' </summary>
        Public CURRENT_LIMIT_I As New stRegisterList("current_limit_i", 227, 0, 3)
        Public MINMAX_SEL As New stRegisterList("minmax_sel", 227, 3, 5)
        ''' <summary>
        ''' Address 228 is 1 + 1 + 2 + 3 + 1 = 8 bits. The two turn-on sources are followed by the
        ''' ADC rate, the dither clock rate (0-7) and the dither enable at bit 7.
        ''' </summary>
        Public TURN_ON_SRC_1 As New stRegisterList("turn_on_src_1", 228, 0, 1)
        Public TURN_ON_SRC_2 As New stRegisterList("turn_on_src_2", 228, 1, 1)
        Public VERR_ADC_RATE As New stRegisterList("verr_adc_rate", 228, 2, 2)
        Public DITHER_CLOCK_RATE As New stRegisterList("dither_clock_rate", 228, 4, 3)
        Public DITHER_ENABLE As New stRegisterList("dither_enable", 228, 7, 1)
        ''' <summary>
        ''' Nibble pair at 229, HIGH_SIZE low and LOW_SIZE high, each 0-15.
        ''' </summary>
        Public HIGH_SIZE As New stRegisterList("high_size", 229, 0, 4)
        Public LOW_SIZE As New stRegisterList("low_size", 229, 4, 4)
        ''' <summary>
        ''' Address 230 holds this bit, DYN_SVID_EN and RO_FPGA_SEL at bits 2-4. The three lock bits
        ''' at 5, 6 and 7 (VMAX_LOCK, I2C_LOCK, ADDRESS_LOCK) are declared in other groups.
        ''' </summary>
        Public OVP_UVP_DELAY As New stRegisterList("ovp_uvp_delay", 230, 0, 1)
        Public DYN_SVID_EN As New stRegisterList("dyn_svid_en", 230, 1, 1)
        Public RO_FPGA_SEL As New stRegisterList("ro_fpga_sel", 230, 2, 3)
        ''' <summary>
        ''' Bits 0-6 of 231 (0-127), with IR_LOCK at bit 7. RW_FPGA1-10 are full bytes at 240-249.
        ''' </summary>
        Public RW_FPGA0 As New stRegisterList("rw_fpga0", 231, 0, 7)
        Public IR_LOCK As New stRegisterList("ir_lock", 231, 7, 1)
        ''' <summary>
        ''' Loop 1 and loop 2 force bits at 0 and 1 of 232, with PROG_PW at bits 2-7 (0-63).
        ''' </summary>
        Public LOOP_1_FORCE_PW As New stRegisterList("loop_1_force_pw", 232, 0, 1)
        Public LOOP_2_FORCE_PW As New stRegisterList("loop_2_force_pw", 232, 1, 1)
        Public PROG_PW As New stRegisterList("prog_pw", 232, 2, 6)
        Public OTP_CRC_BYTE As New stRegisterList("otp_crc_byte", 233, 0, 8)
        ''' <summary>
        ''' Address 234 is 2 + 1 + 5 = 8 bits. LOOP_1_RLL, declared in the loadline group, takes
        ''' bits 3-7.
        ''' </summary>
        Public CLK_SYNC_LTH As New stRegisterList("clk_sync_lth", 234, 0, 2)
        Public CLK_SYNC_HYS As New stRegisterList("clk_sync_hys", 234, 2, 1)
        ''' <summary>
        ''' Bit 0 of 235. The two RLL override bits and LOOP_2_RLL (bits 3-7) complete it, so loop
        ''' 2's RLL sits one address above loop 1's.
        ''' </summary>
        Public CLEAR_PHASE_FAULTS As New stRegisterList("clear_phase_faults", 235, 0, 1)
        ''' <summary>
        ''' These try-password addresses (238, 239) lie in the read-write section, while the trim
        ''' password they pair with by name sits at 27 and 28 in the trim section.
        ''' </summary>
        Public TRIM_TRY_PASSWORD_LSB As New stRegisterList("trim_try_password_lsb", 238, 0, 8)
        Public TRIM_TRY_PASSWORD_MSB As New stRegisterList("trim_try_password_msb", 239, 0, 8)
        ''' <summary>
        ''' RW_FPGA n sits at 239 + n for n from 1 to 10. For example, RW_FPGA10 is at 239 + 10 =
        ''' 249, which equals MtpReadWriteEnd.
        ''' </summary>
        Public RW_FPGA1 As New stRegisterList("rw_fpga1", 240, 0, 8)
        Public RW_FPGA2 As New stRegisterList("rw_fpga2", 241, 0, 8)
        Public RW_FPGA3 As New stRegisterList("rw_fpga3", 242, 0, 8)
        Public RW_FPGA4 As New stRegisterList("rw_fpga4", 243, 0, 8)
        Public RW_FPGA5 As New stRegisterList("rw_fpga5", 244, 0, 8)
        Public RW_FPGA6 As New stRegisterList("rw_fpga6", 245, 0, 8)
        Public RW_FPGA7 As New stRegisterList("rw_fpga7", 246, 0, 8)
        Public RW_FPGA8 As New stRegisterList("rw_fpga8", 247, 0, 8)
        Public RW_FPGA9 As New stRegisterList("rw_fpga9", 248, 0, 8)
        Public RW_FPGA10 As New stRegisterList("rw_fpga10", 249, 0, 8)
        ''' <summary>
        ''' Bit 1 of 26, inside the trim section 0-29, although it is declared among user-range
        ''' fields.
        ''' </summary>
        Public PWM_EN_ATS As New stRegisterList("pwm_en_ats", 26, 1, 1)
        ''' <summary>
        ''' Bits 3-4 of 55 for loop 1 and of 56 for loop 2, codes 0-3.
        ''' </summary>
        Public LOOP_1_DVID_BB_DELAY As New stRegisterList("loop_1_dvid_bb_delay", 55, 3, 2)
        Public LOOP_2_DVID_BB_DELAY As New stRegisterList("loop_2_dvid_bb_delay", 56, 3, 2)
        ''' <summary>
        ''' Loop 1's slow rate is at 59 but loop 2's at 61, not 60. Both take bits 0-1 under a 6-bit
        ''' PID coefficient.
        ''' </summary>
        Public LOOP_1_SR_SLOW As New stRegisterList("loop_1_sr_slow", 59, 0, 2)
        Public LOOP_2_SR_SLOW As New stRegisterList("loop_2_sr_slow", 61, 0, 2)
        ''' <summary>
        ''' Full bytes at 118 for loop 1 and 124 for loop 2, six addresses apart.
        ''' </summary>
        Public LOOP_1_C As New stRegisterList("loop_1_c", 118, 0, 8)
        Public LOOP_1_LL_BW As New stRegisterList("loop_1_ll_bw", 119, 0, 4)
        Public LOOP_2_LL_BW As New stRegisterList("loop_2_ll_bw", 119, 4, 4)
        Public LOOP_1_SR_FAST As New stRegisterList("loop_1_sr_fast", 120, 0, 4)
        Public LOOP_2_SR_FAST As New stRegisterList("loop_2_sr_fast", 120, 4, 4)
        Public LOOP_2_C As New stRegisterList("loop_2_c", 124, 0, 8)
        ''' <summary>
        ''' Bits 4-5 of 136, codes 0-3.
        ''' </summary>
        Public REDUCE_DVID_SPEED As New stRegisterList("reduce_dvid_speed", 136, 4, 2)
        Public LOOP_1_DVID_DELAY As New stRegisterList("loop_1_dvid_delay", 139, 0, 4)
        Public LOOP_2_DVID_DELAY As New stRegisterList("loop_2_dvid_delay", 139, 4, 4)
        ''' <summary>
        ''' Bit 1 of 112.
        ''' </summary>
        Public VAUX_EN As New stRegisterList("vaux_en", 112, 1, 1)
        Public VIN2_EN As New stRegisterList("vin2_en", 127, 1, 1)
        Public CFP_EN As New stRegisterList("cfp_en", 127, 2, 1)
        ''' <summary>
        ''' Bits 0 and 1 of 144, the VIN1 high and low enables. PI_FAULT_EN is at bit 3.
        ''' </summary>
        Public VIN1_HIGH_EN As New stRegisterList("vin1_high_en", 144, 0, 1)
        Public VIN1_LOW_EN As New stRegisterList("vin1_low_en", 144, 1, 1)
        Public PI_FAULT_EN As New stRegisterList("pi_fault_en", 144, 3, 1)
        ''' <summary>
        ''' Address 149 holds seven of its eight enable bits from this group, bits 0-5 and 7.
        ''' DRIVER_FAULT_EN fills bit 6.
        ''' </summary>
        Public VIN2_HIGH_EN As New stRegisterList("vin2_high_en", 149, 0, 1)
        Public VCPU_LOW_EN As New stRegisterList("vcpu_low_en", 149, 1, 1)
        Public OC_EN As New stRegisterList("oc_en", 149, 2, 1)
        Public VIN2_LOW_EN As New stRegisterList("vin2_low_en", 149, 3, 1)
        Public V3_LOW_EN As New stRegisterList("v3_low_en", 149, 4, 1)
        Public VCPU_HIGH_EN As New stRegisterList("vcpu_high_en", 149, 5, 1)
        Public OTP_EN As New stRegisterList("otp_en", 149, 7, 1)
        ''' <summary>
        ''' Full bytes at 36 for loop 1 and 37 for loop 2.
        ''' </summary>
        Public LOOP_1_ICC_MAX As New stRegisterList("loop_1_icc_max", 36, 0, 8)
        Public LOOP_2_ICC_MAX As New stRegisterList("loop_2_icc_max", 37, 0, 8)
        ''' <summary>
        ''' Bits 6-7 of 68 (0-3). TEMP_MAX takes bits 0-5 (0-63).
        ''' </summary>
        Public OCP_MODE As New stRegisterList("ocp_mode", 68, 6, 2)
        ''' <summary>
        ''' Bits 3-7 of 69 (0-31), above OVP_THRESH at bits 0-2. Loop 2's threshold is at 70, above
        ''' UVP_THRESH.
        ''' </summary>
        Public LOOP_1_OCP_THR As New stRegisterList("loop_1_ocp_thr", 69, 3, 5)
        Public LOOP_2_OCP_THR As New stRegisterList("loop_2_ocp_thr", 70, 3, 5)
        Public LOOP_1_SLOW_IPH_MAX As New stRegisterList("loop_1_slow_iph_max", 93, 3, 5)
        Public LOOP_2_SLOW_IPH_MAX As New stRegisterList("loop_2_slow_iph_max", 94, 3, 5)
        ''' <summary>
        ''' Bits 1 and 2 of 108.
        ''' </summary>
        Public OCP_CFP As New stRegisterList("ocp_cfp", 108, 1, 1)
        Public CURRENT_LIMITING_EN As New stRegisterList("current_limiting_en", 108, 2, 1)
        ''' <summary>
        ''' Bit 0 of 129, below TSENSE_GAIN_ADJUST.
        ''' </summary>
        Public INDIVIDUAL_MODE As New stRegisterList("individual_mode", 129, 0, 1)
        ''' <summary>
        ''' Bits 6-7 of 55 for loop 1 and of 56 for loop 2.
        ''' </summary>
        Public LOOP_1_TSENSE_METHOD As New stRegisterList("loop_1_tsense_method", 55, 6, 2)
        Public LOOP_2_TSENSE_METHOD As New stRegisterList("loop_2_tsense_method", 56, 6, 2)
        ''' <summary>
        ''' Bits 3-7 of 67 (0-31). VR_HOT_MODE takes bits 0-2.
        ''' </summary>
        Public OVTP_THRESH As New stRegisterList("ovtp_thresh", 67, 3, 5)
        Public TEMP_MAX As New stRegisterList("temp_max", 68, 0, 6)
        Public SECOND_TSEN_EN_REG As New stRegisterList("second_tsen_en_reg", 112, 2, 1)
        ''' <summary>
        ''' Bits 0-2 of 69, codes 0-7. UVP_THRESH has the same shape at 70.
        ''' </summary>
        Public OVP_THRESH As New stRegisterList("ovp_thresh", 69, 0, 3)
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", 76, 2, 1)
        ''' <summary>
        ''' Bits 1-4 of 87 alternate OVP and UVP: loop 1 OVP at 1, loop 1 UVP at 2, loop 2 OVP at 3
        ''' and loop 2 UVP at 4.
        ''' </summary>
        Public LOOP_1_C_COMP_OVP_EN As New stRegisterList("loop_1_c_comp_ovp_en", 87, 1, 1)
        Public LOOP_2_C_COMP_OVP_EN As New stRegisterList("loop_2_c_comp_ovp_en", 87, 3, 1)
        Public DISABLE_VCPU_HIGH_WITH_NO_VIN As New stRegisterList("disable_vcpu_high_with_no_vin", 89, 0, 1)
        Public EN_OVP_ON_DISABLE As New stRegisterList("en_ovp_on_disable", 92, 0, 1)
        ''' <summary>
        ''' Bits 4-5 of 157, codes 0-3.
        ''' </summary>
        Public FIX_OVP_THRESH As New stRegisterList("fix_ovp_thresh", 157, 4, 2)
        Public UVP_THRESH As New stRegisterList("uvp_thresh", 70, 0, 3)
        Public LOOP_1_C_COMP_UVP_EN As New stRegisterList("loop_1_c_comp_uvp_en", 87, 2, 1)
        Public LOOP_2_C_COMP_UVP_EN As New stRegisterList("loop_2_c_comp_uvp_en", 87, 4, 1)
        Public AVP_EN_4UVP_LOOP_1 As New stRegisterList("avp_en_4uvp_loop_1", 93, 2, 1)
        Public AVP_EN_4UVP_LOOP_2 As New stRegisterList("avp_en_4uvp_loop_2", 94, 2, 1)
        Public DISABLE_VCPU_LOW_ON_START_UP As New stRegisterList("disable_vcpu_low_on_start_up", 159, 5, 1)
        ''' <summary>
        ''' Four consecutive full bytes: VIN1 high at 78, VIN1 low at 79, VIN2 high at 80 and VIN2
        ''' low at 81.
        ''' </summary>
        Public VIN1_UV_HTH As New stRegisterList("vin1_uv_hth", 78, 0, 8)
        Public VIN1_UV_LTH As New stRegisterList("vin1_uv_lth", 79, 0, 8)
        Public VIN2_UV_HTH As New stRegisterList("vin2_uv_hth", 80, 0, 8)
        Public VIN2_UV_LTH As New stRegisterList("vin2_uv_lth", 81, 0, 8)
        ''' <summary>
        ''' GPR_1 at address 137 and GPU_MAIN_VID_VALUE_5 below name the same whole byte. A write
        ''' through either one changes the value read through the other.
        ''' </summary>
        Public GPR_1 As New stRegisterList("gpr_1", 137, 0, 8)
        ''' <summary>
        ''' The same address, offset and width as GPU_MAIN_VID_VALUE_7, so both name all of 138.
        ''' </summary>
        Public GPR_2 As New stRegisterList("gpr_2", 138, 0, 8)
        ''' <summary>
        ''' This full-byte field at address 82 covers the same bits as the single-bit and 2-bit
        ''' fields at 82, such as VR125_ALERT_ON_STARTUP, SECOND_ENABLE_PIN_SELECT and
        ''' VR125_MODE_NVM. Changing one view changes the others.
        ''' </summary>
        Public GPU_MAIN_VID_VALUE_0 As New stRegisterList("gpu_main_vid_value_0", 82, 0, 8)
        ''' <summary>
        ''' The numeric suffixes do not follow address order. _0 is at 82, _2 at 83, _1 at 84, _3 at
        ''' 85, _4 at 86, _6 at 121, _5 at 137 and _7 at 138.
        ''' </summary>
        Public GPU_MAIN_VID_VALUE_2 As New stRegisterList("gpu_main_vid_value_2", 83, 0, 8)
        ''' <summary>
        ''' Address 84 is also split into PS4_DVID_OR_DECAY, PS4_SINGLE_MULTI_OUT, PS4_ENABLE,
        ''' VR126_MODE and ALERT_ON_0V at bits 3-7. This full-byte field overlaps all of them.
        ''' </summary>
        Public GPU_MAIN_VID_VALUE_1 As New stRegisterList("gpu_main_vid_value_1", 84, 0, 8)
        ''' <summary>
        ''' Address 85 holds only this field, as 86 holds only GPU_MAIN_VID_VALUE_4.
        ''' </summary>
        Public GPU_MAIN_VID_VALUE_3 As New stRegisterList("gpu_main_vid_value_3", 85, 0, 8)
        Public GPU_MAIN_VID_VALUE_4 As New stRegisterList("gpu_main_vid_value_4", 86, 0, 8)
        ''' <summary>
        ''' This field is the same address, offset and width as GPR_1, and GPU_MAIN_VID_VALUE_7 is
        ''' the same as GPR_2 at 138.
        ''' </summary>
        Public GPU_MAIN_VID_VALUE_5 As New stRegisterList("gpu_main_vid_value_5", 137, 0, 8)
        ''' <summary>
        ''' Address 121 carries only this field in the class.
        ''' </summary>
        Public GPU_MAIN_VID_VALUE_6 As New stRegisterList("gpu_main_vid_value_6", 121, 0, 8)
        Public GPU_MAIN_VID_VALUE_7 As New stRegisterList("gpu_main_vid_value_7", 138, 0, 8)
        ''' <summary>
        ''' Bits 4-7 of 144 are four GPU bits: the DVID speeds for loops 1 and 2, then the
        ''' start-DVID bits.
        ''' </summary>
        Public GPU_LOOP_1_DVID_SPEED As New stRegisterList("gpu_loop_1_dvid_speed", 144, 4, 1)
        Public GPU_LOOP_2_DVID_SPEED As New stRegisterList("gpu_loop_2_dvid_speed", 144, 5, 1)
        Public LOOP_1_GPU_START_DVID As New stRegisterList("loop_1_gpu_start_dvid", 144, 6, 1)
        Public LOOP_2_GPU_START_DVID As New stRegisterList("loop_2_gpu_start_dvid", 144, 7, 1)
        ''' <summary>
        ''' Bit 0 of 33, below the 7-bit I2C_ADDRESS.
        ''' </summary>
        Public ADD_DELAY_TO_I2C As New stRegisterList("add_delay_to_i2c", 33, 0, 1)
        Public DIS_SM_ALERT As New stRegisterList("dis_sm_alert", 56, 5, 1)
        ''' <summary>
        ''' Bits 0-1 of 65 (0-3), with LOOP_2_KD at bits 2-7.
        ''' </summary>
        Public SALERT_POLARITY As New stRegisterList("salert_polarity", 65, 0, 2)
        ''' <summary>
        ''' Bits 0-1 of 73. The P_ACTIVE fields fill bits 2-7.
        ''' </summary>
        Public PEC_MODE As New stRegisterList("pec_mode", 73, 0, 2)
        Public I2C_HIGH_SPEED_MODE As New stRegisterList("i2c_high_speed_mode", 88, 0, 1)
        ''' <summary>
        ''' Six consecutive full bytes: ID at 130-131, date at 132-133, model at 134 and revision at
        ''' 135.
        ''' </summary>
        Public PMBUS_MFR_ID_BYTE1 As New stRegisterList("pmbus_mfr_id_byte1", 130, 0, 8)
        Public PMBUS_MFR_ID_BYTE2 As New stRegisterList("pmbus_mfr_id_byte2", 131, 0, 8)
        Public PMBUS_MFR_DATE_BYTE1 As New stRegisterList("pmbus_mfr_date_byte1", 132, 0, 8)
        Public PMBUS_MFR_DATE_BYTE2 As New stRegisterList("pmbus_mfr_date_byte2", 133, 0, 8)
        Public PMBUS_MFR_MODEL As New stRegisterList("pmbus_mfr_model", 134, 0, 8)
        Public PMBUS_MFR_REVISION As New stRegisterList("pmbus_mfr_revision", 135, 0, 8)
        ''' <summary>
        ''' A full byte at 162 in the mfr section. TIMEOUT_VALUE at 150 is a separate full byte in
        ''' the same section.
        ''' </summary>
        Public PMBUS_TIMEOUT_VALUE As New stRegisterList("pmbus_timeout_value", 162, 0, 8)
        ''' <summary>
        ''' With 7 bits at offset 1, the field holds values 0-127. Bit 0 of address 33 belongs to
        ''' ADD_DELAY_TO_I2C.
        ''' </summary>
        Public I2C_ADDRESS As New stRegisterList("i2c_address", 33, 1, 7)
        ''' <summary>
        ''' At 34 loop 2 takes the low nibble and loop 1 the high nibble, the reverse of most loop
        ''' nibble pairs here.
        ''' </summary>
        Public LOOP_2_SVID_LOCAL_ADDR As New stRegisterList("loop_2_svid_local_addr", 34, 0, 4)
        Public LOOP_1_SVID_LOCAL_ADDR As New stRegisterList("loop_1_svid_local_addr", 34, 4, 4)
        ''' <summary>
        ''' Bits 0 and 1 of 60. LOOP_1_KI takes bits 2-7.
        ''' </summary>
        Public I2C_TAKE_ADDR_FROM_EXT As New stRegisterList("i2c_take_addr_from_ext", 60, 0, 1)
        Public SVID_TAKE_ADDR_FROM_EXT As New stRegisterList("svid_take_addr_from_ext", 60, 1, 1)
        ''' <summary>
        ''' Bit 6 of 82.
        ''' </summary>
        Public VR125_LOOP_2_ADDR_ACTIVE As New stRegisterList("vr125_loop_2_addr_active", 82, 6, 1)
        ''' <summary>
        ''' Each loop address is 7 bits at offset 1, values 0-127, sharing its byte with the 1-bit
        ''' HALF_Q field at offset 0.
        ''' </summary>
        Public LOOP_1_PMBUS_ADDR As New stRegisterList("loop_1_pmbus_addr", 109, 1, 7)
        Public LOOP_2_PMBUS_ADDR As New stRegisterList("loop_2_pmbus_addr", 110, 1, 7)
        ''' <summary>
        ''' Bits 6 and 7 of 230, directly above VMAX_LOCK at bit 5.
        ''' </summary>
        Public I2C_LOCK As New stRegisterList("i2c_lock", 230, 6, 1)
        Public ADDRESS_LOCK As New stRegisterList("address_lock", 230, 7, 1)
        ''' <summary>
        ''' Bit 4 of 74.
        ''' </summary>
        Public AUTO_ALERT As New stRegisterList("auto_alert", 74, 4, 1)
        ''' <summary>
        ''' Bit 0 of 82, under the full-byte GPU_MAIN_VID_VALUE_0.
        ''' </summary>
        Public VR125_ALERT_ON_STARTUP As New stRegisterList("vr125_alert_on_startup", 82, 0, 1)
        ''' <summary>
        ''' Bit 7 of 84.
        ''' </summary>
        Public ALERT_ON_0V As New stRegisterList("alert_on_0v", 84, 7, 1)
        Public ALERT_ON_SLEW_RATE_MODE As New stRegisterList("alert_on_slew_rate_mode", 112, 0, 1)
        Public DECAY_ALERT_MODE As New stRegisterList("decay_alert_mode", 113, 4, 1)
        ''' <summary>
        ''' Bit 6 of 147, between loop 2's LL scale and its manual type.
        ''' </summary>
        Public DECAY_ERROR_CHECK_MODE As New stRegisterList("decay_error_check_mode", 147, 6, 1)
        ''' <summary>
        ''' Bits 0-2 of 153, codes 0-7.
        ''' </summary>
        Public DECAY_DELAY As New stRegisterList("decay_delay", 153, 0, 3)
        Public DVID_ALERT_MODE As New stRegisterList("dvid_alert_mode", 160, 4, 1)
        ''' <summary>
        ''' Bit 2 of 82. VR125_VBOOT_VALUE covers bits 3-4 (0-3) and VR125_TRANSLATE bit 5.
        ''' </summary>
        Public VR125_DISABLE_SECOND_LOOP As New stRegisterList("vr125_disable_second_loop", 82, 2, 1)
        Public VR125_VBOOT_VALUE As New stRegisterList("vr125_vboot_value", 82, 3, 2)
        Public VR125_TRANSLATE As New stRegisterList("vr125_translate", 82, 5, 1)
        ''' <summary>
        ''' Bits 3, 4 and 5 of 84. Bits 0-2 of 84 belong only to GPU_MAIN_VID_VALUE_1.
        ''' </summary>
        Public PS4_DVID_OR_DECAY As New stRegisterList("ps4_dvid_or_decay", 84, 3, 1)
        Public PS4_SINGLE_MULTI_OUT As New stRegisterList("ps4_single_multi_out", 84, 4, 1)
        Public PS4_ENABLE As New stRegisterList("ps4_enable", 84, 5, 1)
        ''' <summary>
        ''' Bit 7 of 87, the last of its eight single-bit fields.
        ''' </summary>
        Public SVID_BW As New stRegisterList("svid_bw", 87, 7, 1)
        ''' <summary>
        ''' A full byte at 150.
        ''' </summary>
        Public TIMEOUT_VALUE As New stRegisterList("timeout_value", 150, 0, 8)
        ''' <summary>
        ''' The name string keeps the mixed-case "VoutMax" while the field name is all upper case.
        ''' </summary>
        Public LOOP_1_VOUTMAX As New stRegisterList("loop_1_VoutMax", 151, 0, 8)
        ''' <summary>
        ''' Loop 2's full byte at 152, one above loop 1's at 151.
        ''' </summary>
        Public LOOP_2_VOUTMAX As New stRegisterList("loop_2_VoutMax", 152, 0, 8)
        ''' <summary>
        ''' Bits 6 and 7 of 154 for loop 1, and of 155 for loop 2 below.
        ''' </summary>
        Public LOOP_1_LOCK_VID As New stRegisterList("loop_1_lock_vid", 154, 6, 1)
        Public LOOP_1_VR_READY_0V As New stRegisterList("loop_1_vr_ready_0v", 154, 7, 1)
        Public LOOP_2_LOCK_VID As New stRegisterList("loop_2_lock_vid", 155, 6, 1)
        Public LOOP_2_VR_READY_0V As New stRegisterList("loop_2_vr_ready_0v", 155, 7, 1)
        ''' <summary>
        ''' Bit 7 of 157.
        ''' </summary>
        Public DISABLE_PS_IN_DVID As New stRegisterList("disable_ps_in_dvid", 157, 7, 1)
        Public SLOW_END_DVID_ENABLE As New stRegisterList("slow_end_dvid_enable", 158, 0, 1)
        Public HYST_ENABLE As New stRegisterList("hyst_enable", 159, 6, 1)
        Public SVID_POWER_STATE_READ_MODE As New stRegisterList("svid_power_state_read_mode", 159, 7, 1)
        ''' <summary>
        ''' Bits 6 and 7 of 160, the top of that address.
        ''' </summary>
        Public V12_CLEAR_REGISTER_ENABLE As New stRegisterList("v12_clear_register_enable", 160, 6, 1)
        Public EARLY_CLEAR_ENABLE As New stRegisterList("early_clear_enable", 160, 7, 1)
        ''' <summary>
        ''' Bit 7 of 82, which completes the bit fields there.
        ''' </summary>
        Public VR125_MODE_NVM As New stRegisterList("vr125_mode_nvm", 82, 7, 1)
        ''' <summary>
        ''' Full bytes at 51 and 52.
        ''' </summary>
        Public LOOP_1_LL_REG As New stRegisterList("loop_1_ll_reg", 51, 0, 8)
        Public LOOP_2_LL_REG As New stRegisterList("loop_2_ll_reg", 52, 0, 8)
        ''' <summary>
        ''' Bits 1 and 2 of 74.
        ''' </summary>
        Public LOOP_1_LL_EN As New stRegisterList("loop_1_ll_en", 74, 1, 1)
        Public LOOP_2_LL_EN As New stRegisterList("loop_2_ll_en", 74, 2, 1)
        ''' <summary>
        ''' Nibble pair at 128, loop 1 low and loop 2 high.
        ''' </summary>
        Public LOOP_1_LOADLINE_TRIM As New stRegisterList("loop_1_loadline_trim", 128, 0, 4)
        Public LOOP_2_LOADLINE_TRIM As New stRegisterList("loop_2_loadline_trim", 128, 4, 4)
        ''' <summary>
        ''' Bits 5-6 of 145 for loop 1 but bits 4-5 of 147 for loop 2, because loop 2's byte is
        ''' shifted down one bit.
        ''' </summary>
        Public LOOP_1_MANUAL_LL_SCALE As New stRegisterList("loop_1_manual_ll_scale", 145, 5, 2)
        Public LOOP_2_MANUAL_LL_SCALE As New stRegisterList("loop_2_manual_ll_scale", 147, 4, 2)
        ''' <summary>
        ''' Bits 3-7 of 234 for loop 1 and of 235 for loop 2, each 0-31.
        ''' </summary>
        Public LOOP_1_RLL As New stRegisterList("loop_1_rll", 234, 3, 5)
        Public LOOP_1_RLL_OVERRIDE As New stRegisterList("loop_1_rll_override", 235, 1, 1)
        Public LOOP_2_RLL_OVERRIDE As New stRegisterList("loop_2_rll_override", 235, 2, 1)
        Public LOOP_2_RLL As New stRegisterList("loop_2_rll", 235, 3, 5)
        ''' <summary>
        ''' Nibble pair at 77, each 0-15.
        ''' </summary>
        Public LOOP_1_VMAX As New stRegisterList("loop_1_vmax", 77, 0, 4)
        Public LOOP_2_VMAX As New stRegisterList("loop_2_vmax", 77, 4, 4)
        ''' <summary>
        ''' Bit 1 of 88.
        ''' </summary>
        Public CLEAR_GAMER_WITH_0_V_ENABLE As New stRegisterList("clear_gamer_with_0_v_enable", 88, 1, 1)
        ''' <summary>
        ''' Bit 7 of 145. Loop 1's full-byte manual VID is at 146 and its 1-bit LSB at bit 1 of 145;
        ''' loop 2 uses 147 and 148.
        ''' </summary>
        Public LOOP_1_MANUAL_TYPE As New stRegisterList("loop_1_manual_type", 145, 7, 1)
        Public LOOP_1_MANUAL_VID As New stRegisterList("loop_1_manual_vid", 146, 0, 8)
        Public LOOP_2_MANUAL_TYPE As New stRegisterList("loop_2_manual_type", 147, 7, 1)
        Public LOOP_2_MANUAL_VID As New stRegisterList("loop_2_manual_vid", 148, 0, 8)
        ''' <summary>
        ''' Loop 2's override is at bit 5 of 156, and loop 1's at bit 2 of 158.
        ''' </summary>
        Public LOOP_2_PS_OVERRIDE As New stRegisterList("loop_2_ps_override", 156, 5, 1)
        Public LOOP_1_PS_OVERRIDE As New stRegisterList("loop_1_ps_override", 158, 2, 1)
        Public DONT_RESTART_GAMER_ON_0_V As New stRegisterList("dont_restart_gamer_on_0_v", 160, 5, 1)
        ''' <summary>
        ''' Bit 5 of 230.
        ''' </summary>
        Public VMAX_LOCK As New stRegisterList("vmax_lock", 230, 5, 1)
        ''' <summary>
        ''' Bits 1-7 of 32 are split 2, 2, 2 and 1, each 2-bit field holding 0-3.
        ''' </summary>
        Public SVID_GLITCH_EATER_DEL As New stRegisterList("svid_glitch_eater_del", 32, 1, 2)
        Public SVID_DEL_SKEW As New stRegisterList("svid_del_skew", 32, 3, 2)
        Public SVID_FILTER_CORNER As New stRegisterList("svid_filter_corner", 32, 5, 2)
        Public SVID_TCO_DELAY_MODE As New stRegisterList("svid_tco_delay_mode", 32, 7, 1)
        ''' <summary>
        ''' Nibble pair at 53, loop 1 low and loop 2 high.
        ''' </summary>
        Public LOOP_1_VID_OFFSET As New stRegisterList("loop_1_vid_offset", 53, 0, 4)
        Public LOOP_2_VID_OFFSET As New stRegisterList("loop_2_vid_offset", 53, 4, 4)
        ''' <summary>
        ''' Loop 2 is in the low nibble of 54 and loop 1 in the high nibble of 140, addresses far
        ''' apart.
        ''' </summary>
        Public LOOP_2_DUTYC_ADJ As New stRegisterList("loop_2_dutyc_adj", 54, 0, 4)
        ''' <summary>
        ''' Bits 3-7 of 75 and 76, each 0-31.
        ''' </summary>
        Public LOOP_1_CURRENT_OFFSET As New stRegisterList("loop_1_current_offset", 75, 3, 5)
        Public LOOP_2_CURRENT_OFFSET As New stRegisterList("loop_2_current_offset", 76, 3, 5)
        ''' <summary>
        ''' Bits 2-7 of 91 for loop 1 and 92 for loop 2, each 0-63.
        ''' </summary>
        Public LOOP_1_TEMP_OFFSET As New stRegisterList("loop_1_temp_offset", 91, 2, 6)
        Public LOOP_2_TEMP_OFFSET As New stRegisterList("loop_2_temp_offset", 92, 2, 6)
        ''' <summary>
        ''' At 122 and 123 the fixed offset takes the low nibble and the per-phase offset the high
        ''' nibble.
        ''' </summary>
        Public LOOP_1_IIN_FIXED_OFFSET As New stRegisterList("loop_1_iin_fixed_offset", 122, 0, 4)
        Public LOOP_1_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_1_iin_per_phase_offset", 122, 4, 4)
        Public LOOP_2_IIN_FIXED_OFFSET As New stRegisterList("loop_2_iin_fixed_offset", 123, 0, 4)
        Public LOOP_2_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_2_iin_per_phase_offset", 123, 4, 4)
        ''' <summary>
        ''' Full bytes at 125 and 126.
        ''' </summary>
        Public LOOP_1_VOUT_OFFSET As New stRegisterList("loop_1_vout_offset", 125, 0, 8)
        Public LOOP_2_VOUT_OFFSET As New stRegisterList("loop_2_vout_offset", 126, 0, 8)
        Public LOOP_1_DUTYC_ADJ As New stRegisterList("loop_1_dutyc_adj", 140, 4, 4)
        ''' <summary>
        ''' Phase n sits at address 44 + (n - 1) \ 2, in the low nibble when n is odd and the high
        ''' nibble when n is even. PH5 works out to 44 + 2 = 46, low nibble, and PH8 to 44 + 3 = 47,
        ''' high nibble.
        ''' </summary>
        Public PH1_GAIN As New stRegisterList("ph1_gain", 44, 0, 4)
        Public PH2_GAIN As New stRegisterList("ph2_gain", 44, 4, 4)
        Public PH3_GAIN As New stRegisterList("ph3_gain", 45, 0, 4)
        Public PH4_GAIN As New stRegisterList("ph4_gain", 45, 4, 4)
        Public PH5_GAIN As New stRegisterList("ph5_gain", 46, 0, 4)
        Public PH6_GAIN As New stRegisterList("ph6_gain", 46, 4, 4)
        Public PH7_GAIN As New stRegisterList("ph7_gain", 47, 0, 4)
        Public PH8_GAIN As New stRegisterList("ph8_gain", 47, 4, 4)
        ''' <summary>
        ''' Bits 0 and 1 of 76, with VCPU_HIGH_RELEASE_EN at bit 2.
        ''' </summary>
        Public LOOP_1_LOW_PBAL_EN As New stRegisterList("loop_1_low_pbal_en", 76, 0, 1)
        Public LOOP_2_LOW_PBAL_EN As New stRegisterList("loop_2_low_pbal_en", 76, 1, 1)
        ''' <summary>
        ''' Nibble pairs at 106 and 107. The matching enables are bits 6 and 7 of 108.
        ''' </summary>
        Public LOOP_1_HSPB_FTH As New stRegisterList("loop_1_hspb_fth", 106, 0, 4)
        Public LOOP_2_HSPB_FTH As New stRegisterList("loop_2_hspb_fth", 106, 4, 4)
        Public LOOP_1_HSPB_HTH As New stRegisterList("loop_1_hspb_hth", 107, 0, 4)
        Public LOOP_2_HSPB_HTH As New stRegisterList("loop_2_hspb_hth", 107, 4, 4)
        Public LOOP_1_HSPB_ENABLE As New stRegisterList("loop_1_hspb_enable", 108, 6, 1)
        Public LOOP_2_HSPB_ENABLE As New stRegisterList("loop_2_hspb_enable", 108, 7, 1)
        ''' <summary>
        ''' The three 6-bit coefficients take bits 2-7 of 59, 60 and 61, and the poles are at 62.
        ''' Loop 2's set is the same but four addresses higher, at 63-66.
        ''' </summary>
        Public LOOP_1_KP As New stRegisterList("loop_1_kp", 59, 2, 6)
        Public LOOP_1_KI As New stRegisterList("loop_1_ki", 60, 2, 6)
        Public LOOP_1_KD As New stRegisterList("loop_1_kd", 61, 2, 6)
        ''' <summary>
        ''' Nibble pair at 62, pole 1 low and pole 2 high.
        ''' </summary>
        Public LOOP_1_KPOLE1 As New stRegisterList("loop_1_kpole1", 62, 0, 4)
        Public LOOP_1_KPOLE2 As New stRegisterList("loop_1_kpole2", 62, 4, 4)
        Public LOOP_2_KP As New stRegisterList("loop_2_kp", 63, 2, 6)
        Public LOOP_2_KI As New stRegisterList("loop_2_ki", 64, 2, 6)
        Public LOOP_2_KD As New stRegisterList("loop_2_kd", 65, 2, 6)
        Public LOOP_2_KPOLE1 As New stRegisterList("loop_2_kpole1", 66, 0, 4)
        Public LOOP_2_KPOLE2 As New stRegisterList("loop_2_kpole2", 66, 4, 4)
        ''' <summary>
        ''' Bit 0 of 35.
        ''' </summary>
        Public CHIP_ENABLE_POLARITY As New stRegisterList("chip_enable_polarity", 35, 0, 1)
        ''' <summary>
        ''' Bits 0-2 of 67, codes 0-7.
        ''' </summary>
        Public VR_HOT_MODE As New stRegisterList("vr_hot_mode", 67, 0, 3)
        ''' <summary>
        ''' Bit 1 of 82.
        ''' </summary>
        Public SECOND_ENABLE_PIN_SELECT As New stRegisterList("second_enable_pin_select", 82, 1, 1)
        ''' <summary>
        ''' Bit 5 of 87.
        ''' </summary>
        Public ENABLE_THRESH As New stRegisterList("enable_thresh", 87, 5, 1)
        ''' <summary>
        ''' Bit 1 of 92.
        ''' </summary>
        Public SECOND_ENABLE_FROM_PIN As New stRegisterList("second_enable_from_pin", 92, 1, 1)
        ''' <summary>
        ''' Loop 1's phase threshold and five deltas fill addresses 40-42 as nibbles, 6 × 4 = 24
        ''' bits. Loop 2's threshold is at bits 4-7 of 43.
        ''' </summary>
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", 40, 0, 4)
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", 40, 4, 4)
        Public LOOP_1_PHASE3_DELTA As New stRegisterList("loop_1_phase3_delta", 41, 0, 4)
        Public LOOP_1_PHASE4_DELTA As New stRegisterList("loop_1_phase4_delta", 41, 4, 4)
        Public LOOP_1_PHASE5_DELTA As New stRegisterList("loop_1_phase5_delta", 42, 0, 4)
        Public LOOP_1_PHASE6_DELTA As New stRegisterList("loop_1_phase6_delta", 42, 4, 4)
        Public LOOP_2_PHASE1_THRESH As New stRegisterList("loop_2_phase1_thresh", 43, 4, 4)
        ''' <summary>
        ''' At 71 and 72 the threshold takes bits 0-2 and the pulse width bits 3-5, each 0-7.
        ''' </summary>
        Public LOOP_1_DE_THRESH As New stRegisterList("loop_1_de_thresh", 71, 0, 3)
        Public LOOP_1_DE_PW As New stRegisterList("loop_1_de_pw", 71, 3, 3)
        Public LOOP_2_DE_THRESH As New stRegisterList("loop_2_de_thresh", 72, 0, 3)
        Public LOOP_2_DE_PW As New stRegisterList("loop_2_de_pw", 72, 3, 3)
        ''' <summary>
        ''' Bits 6 and 7 of 72.
        ''' </summary>
        Public LOOP_1_AUTO_PS_MODE As New stRegisterList("loop_1_auto_ps_mode", 72, 6, 1)
        Public LOOP_2_AUTO_PS_MODE As New stRegisterList("loop_2_auto_ps_mode", 72, 7, 1)
        ''' <summary>
        ''' Address 73 holds PEC_MODE at 0-1, this bit at 2, MIN at 3, loop 1's 3-bit register at
        ''' 4-6 and loop 2's 1-bit register at 7.
        ''' </summary>
        Public LOOP_1_P_ACTIVE_PSI As New stRegisterList("loop_1_p_active_psi", 73, 2, 1)
        Public LOOP_1_P_ACTIVE_MIN As New stRegisterList("loop_1_p_active_min", 73, 3, 1)
        Public LOOP_1_P_ACTIVE_REGISTER As New stRegisterList("loop_1_p_active_register", 73, 4, 3)
        ''' <summary>
        ''' One bit here against three bits for loop 1. The active targets at 186 have the same
        ''' widths, 3 and 1.
        ''' </summary>
        Public LOOP_2_P_ACTIVE_REGISTER As New stRegisterList("loop_2_p_active_register", 73, 7, 1)
        ''' <summary>
        ''' Bits 2-7 of 88 and 89, each 0-63.
        ''' </summary>
        Public LOOP_1_NI_THRESH As New stRegisterList("loop_1_ni_thresh", 88, 2, 6)
        Public LOOP_2_NI_THRESH As New stRegisterList("loop_2_ni_thresh", 89, 2, 6)
        ''' <summary>
        ''' Nibble pair at 90.
        ''' </summary>
        Public LOOP_1_OFF_TIME_ADJ As New stRegisterList("loop_1_off_time_adj", 90, 0, 4)
        Public LOOP_2_OFF_TIME_ADJ As New stRegisterList("loop_2_off_time_adj", 90, 4, 4)
        ''' <summary>
        ''' Nibble pair at 98.
        ''' </summary>
        Public LOOP_1_LE_TH As New stRegisterList("loop_1_le_th", 98, 0, 4)
        Public LOOP_2_LE_TH As New stRegisterList("loop_2_le_th", 98, 4, 4)
        ''' <summary>
        ''' Bit 4 of 112.
        ''' </summary>
        Public PS3_ISENSE_SHUTDOWN_DISABLE As New stRegisterList("ps3_isense_shutdown_disable", 112, 4, 1)
        ''' <summary>
        ''' Bits 0 and 1 of 136.
        ''' </summary>
        Public LOOP_1_DE_X2 As New stRegisterList("loop_1_de_x2", 136, 0, 1)
        Public LOOP_2_DE_X2 As New stRegisterList("loop_2_de_x2", 136, 1, 1)
        ''' <summary>
        ''' Bit 2 of 159.
        ''' </summary>
        Public COMP_PWR_DN_DISABLE As New stRegisterList("comp_pwr_dn_disable", 159, 2, 1)
        ''' <summary>
        ''' Bits 1-3 of 43, codes 0-7. MIN_PULSE_WIDTH has the same width at bits 2-4 of 102.
        ''' </summary>
        Public START_MIN_PULSE_WIDTH As New stRegisterList("start_min_pulse_width", 43, 1, 3)
        ''' <summary>
        ''' At 49 loop 2's bit is bit 0 and loop 1's is bit 1, the reverse of the usual loop order.
        ''' </summary>
        Public LOOP_2_FORCE_OFF_TIME As New stRegisterList("loop_2_force_off_time", 49, 0, 1)
        Public LOOP_1_FORCE_OFF_TIME As New stRegisterList("loop_1_force_off_time", 49, 1, 1)
        ''' <summary>
        ''' Bits 2-7 of 49, codes 0-63. Loop 2's period is at 50.
        ''' </summary>
        Public LOOP_1_SW_PERIOD As New stRegisterList("loop_1_sw_period", 49, 2, 6)
        Public LOOP_2_SW_PERIOD As New stRegisterList("loop_2_sw_period", 50, 2, 6)
        ''' <summary>
        ''' Loop 1's multiplier is at bits 0-1 of 64, but loop 2's is at bits 0-1 of 102.
        ''' </summary>
        Public LOOP_1_PHASE_MULT As New stRegisterList("loop_1_phase_mult", 64, 0, 2)
        ''' <summary>
        ''' Bits 0-2 of 75, codes 0-7. The class declares only this loop 1 skew.
        ''' </summary>
        Public LOOP_1_SW_PERIOD_SKEW As New stRegisterList("loop_1_sw_period_skew", 75, 0, 3)
        Public LOOP_2_PHASE_MULT As New stRegisterList("loop_2_phase_mult", 102, 0, 2)
        Public MIN_PULSE_WIDTH As New stRegisterList("min_pulse_width", 102, 2, 3)
        ''' <summary>
        ''' The user password pair sits at 95 and 96, LSB first, inside the user section 32-140. Its
        ''' try-password pair is at 236 and 237 in the read-write section.
        ''' </summary>
        Public USR_PASSWORD_LSB As New stRegisterList("usr_password_lsb", 95, 0, 8)
        Public USR_PASSWORD_MSB As New stRegisterList("usr_password_msb", 96, 0, 8)
        ''' <summary>
        ''' Address 97 holds four 2-bit fields (0-3 each): write mode, read mode, write section and
        ''' read section.
        ''' </summary>
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", 97, 0, 2)
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", 97, 2, 2)
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", 97, 4, 2)
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", 97, 6, 2)
        ''' <summary>
        ''' Bit 2 of 226, in the read-write section rather than beside the protect modes at 97.
        ''' </summary>
        Public WRITE_PROTECT_FOREVER_OVERRIDE As New stRegisterList("write_protect_forever_override", 226, 2, 1)
        ''' <summary>
        ''' Full bytes at 236 and 237, directly below the trim try-password pair at 238 and 239.
        ''' </summary>
        Public USR_TRY_PASSWORD_LSB As New stRegisterList("usr_try_password_lsb", 236, 0, 8)
        Public USR_TRY_PASSWORD_MSB As New stRegisterList("usr_try_password_msb", 237, 0, 8)
        ''' <summary>
        ''' Full bytes at 38 and 39.
        ''' </summary>
        Public LOOP_1_VBOOT As New stRegisterList("loop_1_vboot", 38, 0, 8)
        Public LOOP_2_VBOOT As New stRegisterList("loop_2_vboot", 39, 0, 8)
        ''' <summary>
        ''' Bit 4 of 54, with ENABLE_DELAY_TIME at bits 5-7 (0-7).
        ''' </summary>
        Public DELAY_MODE As New stRegisterList("delay_mode", 54, 4, 1)
        Public ENABLE_DELAY_TIME As New stRegisterList("enable_delay_time", 54, 5, 3)
        ''' <summary>
        ''' Bits 6-7 of 71, codes 0-3.
        ''' </summary>
        Public SEQUENCE_MODE As New stRegisterList("sequence_mode", 71, 6, 2)
        ''' <summary>
        ''' High nibbles of 57 and 58.
        ''' </summary>
        Public LOOP_1_INTERLEAVE_ORDER As New stRegisterList("loop_1_interleave_order", 57, 4, 4)
        Public LOOP_2_INTERLEAVE_ORDER As New stRegisterList("loop_2_interleave_order", 58, 4, 4)
        ''' <summary>
        ''' Bit 6 of 87.
        ''' </summary>
        Public USR_SYNC_ENABLE As New stRegisterList("usr_sync_enable", 87, 6, 1)
        ''' <summary>
        ''' Nibble pair at 111.
        ''' </summary>
        Public LOOP_1_MAX_CURRENT_SUPPORT As New stRegisterList("loop_1_max_current_support", 111, 0, 4)
        Public LOOP_2_MAX_CURRENT_SUPPORT As New stRegisterList("loop_2_max_current_support", 111, 4, 4)
        ''' <summary>
        ''' Bits 5-7 of 127, codes 0-7.
        ''' </summary>
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", 127, 5, 3)

        ''' <summary>
        ''' Section bounds are inclusive address ranges: trim 0-29, user 32-140, mfr 144-163,
        ''' read-only 176-197, read-write 206-249 and user read-only 250-255. Addresses 30-31,
        ''' 141-143, 164-175 and 198-205 belong to no section. Every field address declared above
        ''' falls inside one of these ranges. Nothing in this class checks a field's access against
        ''' its section name.
        ''' </summary>
        Public MtpTrimStart As Integer = 0
        ''' <summary>
        ''' MtpTrimLength is computed from this value once, when each instance is built, because
        ''' field initializers run in declaration order. Assigning MtpTrimEnd later leaves the
        ''' length at 30, and declaring the length above this field would give 0 + 1 = 1.
        ''' </summary>
        Public MtpTrimEnd As Integer = 29
        Public MtpUserStart As Integer = 32
        ''' <summary>
        ''' MtpUserLength reads both user bounds at construction and stays 109 if either bound is
        ''' changed afterwards.
        ''' </summary>
        Public MtpUserEnd As Integer = 140
        Public MtpMfrStart As Integer = 144
        ''' <summary>
        ''' MtpMfrLength takes its value of 20 from these bounds at construction only.
        ''' </summary>
        Public MtpMfrEnd As Integer = 163
        Public MtpReadOnlyStart As Integer = 176
        ''' <summary>
        ''' MtpReadOnlyLength is fixed at 22 when the instance is built.
        ''' </summary>
        Public MtpReadOnlyEnd As Integer = 197
        Public MtpReadWriteStart As Integer = 206
        ''' <summary>
        ''' MtpReadWriteLength is fixed at 44 when the instance is built.
        ''' </summary>
        Public MtpReadWriteEnd As Integer = 249
        Public MtpUserReadOnlyStart As Integer = 250
        ''' <summary>
        ''' MtpUserReadOnlyLength is fixed at 6 when the instance is built. A later change to either
        ''' bound does not update it.
        ''' </summary>
        Public MtpUserReadOnlyEnd As Integer = 255
        ''' <summary>
        ''' Uses End + 1 instead of End - Start + 1. That equals the section length only while
        ''' MtpTrimStart stays 0, giving 29 + 1 = 30. Moving the start would need this formula
        ''' changed too.
        ''' </summary>
        Public MtpTrimLength As Integer = MtpTrimEnd + 1
        ''' <summary>
        ''' 140 - 32 + 1 = 109 addresses.
        ''' </summary>
        Public MtpUserLength As Integer = MtpUserEnd - MtpUserStart + 1
        ''' <summary>
        ''' 163 - 144 + 1 = 20 addresses.
        ''' </summary>
        Public MtpMfrLength As Integer = MtpMfrEnd - MtpMfrStart + 1
        ''' <summary>
        ''' 197 - 176 + 1 = 22 addresses.
        ''' </summary>
        Public MtpReadOnlyLength As Integer = MtpReadOnlyEnd - MtpReadOnlyStart + 1
        ''' <summary>
        ''' 249 - 206 + 1 = 44 addresses.
        ''' </summary>
        Public MtpReadWriteLength As Integer = MtpReadWriteEnd - MtpReadWriteStart + 1
        ''' <summary>
        ''' 255 - 250 + 1 = 6 addresses. The section ends at the top of the 0-255 address range.
        ''' </summary>
        Public MtpUserReadOnlyLength As Integer = MtpUserReadOnlyEnd - MtpUserReadOnlyStart + 1

    End Class

    ''' <summary>
    ''' A single instance is created for the module and shared by every caller. Its fields are
    ''' mutable, so a change made through one caller is seen by all.
    ''' </summary>
    Public Baxter As New BaxterRegisterClass

End Module
