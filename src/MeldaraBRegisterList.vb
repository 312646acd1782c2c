''' <summary>
''' Defines a catalogue of named register entries for one device and the address ranges they fall
''' into. Each entry is an stRegisterList built from a lowercase name string and three numbers. The
''' second number is the register address that the range bounds near the end of the class describe.
''' The class holds the whole catalogue as public instance fields set by field initializers, so
''' constructing it builds every entry and then works out the range lengths from the bounds declared
''' above them. The module keeps one shared instance, MeldaraB, through which callers reach an entry
''' by member name, for example MeldaraB.POWER_OK.
''' </summary>
Module MeldaraBRegisterList

    ''' <summary>
    ''' Entries come in two blocks under the headings in the body. The read-only block takes its
    ''' addresses from 0–22, 144–202 and 250–255, and the read-write block takes its addresses from
    ''' 24–138 and 208–249. Several entries often share one address. Where they do, their third and
    ''' fourth arguments fit side by side: each entry covers the span from its third argument to
    ''' third plus fourth, and in the entries here that sum never passes 8. Declaration order
    ''' follows neither address nor span, so the entries for one address can be scattered across the
    ''' block.
    ''' </summary>
    Public Class MeldaraBRegisterClass

        ''' <summary>
        ''' The body is empty because VB runs the field initializers as part of construction, before
        ''' the constructor body. By the time New returns, every stRegisterList field and all six
        ''' length fields are already set. Each instance builds its own set of entries, so two
        ''' instances share none of them.
        ''' </summary>
        Sub New()

        End Sub

        'Added 07/10/2013

        'Read Only Registers

        Public ADC_SADDR_1 As stRegisterList = New stRegisterList("adc_saddr_1", 182, 4, 4)
        ''' <summary>
        ''' Shares address 182 with ADC_SADDR_1 just above. The third arguments are 4 and 0, and the
        ''' fourth is 4 for both. The spans are 0 to 4 and 4 to 8, so the pair fills the address
        ''' with no overlap. The same pattern of shared addresses recurs across both blocks.
        ''' </summary>
        Public ADC_SADDR_2 As stRegisterList = New stRegisterList("adc_saddr_2", 182, 0, 4)
        ''' <summary>
        ''' Address 147 carries five entries: this one (0, 2), POWER_OK (2, 1), LOOP_1_CHIP_ENABLE
        ''' (3, 1), LOOP_2_CHIP_ENABLE (4, 1) and V3_LOW (5, 1). Their spans run 0–2, 2–3, 3–4, 4–5
        ''' and 5–6, which leaves 6 and 7 unclaimed in this catalogue.
        ''' </summary>
        Public ADC2_RFLAG As stRegisterList = New stRegisterList("adc2_rflag", 147, 0, 2)
        ''' <summary>
        ''' Address 15 is completed by LOOP_2_GM_TRIM (1, 7). The spans 0–1 and 1–8 cover the whole
        ''' address. LOOP_1_GM_TRIM pairs the same way with GPR_TRIM_4 at address 14.
        ''' </summary>
        Public BG_CC_EN As stRegisterList = New stRegisterList("bg_cc_en", 15, 0, 1)
        ''' <summary>
        ''' Address 10 is split four ways: DEVICE_TYPE (0, 3), this entry (3, 3), GPR_TRIM_3 (6, 1)
        ''' and IS_OUTPUT_NULL_EN (7, 1). That gives 0–3, 3–6, 6–7 and 7–8.
        ''' </summary>
        Public BG_TS As stRegisterList = New stRegisterList("bg_ts", 10, 3, 3)
        ''' <summary>
        ''' Address 3 holds GPR_TRIM_1 (0, 1), this entry (1, 2) and LOOP_1_VADC_OFFSET (3, 5). The
        ''' spans 0–1, 1–3 and 3–8 fill it.
        ''' </summary>
        Public BGAP_DECODE As stRegisterList = New stRegisterList("bgap_decode", 3, 1, 2)
        Public DEVICE_TYPE As stRegisterList = New stRegisterList("device_type", 10, 0, 3)
        ''' <summary>
        ''' An entry of the form (0, 8), like this one, spans a whole address on its own and is the
        ''' only entry at that address.
        ''' </summary>
        Public DTB_OUT As stRegisterList = New stRegisterList("dtb_out", 172, 0, 8)
        ''' <summary>
        ''' GPR_1_RO and GPR_2_RO sit at 254 and 255, the top of the user read-only range.
        ''' SILICON_VER (250), PRODUCT_ID (251), MFR_ID_MAJ (252) and MFR_ID_MIN (253) fill the
        ''' other four. Together these are the six addresses counted by MtpUserReadOnlyLength.
        ''' </summary>
        Public GPR_1_RO As stRegisterList = New stRegisterList("gpr_1_ro", 254, 0, 8)
        Public GPR_2_RO As stRegisterList = New stRegisterList("gpr_2_ro", 255, 0, 8)
        ''' <summary>
        ''' Address 164 carries this entry at 3. The four LOOP_x_EXT_TSEN entries sit at 4 to 7, in
        ''' the order loop 1 nonstick, loop 2 nonstick, loop 1 sticky, loop 2 sticky.
        ''' </summary>
        Public GPR_PIN As stRegisterList = New stRegisterList("gpr_pin", 164, 3, 1)
        ''' <summary>
        ''' The GPR_TRIM entries sit at addresses 3, 9, 10, 14, 18 and 19, all inside the trim
        ''' range. The single-width ones at 3, 9, 10 and 14 share their address with other trim
        ''' entries. For example, GPR_TRIM_2 (0, 1) and MISC_ADC_OFFSET (1, 7) fill address 9.
        ''' </summary>
        Public GPR_TRIM_1 As stRegisterList = New stRegisterList("gpr_trim_1", 3, 0, 1)
        Public GPR_TRIM_2 As stRegisterList = New stRegisterList("gpr_trim_2", 9, 0, 1)
        Public GPR_TRIM_3 As stRegisterList = New stRegisterList("gpr_trim_3", 10, 6, 1)
        Public GPR_TRIM_4 As stRegisterList = New stRegisterList("gpr_trim_4", 14, 0, 1)
        ''' <summary>
        ''' GPR_TRIM_5 and GPR_TRIM_6 each take a whole address, 18 and 19.
        ''' </summary>
        Public GPR_TRIM_5 As stRegisterList = New stRegisterList("gpr_trim_5", 18, 0, 8)
        Public GPR_TRIM_6 As stRegisterList = New stRegisterList("gpr_trim_6", 19, 0, 8)
        ''' <summary>
        ''' This entry is at address 10. IS_OUTPUT_NULL in the read-write block is at 209, so the
        ''' two are separate entries and not two views of one address.
        ''' </summary>
        Public IS_OUTPUT_NULL_EN As stRegisterList = New stRegisterList("is_output_null_en", 10, 7, 1)
        ''' <summary>
        ''' At address 169 this entry spans 2–5 and L2_P_ACTIVE_TARGET spans 5–6. The two loops'
        ''' targets have different widths, 3 against 1. The VID_DECODE_8 entries fill 6 and 7, and
        ''' 0–2 is left unclaimed.
        ''' </summary>
        Public L1_P_ACTIVE_TARGET As stRegisterList = New stRegisterList("l1_p_active_target", 169, 2, 3)
        Public L2_P_ACTIVE_TARGET As stRegisterList = New stRegisterList("l2_p_active_target", 169, 5, 1)
        Public LOOP_1_AFE_TRIM_PASS As stRegisterList = New stRegisterList("loop_1_afe_trim_pass", 167, 5, 1)
        Public LOOP_1_CHIP_ENABLE As stRegisterList = New stRegisterList("loop_1_chip_enable", 147, 3, 1)
        ''' <summary>
        ''' The status block uses three consecutive addresses for each loop, in the order status
        ''' word U, status word L, CML status byte. That is 194–196 for loop 1 and 197–199 for loop
        ''' 2.
        ''' </summary>
        Public LOOP_1_CML_STATUS_BYTE As stRegisterList = New stRegisterList("loop_1_cml_status_byte", 196, 0, 8)
        ''' <summary>
        ''' Address 4 is split between COARSE_TRIM (0, 2) and LOOP_1_VID_TRIM (2, 6). Loop 2 repeats
        ''' the split at address 5.
        ''' </summary>
        Public LOOP_1_COARSE_TRIM As stRegisterList = New stRegisterList("loop_1_coarse_trim", 4, 0, 2)
        Public LOOP_1_CURR_RATIO As stRegisterList = New stRegisterList("loop_1_curr_ratio", 174, 0, 8)
        Public LOOP_1_EXT_TSEN_NONSTICK As stRegisterList = New stRegisterList("loop_1_ext_tsen_nonstick", 164, 4, 1)
        Public LOOP_1_EXT_TSEN_STICKY As stRegisterList = New stRegisterList("loop_1_ext_tsen_sticky", 164, 6, 1)
        ''' <summary>
        ''' Fail codes alternate by loop: nonstick at 160 and 161, sticky at 162 and 163, with loop
        ''' 1 on the even address each time.
        ''' </summary>
        Public LOOP_1_FAIL_CODE_NONSTICK As stRegisterList = New stRegisterList("loop_1_fail_code_nonstick", 160, 0, 8)
        Public LOOP_1_FAIL_CODE_STICKY As stRegisterList = New stRegisterList("loop_1_fail_code_sticky", 162, 0, 8)
        Public LOOP_1_GM_TRIM As stRegisterList = New stRegisterList("loop_1_gm_trim", 14, 1, 7)
        ''' <summary>
        ''' The factory reference codes sit in the trim range at 11 and 12. The startup reference
        ''' codes sit in the read-only range at 183 and 184.
        ''' </summary>
        Public LOOP_1_I_FACTORY_REF_CODE As stRegisterList = New stRegisterList("loop_1_i_factory_ref_code", 11, 0, 8)
        Public LOOP_1_I_STARTUP_REF_CODE As stRegisterList = New stRegisterList("loop_1_i_startup_ref_code", 183, 0, 8)
        Public LOOP_1_INPUT_I As stRegisterList = New stRegisterList("loop_1_input_i", 176, 0, 8)
        ''' <summary>
        ''' Loop 1 has two IS_TRIM entries, at 7 and 17. Loop 2 has only LOOP_2_IS_TRIM at 8, so the
        ''' loops are not name-for-name mirrors here.
        ''' </summary>
        Public LOOP_1_IS_TRIM_6P2 As stRegisterList = New stRegisterList("loop_1_is_trim_6p2", 7, 0, 8)
        Public LOOP_1_IS_TRIM_8P0 As stRegisterList = New stRegisterList("loop_1_is_trim_8p0", 17, 0, 8)
        ''' <summary>
        ''' Address 193 holds PXI_CODE_REF_LSB_LOW (0, 1), this entry (1, 3) and LOOP_2_LL_SCALE (5,
        ''' 3). That covers 0–1, 1–4 and 5–8, leaving 4 unclaimed.
        ''' </summary>
        Public LOOP_1_LL_SCALE As stRegisterList = New stRegisterList("loop_1_ll_scale", 193, 1, 3)
        ''' <summary>
        ''' Address 165 is filled by this entry (0, 1), MIN_COND (1, 1), OTP_TRIM_PTR (2, 3) and
        ''' OTP_MFR_PTR (5, 3). Loop 2's conditions take 0 and 1 of address 166, and OTP_USR_PTR
        ''' takes 4–8 there.
        ''' </summary>
        Public LOOP_1_MAX_COND As stRegisterList = New stRegisterList("loop_1_max_cond", 165, 0, 1)
        Public LOOP_1_MIN_COND As stRegisterList = New stRegisterList("loop_1_min_cond", 165, 1, 1)
        Public LOOP_1_OUTPUT_CURRENT As stRegisterList = New stRegisterList("loop_1_output_current", 148, 0, 8)
        ''' <summary>
        ''' PS_MODE splits address 159 into halves, 0–4 for loop 1 and 4–8 for loop 2. SS_STATE does
        ''' the same at 168.
        ''' </summary>
        Public LOOP_1_PS_MODE As stRegisterList = New stRegisterList("loop_1_ps_mode", 159, 0, 4)
        Public LOOP_1_SS_STATE As stRegisterList = New stRegisterList("loop_1_ss_state", 168, 0, 4)
        Public LOOP_1_STATUS_WORD_L As stRegisterList = New stRegisterList("loop_1_status_word_l", 195, 0, 8)
        Public LOOP_1_STATUS_WORD_U As stRegisterList = New stRegisterList("loop_1_status_word_u", 194, 0, 8)
        ''' <summary>
        ''' The SVID entries at 144 and 145 open the read-only range, whose start is
        ''' MtpReadOnlyStart.
        ''' </summary>
        Public LOOP_1_SVID As stRegisterList = New stRegisterList("loop_1_svid", 144, 0, 8)
        ''' <summary>
        ''' Loop 1's VADC offset spans 3–8 of address 3. Loop 2's spans 3–8 of address 13, where
        ''' REG_1P8_TARGET fills 0–3.
        ''' </summary>
        Public LOOP_1_VADC_OFFSET As stRegisterList = New stRegisterList("loop_1_vadc_offset", 3, 3, 5)
        ''' <summary>
        ''' Here the MSB is at the lower address (154) and the LSB at 155. The V12_FILT, VAUX_SUPPLY
        ''' and MINMAX_VAL pairs follow the same order. The password pairs put the LSB first, so
        ''' code that joins a pair must take each half from its own entry. Loop 2 has a single
        ''' LOOP_2_VCPU entry at 156.
        ''' </summary>
        Public LOOP_1_VCPU_LSB As stRegisterList = New stRegisterList("loop_1_vcpu_lsb", 155, 0, 8)
        Public LOOP_1_VCPU_MSB As stRegisterList = New stRegisterList("loop_1_vcpu_msb", 154, 0, 8)
        Public LOOP_1_VID_DECODE As stRegisterList = New stRegisterList("loop_1_vid_decode", 170, 0, 8)
        Public LOOP_1_VID_DECODE_8 As stRegisterList = New stRegisterList("loop_1_vid_decode_8", 169, 6, 1)
        Public LOOP_1_VID_TRIM As stRegisterList = New stRegisterList("loop_1_vid_trim", 4, 2, 6)
        Public LOOP_2_AFE_TRIM_PASS As stRegisterList = New stRegisterList("loop_2_afe_trim_pass", 167, 6, 1)
        Public LOOP_2_CHIP_ENABLE As stRegisterList = New stRegisterList("loop_2_chip_enable", 147, 4, 1)
        Public LOOP_2_CML_STATUS_BYTE As stRegisterList = New stRegisterList("loop_2_cml_status_byte", 199, 0, 8)
        Public LOOP_2_COARSE_TRIM As stRegisterList = New stRegisterList("loop_2_coarse_trim", 5, 0, 2)
        Public LOOP_2_CURR_RATIO As stRegisterList = New stRegisterList("loop_2_curr_ratio", 175, 0, 8)
        Public LOOP_2_EXT_TSEN_NONSTICK As stRegisterList = New stRegisterList("loop_2_ext_tsen_nonstick", 164, 5, 1)
        Public LOOP_2_EXT_TSEN_STICKY As stRegisterList = New stRegisterList("loop_2_ext_tsen_sticky", 164, 7, 1)
        Public LOOP_2_FAIL_CODE_NONSTICK As stRegisterList = New stRegisterList("loop_2_fail_code_nonstick", 161, 0, 8)
        Public LOOP_2_FAIL_CODE_STICKY As stRegisterList = New stRegisterList("loop_2_fail_code_sticky", 163, 0, 8)
        Public LOOP_2_GM_TRIM As stRegisterList = New stRegisterList("loop_2_gm_trim", 15, 1, 7)
        Public LOOP_2_I_FACTORY_REF_CODE As stRegisterList = New stRegisterList("loop_2_i_factory_ref_code", 12, 0, 8)
        Public LOOP_2_I_STARTUP_REF_CODE As stRegisterList = New stRegisterList("loop_2_i_startup_ref_code", 184, 0, 8)
        Public LOOP_2_INPUT_I As stRegisterList = New stRegisterList("loop_2_input_i", 177, 0, 8)
        Public LOOP_2_IS_TRIM As stRegisterList = New stRegisterList("loop_2_is_trim", 8, 0, 8)
        Public LOOP_2_LL_SCALE As stRegisterList = New stRegisterList("loop_2_ll_scale", 193, 5, 3)
        Public LOOP_2_MAX_COND As stRegisterList = New stRegisterList("loop_2_max_cond", 166, 0, 1)
        Public LOOP_2_MIN_COND As stRegisterList = New stRegisterList("loop_2_min_cond", 166, 1, 1)
        Public LOOP_2_OUTPUT_CURRENT As stRegisterList = New stRegisterList("loop_2_output_current", 149, 0, 8)
        Public LOOP_2_PS_MODE As stRegisterList = New stRegisterList("loop_2_ps_mode", 159, 4, 4)
        Public LOOP_2_SS_STATE As stRegisterList = New stRegisterList("loop_2_ss_state", 168, 4, 4)
        Public LOOP_2_STATUS_WORD_L As stRegisterList = New stRegisterList("loop_2_status_word_l", 198, 0, 8)
        Public LOOP_2_STATUS_WORD_U As stRegisterList = New stRegisterList("loop_2_status_word_u", 197, 0, 8)
        Public LOOP_2_SVID As stRegisterList = New stRegisterList("loop_2_svid", 145, 0, 8)
        Public LOOP_2_VADC_OFFSET As stRegisterList = New stRegisterList("loop_2_vadc_offset", 13, 3, 5)
        Public LOOP_2_VCPU As stRegisterList = New stRegisterList("loop_2_vcpu", 156, 0, 8)
        Public LOOP_2_VID_DECODE As stRegisterList = New stRegisterList("loop_2_vid_decode", 171, 0, 8)
        Public LOOP_2_VID_DECODE_8 As stRegisterList = New stRegisterList("loop_2_vid_decode_8", 169, 7, 1)
        Public LOOP_2_VID_TRIM As stRegisterList = New stRegisterList("loop_2_vid_trim", 5, 2, 6)
        ''' <summary>
        ''' Address 202, the last of the read-only range, is filled by OTP_STATE (0, 5) and three
        ''' flags: TRIM_CRC_FLAG at 5, USR_CRC_FLAG at 6 and this entry at 7.
        ''' </summary>
        Public MFR_CRC_FLAG As stRegisterList = New stRegisterList("mfr_crc_flag", 202, 7, 1)
        Public MFR_ID_MAJ As stRegisterList = New stRegisterList("mfr_id_maj", 252, 0, 8)
        Public MFR_ID_MIN As stRegisterList = New stRegisterList("mfr_id_min", 253, 0, 8)
        ''' <summary>
        ''' The MINMAX pair puts the MSB at 200 and the LSB at 201.
        ''' </summary>
        Public MINMAX_VAL_LSB As stRegisterList = New stRegisterList("minmax_val_lsb", 201, 0, 8)
        Public MINMAX_VAL_MSB As stRegisterList = New stRegisterList("minmax_val_msb", 200, 0, 8)
        Public MISC_ADC_OFFSET As stRegisterList = New stRegisterList("misc_adc_offset", 9, 1, 7)
        Public MISC_ADC_SC As stRegisterList = New stRegisterList("misc_adc_sc", 6, 0, 8)
        ''' <summary>
        ''' The NVM trim entries take addresses 0, 1 and 2, whole, at the start of the trim range.
        ''' NVM_OSC_TRIM is the one at 0.
        ''' </summary>
        Public NVM_LOOP_1_AFE_TRIM As stRegisterList = New stRegisterList("nvm_loop_1_afe_trim", 1, 0, 8)
        Public NVM_LOOP_2_AFE_TRIM As stRegisterList = New stRegisterList("nvm_loop_2_afe_trim", 2, 0, 8)
        Public NVM_OSC_TRIM As stRegisterList = New stRegisterList("nvm_osc_trim", 0, 0, 8)
        Public OSC_TRIM_PASS As stRegisterList = New stRegisterList("osc_trim_pass", 167, 7, 1)
        ''' <summary>
        ''' OTP_USR_PTR spans 4–8 of address 166. Loop 2's MAX_COND and MIN_COND sit at 0 and 1
        ''' there, which leaves 2 and 3 unclaimed.
        ''' </summary>
        Public OTP_MFR_PTR As stRegisterList = New stRegisterList("otp_mfr_ptr", 165, 5, 3)
        Public OTP_STATE As stRegisterList = New stRegisterList("otp_state", 202, 0, 5)
        Public OTP_TRIM_PTR As stRegisterList = New stRegisterList("otp_trim_ptr", 165, 2, 3)
        Public OTP_USR_PTR As stRegisterList = New stRegisterList("otp_usr_ptr", 166, 4, 4)
        Public PI_FAULT As stRegisterList = New stRegisterList("pi_fault", 181, 0, 8)
        Public PIN_VALUE As stRegisterList = New stRegisterList("pin_value", 173, 0, 8)
        Public POWER_OK As stRegisterList = New stRegisterList("power_ok", 147, 2, 1)
        Public PREC_RES_TRIM As stRegisterList = New stRegisterList("prec_res_trim", 16, 0, 8)
        ''' <summary>
        ''' PRODUCT_ID at 251 and PRODUCT_ID_OTP at 22 are different addresses in different ranges.
        ''' The address 22 is also the value of MtpTrimEnd.
        ''' </summary>
        Public PRODUCT_ID As stRegisterList = New stRegisterList("product_id", 251, 0, 8)
        Public PRODUCT_ID_OTP As stRegisterList = New stRegisterList("product_id_otp", 22, 0, 8)
        ''' <summary>
        ''' This entry spans 1–8 of address 191. PXI_CODE_REF_LSB_HIGH takes all of 192, while
        ''' PXI_CODE_REF_LSB_LOW takes only 0–1 of the next address, 193.
        ''' </summary>
        Public PXI_ADJ_CNT As stRegisterList = New stRegisterList("pxi_adj_cnt", 191, 1, 7)
        Public PXI_CODE_REF_LSB_HIGH As stRegisterList = New stRegisterList("pxi_code_ref_lsb_high", 192, 0, 8)
        Public PXI_CODE_REF_LSB_LOW As stRegisterList = New stRegisterList("pxi_code_ref_lsb_low", 193, 0, 1)
        Public PXI_FILT As stRegisterList = New stRegisterList("pxi_filt", 146, 0, 8)
        Public REG_1P8_TARGET As stRegisterList = New stRegisterList("reg_1p8_target", 13, 0, 3)
        Public RETRY_COUNTER As stRegisterList = New stRegisterList("retry_counter", 167, 2, 3)
        ''' <summary>
        ''' RO_FPGA1 to RO_FPGA4 use the consecutive addresses 187–190, each whole.
        ''' </summary>
        Public RO_FPGA1 As stRegisterList = New stRegisterList("ro_fpga1", 187, 0, 8)
        Public RO_FPGA2 As stRegisterList = New stRegisterList("ro_fpga2", 188, 0, 8)
        Public RO_FPGA3 As stRegisterList = New stRegisterList("ro_fpga3", 189, 0, 8)
        Public RO_FPGA4 As stRegisterList = New stRegisterList("ro_fpga4", 190, 0, 8)
        Public SILICON_VER As stRegisterList = New stRegisterList("silicon_ver", 250, 0, 8)
        Public SVID_DATA_IN_BYTE As stRegisterList = New stRegisterList("svid_data_in_byte", 179, 0, 8)
        Public TEMP_BYTE As stRegisterList = New stRegisterList("temp_byte", 157, 0, 8)
        Public TEMP2_BYTE As stRegisterList = New stRegisterList("temp2_byte", 158, 0, 8)
        Public TRIM_CRC_FLAG As stRegisterList = New stRegisterList("trim_crc_flag", 202, 5, 1)
        ''' <summary>
        ''' The trim password puts the LSB at 20 and the MSB at 21, the reverse of the VCPU pair's
        ''' order. TRIM_TRY_PASSWORD keeps LSB-first at 248 and 249.
        ''' </summary>
        Public TRIM_PASSWORD_LSB As stRegisterList = New stRegisterList("trim_password_lsb", 20, 0, 8)
        Public TRIM_PASSWORD_MSB As stRegisterList = New stRegisterList("trim_password_msb", 21, 0, 8)
        Public USR_CRC As stRegisterList = New stRegisterList("usr_crc", 180, 0, 8)
        Public USR_CRC_FLAG As stRegisterList = New stRegisterList("usr_crc_flag", 202, 6, 1)
        Public V12_FILT_LSB As stRegisterList = New stRegisterList("v12_filt_lsb", 186, 0, 8)
        Public V12_FILT_MSB As stRegisterList = New stRegisterList("v12_filt_msb", 185, 0, 8)
        ''' <summary>
        ''' Address 178 holds VAUX_LOW at 5, this entry at 6 and V12_LOW at 7. Spans 0–5 are
        ''' unclaimed.
        ''' </summary>
        Public V12_HIGH As stRegisterList = New stRegisterList("v12_high", 178, 6, 1)
        Public V12_LOW As stRegisterList = New stRegisterList("v12_low", 178, 7, 1)
        ''' <summary>
        ''' The supply readings take whole addresses: VAUX MSB 150, VAUX LSB 151, V12 152 and V33
        ''' 153.
        ''' </summary>
        Public V12_SUPPLY As stRegisterList = New stRegisterList("v12_supply", 152, 0, 8)
        Public V3_LOW As stRegisterList = New stRegisterList("v3_low", 147, 5, 1)
        Public V33_SUPPLY As stRegisterList = New stRegisterList("v33_supply", 153, 0, 8)
        Public VAUX_LOW As stRegisterList = New stRegisterList("vaux_low", 178, 5, 1)
        Public VAUX_SUPPLY_LSB As stRegisterList = New stRegisterList("vaux_supply_lsb", 151, 0, 8)
        Public VAUX_SUPPLY_MSB As stRegisterList = New stRegisterList("vaux_supply_msb", 150, 0, 8)

        'Read Write Registers
        Public LOOP_1_FC_SLOPE_TH As stRegisterList = New stRegisterList("loop_1_fc_slope_th", 91, 5, 3)
        ''' <summary>
        ''' D_BOOST splits address 93 into halves, 0–4 for loop 1 and 4–8 for loop 2.
        ''' </summary>
        Public LOOP_1_D_BOOST As stRegisterList = New stRegisterList("loop_1_d_boost", 93, 0, 4)
        ''' <summary>
        ''' Address 95 is filled by six entries spread through this block: PVID_THR (0), VAUX_EN
        ''' (1), SECOND_TSEN_EN_REG (2), this entry (3), PS3_ISENSE_SHUTDOWN_DISABLE (4) and
        ''' LOOP_1_FC_SHAPE (5, 3).
        ''' </summary>
        Public LOOP_1_DIODE_BRAKE As stRegisterList = New stRegisterList("loop_1_diode_brake", 95, 3, 1)
        ''' <summary>
        ''' Address 63 holds both TRUNC_EN entries (0 and 1), LOOP_1_P_ACTIVE_PSI (2),
        ''' LOOP_1_P_ACTIVE_MIN (3), LOOP_1_P_ACTIVE_REGISTER (4, 3) and LOOP_2_P_ACTIVE_REGISTER
        ''' (7, 1). Together they fill 0–8.
        ''' </summary>
        Public LOOP_1_TRUNC_EN As stRegisterList = New stRegisterList("loop_1_trunc_en", 63, 0, 1)
        ''' <summary>
        ''' ERR_LTH splits address 88 into loop halves, and FC_HTH does the same at 89.
        ''' </summary>
        Public LOOP_1_ERR_LTH As stRegisterList = New stRegisterList("loop_1_err_lth", 88, 0, 4)
        ''' <summary>
        ''' P_BOOST (0, 5) and FC_SLOPE_TH (5, 3) fill address 91 for loop 1. Loop 2 repeats the
        ''' split at 92.
        ''' </summary>
        Public LOOP_1_P_BOOST As stRegisterList = New stRegisterList("loop_1_p_boost", 91, 0, 5)
        Public LOOP_1_FC_SHAPE As stRegisterList = New stRegisterList("loop_1_fc_shape", 95, 5, 3)
        Public LOOP_1_FC_HTH As stRegisterList = New stRegisterList("loop_1_fc_hth", 89, 0, 4)
        ''' <summary>
        ''' Address 87 holds HALF_Q at 0 and V_LIFT_ERR_TH at 1–4 for loop 1. Loop 2's pair sits at
        ''' 4 and 5–8.
        ''' </summary>
        Public LOOP_1_V_LIFT_ERR_TH As stRegisterList = New stRegisterList("loop_1_v_lift_err_th", 87, 1, 3)
        Public LOOP_2_FC_SLOPE_TH As stRegisterList = New stRegisterList("loop_2_fc_slope_th", 92, 5, 3)
        Public LOOP_2_D_BOOST As stRegisterList = New stRegisterList("loop_2_d_boost", 93, 4, 4)
        ''' <summary>
        ''' Address 96 is filled by DIODE_HV_DISABLE (0, 2), DIG_REG_CLAMP_DISABLE (2), this entry
        ''' (3), DECAY_ALERT_MODE (4) and LOOP_2_FC_SHAPE (5, 3).
        ''' </summary>
        Public LOOP_2_DIODE_BRAKE As stRegisterList = New stRegisterList("loop_2_diode_brake", 96, 3, 1)
        Public LOOP_2_TRUNC_EN As stRegisterList = New stRegisterList("loop_2_trunc_en", 63, 1, 1)
        Public LOOP_2_ERR_LTH As stRegisterList = New stRegisterList("loop_2_err_lth", 88, 4, 4)
        Public LOOP_2_P_BOOST As stRegisterList = New stRegisterList("loop_2_p_boost", 92, 0, 5)
        Public LOOP_2_FC_SHAPE As stRegisterList = New stRegisterList("loop_2_fc_shape", 96, 5, 3)
        Public LOOP_2_FC_HTH As stRegisterList = New stRegisterList("loop_2_fc_hth", 89, 4, 4)
        Public LOOP_2_V_LIFT_ERR_TH As stRegisterList = New stRegisterList("loop_2_v_lift_err_th", 87, 5, 3)
        ''' <summary>
        ''' Address 97 holds ALWAYS_DECAY_DOWN (0), this entry (1), INTERFACE_MODE (2) and
        ''' LOOP_1_ISCALE_MSB (3, 5).
        ''' </summary>
        Public APPLICATION_MODE As stRegisterList = New stRegisterList("application_mode", 97, 1, 1)
        ''' <summary>
        ''' Address 99 holds this entry (0), SVI2_MODE (1), ACK_SUPPORT (2) and LOOP_2_ISCALE_MSB
        ''' (3, 5).
        ''' </summary>
        Public POPULATED_CHECK_NVM As stRegisterList = New stRegisterList("populated_check_nvm", 99, 0, 1)
        ''' <summary>
        ''' Address 64 holds this entry (0), both LL_EN entries (1 and 2), PWM_EN_ATS (3),
        ''' AUTO_ALERT (4), a further flag at 5 and PAD_OUTPUT_MODE (6, 2).
        ''' </summary>
        Public CHIP_ENABLE_THR As stRegisterList = New stRegisterList("chip_enable_thr", 64, 0, 1)
        ''' <summary>
        ''' Address 28 is filled by SURGE_CURRENT_LIMIT (0), this entry (1, 2) and
        ''' LOOPS_CONFIGURATION (3, 5).
        ''' </summary>
        Public DEVICE_PERSONALITIES As stRegisterList = New stRegisterList("device_personalities", 28, 1, 2)
        Public DIG_REG_CLAMP_DISABLE As stRegisterList = New stRegisterList("dig_reg_clamp_disable", 96, 2, 1)
        ''' <summary>
        ''' Address 136 is in the manufacturing range and holds eight single-width entries. The
        ''' three EN_HALF_DRV_PAD entries sit at 0–2, this one at 3, then DVID_ALERT_MODE,
        ''' DONT_RESTART_GAMER_ON_0_V, V12_CLEAR_REGISTER_ENABLE and EARLY_CLEAR_ENABLE at 4–7.
        ''' </summary>
        Public DONT_STOP_DAC As stRegisterList = New stRegisterList("dont_stop_dac", 136, 3, 1)
        ''' <summary>
        ''' Address 79 holds VBOOT_TRANS_ENABLE (0), this entry (1) and LOOP_1_TEMP_OFFSET (2, 6).
        ''' Address 80 mirrors the layout with EN_OVP_ON_DISABLE, SECOND_ENABLE_FROM_PIN and
        ''' LOOP_2_TEMP_OFFSET.
        ''' </summary>
        Public EN_COMP_FULL_BIAS As stRegisterList = New stRegisterList("en_comp_full_bias", 79, 1, 1)
        Public LOOP_1_HALF_Q As stRegisterList = New stRegisterList("loop_1_half_q", 87, 0, 1)
        ''' <summary>
        ''' Address 75 holds eight flags. Loop 1's VOUT_SCALE, C_COMP_OVP_EN, C_COMP_UVP_EN and
        ''' TSENSE_METHOD sit at 0–3, VID_DECAY_MODE at 4, and loop 2's OVP, UVP and TSENSE at 5–7.
        ''' </summary>
        Public LOOP_1_VOUT_SCALE As stRegisterList = New stRegisterList("loop_1_vout_scale", 75, 0, 1)
        Public LOOP_2_HALF_Q As stRegisterList = New stRegisterList("loop_2_half_q", 87, 4, 1)
        Public LOOPS_CONFIGURATION As stRegisterList = New stRegisterList("loops_configuration", 28, 3, 5)
        ''' <summary>
        ''' Address 133 holds GPR_MFR6 (0, 3), CFP_EN (3), FIX_OVP_THRESH (4, 2), this entry (6) and
        ''' DISABLE_PS_IN_DVID (7).
        ''' </summary>
        Public SCALE_SPEED As stRegisterList = New stRegisterList("scale_speed", 133, 6, 1)
        ''' <summary>
        ''' The ISCALE LSB takes a whole address, 98 for loop 1 and 100 for loop 2. The matching MSB
        ''' spans 3–8 of the address just below, 97 and 99.
        ''' </summary>
        Public LOOP_1_ISCALE_LSB As stRegisterList = New stRegisterList("loop_1_iscale_lsb", 98, 0, 8)
        ''' <summary>
        ''' Address 81 holds I_GAIN (0, 2), AVP_EN_4UVP_LOOP_1 (2) and LOOP_1_SLOW_IPH_MAX (3, 5).
        ''' Loop 2 repeats this at 82.
        ''' </summary>
        Public LOOP_1_I_GAIN As stRegisterList = New stRegisterList("loop_1_i_gain", 81, 0, 2)
        Public LOOP_2_ISCALE_LSB As stRegisterList = New stRegisterList("loop_2_iscale_lsb", 100, 0, 8)
        Public LOOP_2_I_GAIN As stRegisterList = New stRegisterList("loop_2_i_gain", 82, 0, 2)
        ''' <summary>
        ''' Address 120 is MtpMfrStart and is filled by this entry (0), PI_FAULT_EN (1, 2), the two
        ''' GPU DVID_SPEED flags (3 and 4), the two GPU_START_DVID flags (5 and 6) and
        ''' CS_AAF_CK_RATE (7).
        ''' </summary>
        Public ADDR_16_MODE As stRegisterList = New stRegisterList("addr_16_mode", 120, 0, 1)
        Public ALWAYS_DECAY_DOWN As stRegisterList = New stRegisterList("always_decay_down", 97, 0, 1)
        ''' <summary>
        ''' Address 216 is split into ANALOG_TB_EN (0), ANALOG_MUX_SEL (1, 2) and ANALOG_TB_SEL (3,
        ''' 5).
        ''' </summary>
        Public ANALOG_MUX_SEL As stRegisterList = New stRegisterList("analog_mux_sel", 216, 1, 2)
        Public ANALOG_TB_EN As stRegisterList = New stRegisterList("analog_tb_en", 216, 0, 1)
        Public ANALOG_TB_SEL As stRegisterList = New stRegisterList("analog_tb_sel", 216, 3, 5)
        ''' <summary>
        ''' The three analog test controls take whole consecutive addresses, 219, 220 and 221.
        ''' </summary>
        Public ANALOG_TEST_CTRL_A As stRegisterList = New stRegisterList("analog_test_ctrl_a", 219, 0, 8)
        Public ANALOG_TEST_CTRL_B As stRegisterList = New stRegisterList("analog_test_ctrl_b", 220, 0, 8)
        Public ANALOG_TEST_CTRL_C As stRegisterList = New stRegisterList("analog_test_ctrl_c", 221, 0, 8)
        Public AMD_CMD_MODE As stRegisterList = New stRegisterList("amd_cmd_mode", 64, 5, 1)
        ''' <summary>
        ''' Address 245 holds this entry (0), both RLL_OVERRIDE flags (1 and 2) and LOOP_2_RLL (3,
        ''' 5). Address 244 holds OVP_UVP_DELAY (0), both STOP_FREQ_LOOP flags (1 and 2) and
        ''' LOOP_1_RLL (3, 5).
        ''' </summary>
        Public CLEAR_PHASE_FAULTS As stRegisterList = New stRegisterList("clear_phase_faults", 245, 0, 1)
        Public CS_AAF_CK_RATE As stRegisterList = New stRegisterList("cs_aaf_ck_rate", 120, 7, 1)
        ''' <summary>
        ''' Address 211 holds the VID_DIRECT pair (0 and 1), the two PIN_VDEC bypasses (2 and 3),
        ''' the two CS_AAF_EN flags (4 and 5) and VID_PROGRAM_8 (7). Position 6 is left unclaimed.
        ''' </summary>
        Public CS_AAF_EN_LOOP1 As stRegisterList = New stRegisterList("cs_aaf_en_loop1", 211, 4, 1)
        Public CS_AAF_EN_LOOP2 As stRegisterList = New stRegisterList("cs_aaf_en_loop2", 211, 5, 1)
        ''' <summary>
        ''' CURRENT_LIMIT_I (0, 3) and MINMAX_SEL (3, 5) fill address 227.
        ''' </summary>
        Public CURRENT_LIMIT_I As stRegisterList = New stRegisterList("current_limit_i", 227, 0, 3)
        Public DECAY_ALERT_MODE As stRegisterList = New stRegisterList("decay_alert_mode", 96, 4, 1)
        Public DELAY_OCP As stRegisterList = New stRegisterList("delay_ocp", 53, 0, 1)
        ''' <summary>
        ''' DFT_MODE_1 (0, 2) pairs with DFT_VALUE (2, 6) at 214. DFT_MODE_2 pairs with DFT_OD the
        ''' same way at 215.
        ''' </summary>
        Public DFT_MODE_1 As stRegisterList = New stRegisterList("dft_mode_1", 214, 0, 2)
        Public DFT_MODE_2 As stRegisterList = New stRegisterList("dft_mode_2", 215, 0, 2)
        Public DFT_OD As stRegisterList = New stRegisterList("dft_od", 215, 2, 6)
        Public DFT_VALUE As stRegisterList = New stRegisterList("dft_value", 214, 2, 6)
        ''' <summary>
        ''' Address 217 holds eight single-width entries: TEST_IN_PROGRESS_REG, MINMAX_OUTPUT_I_BW,
        ''' HSADC_EXT_CLK, LSADC_EXT_CLK, SOFT_RESET, SCAN_MODE_EN, FORCE_OTP_LOADED and this entry,
        ''' at 0 through 7 in that order.
        ''' </summary>
        Public DIGITAL_TB_MODE As stRegisterList = New stRegisterList("digital_tb_mode", 217, 7, 1)
        Public DIGITAL_TB_SEL As stRegisterList = New stRegisterList("digital_tb_sel", 218, 0, 8)
        Public DISABLE_PS_IN_DVID As stRegisterList = New stRegisterList("disable_ps_in_dvid", 133, 7, 1)
        ''' <summary>
        ''' Address 228 holds TURN_ON_SRC_1 and TURN_ON_SRC_2 (0 and 1), VERR_ADC_RATE (2, 2),
        ''' DITHER_CLOCK_RATE (4, 3) and DITHER_ENABLE (7).
        ''' </summary>
        Public DITHER_CLOCK_RATE As stRegisterList = New stRegisterList("dither_clock_rate", 228, 4, 3)
        Public DITHER_ENABLE As stRegisterList = New stRegisterList("dither_enable", 228, 7, 1)
        Public DVID_ALERT_MODE As stRegisterList = New stRegisterList("dvid_alert_mode", 136, 4, 1)
        ''' <summary>
        ''' Address 138 is the value of MtpMfrEnd, the last address of the manufacturing range. This
        ''' entry takes it whole.
        ''' </summary>
        Public ECO_MFR1 As stRegisterList = New stRegisterList("eco_mfr1", 138, 0, 8)
        Public ACK_SUPPORT As stRegisterList = New stRegisterList("ack_support", 99, 2, 1)
        Public CFP_EN As stRegisterList = New stRegisterList("cfp_en", 133, 3, 1)
        ''' <summary>
        ''' Address 135 holds eight single-width entries. This one is at 0, then
        ''' PS3_SLOW_CLK_DISABLE, COMP_PWR_DN_DISABLE, GPR_MFR7, V_1P8_PAD,
        ''' DISABLE_VCPU_LOW_ON_START_UP, HYST_ENABLE and SVID_POWER_STATE_READ_MODE at 1–7.
        ''' </summary>
        Public ENABLE_SHORT_DETECT As stRegisterList = New stRegisterList("enable_short_detect", 135, 0, 1)
        ''' <summary>
        ''' Address 134 holds SLOW_END_DVID_ENABLE (0), V3_LPS_DISABLE (1), LOOP_1_PS_OVERRIDE (2),
        ''' LOOP_1_MANUAL_PS (3, 2), the two SVI pull-up flags (5 and 6) and VAUX_LOW_EN (7).
        ''' </summary>
        Public ENAB_SVI_C_D_PULLUP As stRegisterList = New stRegisterList("enab_svi_c_d_pullup", 134, 5, 1)
        Public ENAB_SVI_T_PULLUP As stRegisterList = New stRegisterList("enab_svi_t_pullup", 134, 6, 1)
        Public FORCE_OTP_LOADED As stRegisterList = New stRegisterList("force_otp_loaded", 217, 6, 1)
        ''' <summary>
        ''' Address 209 holds OSC_TRIM_EN, REF_CLOCK_EN, TEST_RST_IS_NULL, IS_INPUT_NULL,
        ''' IS_OUTPUT_NULL, this entry and the two AFE_TRIM_EN flags, at 0 through 7.
        ''' </summary>
        Public GET_VADC_OFFSET As stRegisterList = New stRegisterList("get_vadc_offset", 209, 5, 1)
        ''' <summary>
        ''' Address 119 is MtpUserEnd. It is filled by this entry (0, 2), ALLOW_VBOOT_TO_0V (2),
        ''' VRDY_ON_PVID (3), PVID_DELAY_DISABLE (4), LOOP_1_CURRENT_OFFSET_RESOLUTION (5),
        ''' NULL_BELOW_200MV (6) and LOOP_1_ICC_MAX_X2 (7).
        ''' </summary>
        Public GPR_USR1 As stRegisterList = New stRegisterList("gpr_usr1", 119, 0, 2)
        ''' <summary>
        ''' Address 121 holds LOOP_1_MANUAL_VID_LSB (0), PS_GAMER_ENABLE (1), MANUAL_GAMER_PS (2,
        ''' 2), MANUAL_LL_SCALE (4, 2), this entry (6) and MANUAL_TYPE (7). Address 123 mirrors it
        ''' for loop 2 with GPR_MFR2 at 6.
        ''' </summary>
        Public GPR_MFR1 As stRegisterList = New stRegisterList("gpr_mfr1", 121, 6, 1)
        Public GPR_MFR2 As stRegisterList = New stRegisterList("gpr_mfr2", 123, 6, 1)
        ''' <summary>
        ''' Address 129 holds this entry (0, 3) and five clock-enable flags at 3 to 7:
        ''' LOOP_2_PWM_GEN, LEAVE_OTP, OTP, TRIM and LOOP_2_SST.
        ''' </summary>
        Public GPR_MFR3 As stRegisterList = New stRegisterList("gpr_mfr3", 129, 0, 3)
        ''' <summary>
        ''' GPR_MFR4 spans 0–6 of address 130, with loop 1's LOCK_VID and VR_READY_0V at 6 and 7.
        ''' GPR_MFR5 does the same at 131 for loop 2.
        ''' </summary>
        Public GPR_MFR4 As stRegisterList = New stRegisterList("gpr_mfr4", 130, 0, 6)
        Public GPR_MFR5 As stRegisterList = New stRegisterList("gpr_mfr5", 131, 0, 6)
        Public GPR_MFR6 As stRegisterList = New stRegisterList("gpr_mfr6", 133, 0, 3)
        Public GPR_MFR7 As stRegisterList = New stRegisterList("gpr_mfr7", 135, 3, 1)
        ''' <summary>
        ''' GPU_SECOND_VID_VALUE_1 is at 105, while GPU_SECOND_VID_VALUE_0 is at 74. The value 74
        ''' directly follows GPU_MAIN_VID_VALUE_0–3 at 70–73, so the two second-VID values are not
        ''' adjacent.
        ''' </summary>
        Public GPU_SECOND_VID_VALUE_1 As stRegisterList = New stRegisterList("gpu_second_vid_value_1", 105, 0, 8)
        Public EN_HALF_DRV_PAD_2 As stRegisterList = New stRegisterList("en_half_drv_pad_2", 136, 1, 1)
        Public EN_HALF_DRV_PAD_3 As stRegisterList = New stRegisterList("en_half_drv_pad_3", 136, 2, 1)
        Public EN_HALF_DRV_PAD_1 As stRegisterList = New stRegisterList("en_half_drv_pad_1", 136, 0, 1)
        ''' <summary>
        ''' HIGH_SIZE and LOW_SIZE split address 229 into halves, 0–4 and 4–8.
        ''' </summary>
        Public HIGH_SIZE As stRegisterList = New stRegisterList("high_size", 229, 0, 4)
        Public HSADC_EXT_CLK As stRegisterList = New stRegisterList("hsadc_ext_clk", 217, 2, 1)
        ''' <summary>
        ''' IR_LOCK at 7 and RW_FPGA_Y (0, 7) fill address 231. At 230, RW_FPGA_X (0, 5), VMAX_LOCK
        ''' (5), I2C_LOCK (6) and ADDRESS_LOCK (7) fill the address the same way.
        ''' </summary>
        Public IR_LOCK As stRegisterList = New stRegisterList("ir_lock", 231, 7, 1)
        Public IS_INPUT_NULL As stRegisterList = New stRegisterList("is_input_null", 209, 3, 1)
        Public IS_OUTPUT_NULL As stRegisterList = New stRegisterList("is_output_null", 209, 4, 1)
        Public LEAVE_OTP_CLOCK_EN As stRegisterList = New stRegisterList("leave_otp_clock_en", 129, 4, 1)
        Public LOOP_1_MANUAL_GAMER_PS As stRegisterList = New stRegisterList("loop_1_manual_gamer_ps", 121, 2, 2)
        Public LOOP_1_PS_GAMER_ENABLE As stRegisterList = New stRegisterList("loop_1_ps_gamer_enable", 121, 1, 1)
        Public LOOP_1_LOCK_VID As stRegisterList = New stRegisterList("loop_1_lock_vid", 130, 6, 1)
        ''' <summary>
        ''' The name strings here, "loop_1_VoutMax" and "loop_2_VoutMax", keep mixed case, unlike
        ''' the other lowercase names. The entries take addresses 127 and 128 whole.
        ''' </summary>
        Public LOOP_1_VOUTMAX As stRegisterList = New stRegisterList("loop_1_VoutMax", 127, 0, 8)
        ''' <summary>
        ''' Address 27 puts loop 2's SVID local address at 0–4 and loop 1's at 4–8. This reverses
        ''' the lower-half-first order that most loop pairs follow.
        ''' </summary>
        Public LOOP_1_SVID_LOCAL_ADDR As stRegisterList = New stRegisterList("loop_1_svid_local_addr", 27, 4, 4)
        Public LOOP_1_VR_READY_0V As stRegisterList = New stRegisterList("loop_1_vr_ready_0v", 130, 7, 1)
        Public LOOP_2_MANUAL_GAMER_PS As stRegisterList = New stRegisterList("loop_2_manual_gamer_ps", 123, 2, 2)
        Public LOOP_2_PS_GAMER_ENABLE As stRegisterList = New stRegisterList("loop_2_ps_gamer_enable", 123, 1, 1)
        Public GPU_LOOP_2_DVID_SPEED As stRegisterList = New stRegisterList("gpu_loop_2_dvid_speed", 120, 4, 1)
        Public LOOP_2_LOCK_VID As stRegisterList = New stRegisterList("loop_2_lock_vid", 131, 6, 1)
        Public LOOP_2_VOUTMAX As stRegisterList = New stRegisterList("loop_2_VoutMax", 128, 0, 8)
        Public LOOP_2_SVID_LOCAL_ADDR As stRegisterList = New stRegisterList("loop_2_svid_local_addr", 27, 0, 4)
        Public GPU_SECOND_VID_VALUE_0 As stRegisterList = New stRegisterList("gpu_second_vid_value_0", 74, 0, 8)
        Public LOOP_2_VR_READY_0V As stRegisterList = New stRegisterList("loop_2_vr_ready_0v", 131, 7, 1)
        Public LOOP_1_AFE_TRIM_EN As stRegisterList = New stRegisterList("loop_1_afe_trim_en", 209, 6, 1)
        ''' <summary>
        ''' Address 225 holds eight clear flags, alternating loop 1 then loop 2: MFR_STATUS_CLEAR at
        ''' 0–1, TEMP_STATUS_CLEAR at 2–3, STATUS_CLEAR at 4–5 and CLEAR_STICKY_CODES at 6–7.
        ''' </summary>
        Public LOOP_1_CLEAR_STICKY_CODES As stRegisterList = New stRegisterList("loop_1_clear_sticky_codes", 225, 6, 1)
        ''' <summary>
        ''' Address 232 holds the two FORCE_DC flags (0 and 1) and PROG_DC (2, 6).
        ''' </summary>
        Public LOOP_1_FORCE_DC As stRegisterList = New stRegisterList("loop_1_force_dc", 232, 0, 1)
        ''' <summary>
        ''' Address 226 holds the two FORCE_PWR_GOOD flags (0 and 1), WRITE_PROTECT_FOREVER_OVERRIDE
        ''' (2), PREVENT_OTP_READ (4) and PXI_SEL (5, 3). The listed entries leave 3 open.
        ''' </summary>
        Public LOOP_1_FORCE_PWR_GOOD As stRegisterList = New stRegisterList("loop_1_force_pwr_good", 226, 0, 1)
        Public LOOP_1_ISCALE_MSB As stRegisterList = New stRegisterList("loop_1_iscale_msb", 97, 3, 5)
        Public LOOP_1_MANUAL_VID_LSB As stRegisterList = New stRegisterList("loop_1_manual_vid_lsb", 121, 0, 1)
        Public LOOP_1_MFR_STATUS_CLEAR As stRegisterList = New stRegisterList("loop_1_mfr_status_clear", 225, 0, 1)
        ''' <summary>
        ''' SAMPLE_VALUE splits address 137 into halves, 0–4 for loop 1 and 4–8 for loop 2.
        ''' </summary>
        Public LOOP_1_SAMPLE_VALUE As stRegisterList = New stRegisterList("loop_1_sample_value", 137, 0, 4)
        Public LOOP_1_STATUS_CLEAR As stRegisterList = New stRegisterList("loop_1_status_clear", 225, 4, 1)
        Public LOOP_1_STOP_FREQ_LOOP As stRegisterList = New stRegisterList("loop_1_stop_freq_loop", 244, 1, 1)
        Public LOOP_1_TEMP_STATUS_CLEAR As stRegisterList = New stRegisterList("loop_1_temp_status_clear", 225, 2, 1)
        Public LOOP_1_VID_DIRECT As stRegisterList = New stRegisterList("loop_1_vid_direct", 211, 0, 1)
        Public LOOP_2_AFE_TRIM_EN As stRegisterList = New stRegisterList("loop_2_afe_trim_en", 209, 7, 1)
        Public LOOP_2_CLEAR_STICKY_CODES As stRegisterList = New stRegisterList("loop_2_clear_sticky_codes", 225, 7, 1)
        Public LOOP_2_FORCE_DC As stRegisterList = New stRegisterList("loop_2_force_dc", 232, 1, 1)
        Public LOOP_2_FORCE_PWR_GOOD As stRegisterList = New stRegisterList("loop_2_force_pwr_good", 226, 1, 1)
        Public LOOP_2_ISCALE_MSB As stRegisterList = New stRegisterList("loop_2_iscale_msb", 99, 3, 5)
        Public LOOP_2_MANUAL_VID_LSB As stRegisterList = New stRegisterList("loop_2_manual_vid_lsb", 123, 0, 1)
        Public LOOP_2_MFR_STATUS_CLEAR As stRegisterList = New stRegisterList("loop_2_mfr_status_clear", 225, 1, 1)
        Public LOOP_2_PWM_GEN_CLOCK_EN As stRegisterList = New stRegisterList("loop_2_pwm_gen_clock_en", 129, 3, 1)
        Public LOOP_2_SAMPLE_VALUE As stRegisterList = New stRegisterList("loop_2_sample_value", 137, 4, 4)
        Public LOOP_2_SST_CLOCK_EN As stRegisterList = New stRegisterList("loop_2_sst_clock_en", 129, 7, 1)
        Public LOOP_2_STATUS_CLEAR As stRegisterList = New stRegisterList("loop_2_status_clear", 225, 5, 1)
        Public LOOP_2_STOP_FREQ_LOOP As stRegisterList = New stRegisterList("loop_2_stop_freq_loop", 244, 2, 1)
        Public LOOP_2_TEMP_STATUS_CLEAR As stRegisterList = New stRegisterList("loop_2_temp_status_clear", 225, 3, 1)
        Public LOOP_2_VID_DIRECT As stRegisterList = New stRegisterList("loop_2_vid_direct", 211, 1, 1)
        ''' <summary>
        ''' Address 24 is MtpUserStart. It holds this entry (0) and the SVID glitch, skew and filter
        ''' entries at (1, 2), (3, 2) and (5, 2), with SVID_TCO_DELAY_MODE at 7. Address 25 repeats
        ''' the layout for the SMB entries, with MULTI_VR_DEFAULT at 0.
        ''' </summary>
        Public LOW_POWER_ON_DISABLE As stRegisterList = New stRegisterList("low_power_on_disable", 24, 0, 1)
        Public LOW_SIZE As stRegisterList = New stRegisterList("low_size", 229, 4, 4)
        Public LSADC_EXT_CLK As stRegisterList = New stRegisterList("lsadc_ext_clk", 217, 3, 1)
        Public MINMAX_OUTPUT_I_BW As stRegisterList = New stRegisterList("minmax_output_i_bw", 217, 1, 1)
        Public MINMAX_SEL As stRegisterList = New stRegisterList("minmax_sel", 227, 3, 5)
        ''' <summary>
        ''' Address 212 holds REDUCE_CLOCK_DTB (0), MISC_ADC_FREEZE (1) and MISC_ADC_SEL (2, 6).
        ''' </summary>
        Public MISC_ADC_FREEZE As stRegisterList = New stRegisterList("misc_adc_freeze", 212, 1, 1)
        Public MISC_ADC_SEL As stRegisterList = New stRegisterList("misc_adc_sel", 212, 2, 6)
        Public MULTI_VR_DEFAULT As stRegisterList = New stRegisterList("multi_vr_default", 25, 0, 1)
        Public OSC_TRIM_EN As stRegisterList = New stRegisterList("osc_trim_en", 209, 0, 1)
        Public OTP_CLOCK_EN As stRegisterList = New stRegisterList("otp_clock_en", 129, 5, 1)
        ''' <summary>
        ''' OTP_COMMAND takes address 208 whole, which is the value of MtpReadWriteStart.
        ''' </summary>
        Public OTP_COMMAND As stRegisterList = New stRegisterList("otp_command", 208, 0, 8)
        Public OTP_CRC_BYTE As stRegisterList = New stRegisterList("otp_crc_byte", 233, 0, 8)
        Public OVP_UVP_DELAY As stRegisterList = New stRegisterList("ovp_uvp_delay", 244, 0, 1)
        Public PIN_VDEC_BYPASS As stRegisterList = New stRegisterList("pin_vdec_bypass", 211, 2, 1)
        Public PIN_VDEC_TRANS_BYPASS As stRegisterList = New stRegisterList("pin_vdec_trans_bypass", 211, 3, 1)
        Public ADDRESS_LOCK As stRegisterList = New stRegisterList("address_lock", 230, 7, 1)
        Public PREVENT_OTP_READ As stRegisterList = New stRegisterList("prevent_otp_read", 226, 4, 1)
        Public PROG_DC As stRegisterList = New stRegisterList("prog_dc", 232, 2, 6)
        Public VID_DECAY_MODE As stRegisterList = New stRegisterList("vid_decay_mode", 75, 4, 1)
        Public PS3_SLOW_CLK_DISABLE As stRegisterList = New stRegisterList("ps3_slow_clk_disable", 135, 1, 1)
        ''' <summary>
        ''' PWR_DN_A and PWR_DN_B take 223 and 224 whole. PWR_DN_LDO spans only 6–8 of address 222.
        ''' </summary>
        Public PWR_DN_A As stRegisterList = New stRegisterList("pwr_dn_a", 223, 0, 8)
        Public PWR_DN_B As stRegisterList = New stRegisterList("pwr_dn_b", 224, 0, 8)
        Public PWR_DN_LDO As stRegisterList = New stRegisterList("pwr_dn_ldo", 222, 6, 2)
        Public PXI_SEL As stRegisterList = New stRegisterList("pxi_sel", 226, 5, 3)
        Public REDUCE_CLOCK_DTB As stRegisterList = New stRegisterList("reduce_clock_dtb", 212, 0, 1)
        Public REF_CLOCK_EN As stRegisterList = New stRegisterList("ref_clock_en", 209, 1, 1)
        ''' <summary>
        ''' Address 132 holds the two CONFIG_CHIP_ENABLE entries (0, 2) and (2, 2), this entry (4),
        ''' LOOP_2_PS_OVERRIDE (5) and LOOP_2_MANUAL_PS (6, 2).
        ''' </summary>
        Public RST_IS_NULL As stRegisterList = New stRegisterList("rst_is_null", 132, 4, 1)
        Public RW_FPGA_X As stRegisterList = New stRegisterList("rw_fpga_x", 230, 0, 5)
        Public RW_FPGA_Y As stRegisterList = New stRegisterList("rw_fpga_y", 231, 0, 7)
        Public RW_FPGA1 As stRegisterList = New stRegisterList("rw_fpga1", 234, 0, 8)
        ''' <summary>
        ''' RW_FPGA10 is declared between RW_FPGA1 and RW_FPGA2 but sits at 243, after RW_FPGA9 at
        ''' 242. The ten entries cover 234 to 243 in numeric order.
        ''' </summary>
        Public RW_FPGA10 As stRegisterList = New stRegisterList("rw_fpga10", 243, 0, 8)
        Public RW_FPGA2 As stRegisterList = New stRegisterList("rw_fpga2", 235, 0, 8)
        Public RW_FPGA3 As stRegisterList = New stRegisterList("rw_fpga3", 236, 0, 8)
        Public RW_FPGA4 As stRegisterList = New stRegisterList("rw_fpga4", 237, 0, 8)
        Public RW_FPGA5 As stRegisterList = New stRegisterList("rw_fpga5", 238, 0, 8)
        Public RW_FPGA6 As stRegisterList = New stRegisterList("rw_fpga6", 239, 0, 8)
        Public RW_FPGA7 As stRegisterList = New stRegisterList("rw_fpga7", 240, 0, 8)
        Public RW_FPGA8 As stRegisterList = New stRegisterList("rw_fpga8", 241, 0, 8)
        Public RW_FPGA9 As stRegisterList = New stRegisterList("rw_fpga9", 242, 0, 8)
        Public SCAN_MODE_EN As stRegisterList = New stRegisterList("scan_mode_en", 217, 5, 1)
        Public SMB_DEL_SKEW As stRegisterList = New stRegisterList("smb_del_skew", 25, 3, 2)
        Public SMB_FILTER_CORNER As stRegisterList = New stRegisterList("smb_filter_corner", 25, 5, 2)
        Public SMB_GLITCH_EATER_DEL As stRegisterList = New stRegisterList("smb_glitch_eater_del", 25, 1, 2)
        Public SMB_TCO_DELAY_MODE As stRegisterList = New stRegisterList("smb_tco_delay_mode", 25, 7, 1)
        Public SOFT_RESET As stRegisterList = New stRegisterList("soft_reset", 217, 4, 1)
        Public SVID_GLITCH_EATER_DEL As stRegisterList = New stRegisterList("svid_glitch_eater_del", 24, 1, 2)
        Public SVID_FILTER_CORNER As stRegisterList = New stRegisterList("svid_filter_corner", 24, 5, 2)
        Public SVID_DEL_SKEW As stRegisterList = New stRegisterList("svid_del_skew", 24, 3, 2)
        Public SVID_TCO_DELAY_MODE As stRegisterList = New stRegisterList("svid_tco_delay_mode", 24, 7, 1)
        Public INTERFACE_MODE As stRegisterList = New stRegisterList("interface_mode", 97, 2, 1)
        Public SVI2_MODE As stRegisterList = New stRegisterList("svi2_mode", 99, 1, 1)
        ''' <summary>
        ''' Address 50 holds I2C_TAKE_ADDR_FROM_EXT (0), this entry (1) and LOOP_1_KI (2, 6).
        ''' </summary>
        Public SVID_TAKE_ADDR_FROM_EXT As stRegisterList = New stRegisterList("svid_take_addr_from_ext", 50, 1, 1)
        Public TEST_IN_PROGRESS_REG As stRegisterList = New stRegisterList("test_in_progress_reg", 217, 0, 1)
        Public TEST_RST_IS_NULL As stRegisterList = New stRegisterList("test_rst_is_null", 209, 2, 1)
        Public TRIM_CLOCK_EN As stRegisterList = New stRegisterList("trim_clock_en", 129, 6, 1)
        ''' <summary>
        ''' The try-password pair is LSB-first at 248 and 249. The value 249 is MtpReadWriteEnd, so
        ''' these are the last two read-write addresses.
        ''' </summary>
        Public TRIM_TRY_PASSWORD_LSB As stRegisterList = New stRegisterList("trim_try_password_lsb", 248, 0, 8)
        Public TRIM_TRY_PASSWORD_MSB As stRegisterList = New stRegisterList("trim_try_password_msb", 249, 0, 8)
        Public TURN_ON_SRC_1 As stRegisterList = New stRegisterList("turn_on_src_1", 228, 0, 1)
        Public TURN_ON_SRC_2 As stRegisterList = New stRegisterList("turn_on_src_2", 228, 1, 1)
        Public V_1P8_PAD As stRegisterList = New stRegisterList("v_1p8_pad", 135, 4, 1)
        Public V3_LPS_DISABLE As stRegisterList = New stRegisterList("v3_lps_disable", 134, 1, 1)
        Public VERR_ADC_RATE As stRegisterList = New stRegisterList("verr_adc_rate", 228, 2, 2)
        ''' <summary>
        ''' VID_PROGRAM takes address 210 whole. VID_PROGRAM_8 takes only position 7 of the next
        ''' address, 211.
        ''' </summary>
        Public VID_PROGRAM As stRegisterList = New stRegisterList("vid_program", 210, 0, 8)
        Public VID_PROGRAM_8 As stRegisterList = New stRegisterList("vid_program_8", 211, 7, 1)
        Public V12_CLEAR_REGISTER_ENABLE As stRegisterList = New stRegisterList("v12_clear_register_enable", 136, 6, 1)
        ''' <summary>
        ''' Address 94 holds OVP_THRESH (0, 3), CHIP_ENABLE_POLARITY (3), CURRENT_REPORT_RESOLUTION
        ''' (4), MASK_ENABLE_PIN (5), this entry (6) and DISABLE_OV_FROM_GPR (7).
        ''' </summary>
        Public ENABLE_CLEAR_REGISTER_ENABLE As stRegisterList = New stRegisterList("enable_clear_register_enable", 94, 6, 1)
        ''' <summary>
        ''' Address 57 holds this entry (0), VR_HOT_MODE (1, 2) and OVTP_THRESH (3, 5).
        ''' </summary>
        Public REDUCE_DVID_SPEED_BY_10X As stRegisterList = New stRegisterList("reduce_dvid_speed_by_10x", 57, 0, 1)
        ''' <summary>
        ''' C_UP sits one address below C_DOWN in both loops: 101 and 102 for loop 1, 108 and 109
        ''' for loop 2.
        ''' </summary>
        Public LOOP_1_C_DOWN As stRegisterList = New stRegisterList("loop_1_c_down", 102, 0, 8)
        Public LOOP_1_C_UP As stRegisterList = New stRegisterList("loop_1_c_up", 101, 0, 8)
        ''' <summary>
        ''' DVID_DELAY splits 33 into loop halves. LL_BW does the same at 103 and SR_FAST at 104.
        ''' </summary>
        Public LOOP_1_DVID_DELAY As stRegisterList = New stRegisterList("loop_1_dvid_delay", 33, 0, 4)
        Public LOOP_1_LL_BW As stRegisterList = New stRegisterList("loop_1_ll_bw", 103, 0, 4)
        Public LOOP_1_SR_FAST As stRegisterList = New stRegisterList("loop_1_sr_fast", 104, 0, 4)
        ''' <summary>
        ''' LOOP_1_SR_SLOW (0, 2) shares 49 with LOOP_1_KP (2, 6). LOOP_2_SR_SLOW shares 51 with
        ''' LOOP_1_KD, so loop 2's entry lives at a loop 1 address.
        ''' </summary>
        Public LOOP_1_SR_SLOW As stRegisterList = New stRegisterList("loop_1_sr_slow", 49, 0, 2)
        Public LOOP_1_GPU_START_DVID As stRegisterList = New stRegisterList("loop_1_gpu_start_dvid", 120, 5, 1)
        Public LOOP_2_C_DOWN As stRegisterList = New stRegisterList("loop_2_c_down", 109, 0, 8)
        Public LOOP_2_C_UP As stRegisterList = New stRegisterList("loop_2_c_up", 108, 0, 8)
        Public LOOP_2_DVID_DELAY As stRegisterList = New stRegisterList("loop_2_dvid_delay", 33, 4, 4)
        Public LOOP_2_LL_BW As stRegisterList = New stRegisterList("loop_2_ll_bw", 103, 4, 4)
        Public LOOP_2_SR_FAST As stRegisterList = New stRegisterList("loop_2_sr_fast", 104, 4, 4)
        Public LOOP_2_SR_SLOW As stRegisterList = New stRegisterList("loop_2_sr_slow", 51, 0, 2)
        Public LOOP_2_GPU_START_DVID As stRegisterList = New stRegisterList("loop_2_gpu_start_dvid", 120, 6, 1)
        Public PVID_THR As stRegisterList = New stRegisterList("pvid_thr", 95, 0, 1)
        ''' <summary>
        ''' Address 125 holds eight single-width enables, at 0 to 7: V12_HIGH_EN, VCPU_LOW_EN,
        ''' OC_EN, V12_LOW_EN, this entry, VCPU_HIGH_EN, DRIVER_FAULT_EN and OTP_EN.
        ''' </summary>
        Public V3_LOW_EN As stRegisterList = New stRegisterList("v3_low_en", 125, 4, 1)
        ''' <summary>
        ''' Address 26 holds this entry (0) and I2C_ADDRESS (1, 7).
        ''' </summary>
        Public CURRENT_LIMITING_EN As stRegisterList = New stRegisterList("current_limiting_en", 26, 0, 1)
        Public DISABLE_VCPU_LOW_ON_START_UP As stRegisterList = New stRegisterList("disable_vcpu_low_on_start_up", 135, 5, 1)
        Public DRIVER_FAULT_EN As stRegisterList = New stRegisterList("driver_fault_en", 125, 6, 1)
        Public OC_EN As stRegisterList = New stRegisterList("oc_en", 125, 2, 1)
        Public OTP_EN As stRegisterList = New stRegisterList("otp_en", 125, 7, 1)
        Public PI_FAULT_EN As stRegisterList = New stRegisterList("pi_fault_en", 120, 1, 2)
        Public SURGE_CURRENT_LIMIT As stRegisterList = New stRegisterList("surge_current_limit", 28, 0, 1)
        Public V12_HIGH_EN As stRegisterList = New stRegisterList("v12_high_en", 125, 0, 1)
        Public V12_LOW_EN As stRegisterList = New stRegisterList("v12_low_en", 125, 3, 1)
        Public VCPU_HIGH_EN As stRegisterList = New stRegisterList("vcpu_high_en", 125, 5, 1)
        Public VCPU_LOW_EN As stRegisterList = New stRegisterList("vcpu_low_en", 125, 1, 1)
        ''' <summary>
        ''' Loop 1's masks fill address 112 and loop 2's fill 113, in the same order at 0 to 7:
        ''' OVER_TEMP, OVER_CURRENT, VCPU_HIGH_INT, VCPU_LOW, V12_LOW, V3_LOW, PHASE_FAULT,
        ''' SLOW_OVER_CURRENT.
        ''' </summary>
        Public LOOP_1_V3_LOW_MASK As stRegisterList = New stRegisterList("loop_1_v3_low_mask", 112, 5, 1)
        ''' <summary>
        ''' Address 114 holds the two EXT_TSEN masks (0 and 1), the two I_CRITICAL masks (2 and 3),
        ''' VGD_EN_ATS (4) and TELEMETRY_BW (5, 3).
        ''' </summary>
        Public LOOP_1_I_CRITICAL_MASK As stRegisterList = New stRegisterList("loop_1_i_critical_mask", 114, 2, 1)
        Public LOOP_1_EXT_TSEN_MASK As stRegisterList = New stRegisterList("loop_1_ext_tsen_mask", 114, 0, 1)
        Public LOOP_1_OVER_CURRENT_MASK As stRegisterList = New stRegisterList("loop_1_over_current_mask", 112, 1, 1)
        Public LOOP_1_OVER_TEMP_MASK As stRegisterList = New stRegisterList("loop_1_over_temp_mask", 112, 0, 1)
        Public LOOP_1_PHASE_FAULT_MASK As stRegisterList = New stRegisterList("loop_1_phase_fault_mask", 112, 6, 1)
        Public LOOP_1_SLOW_OVER_CURRENT_MASK As stRegisterList = New stRegisterList("loop_1_slow_over_current_mask", 112, 7, 1)
        Public LOOP_1_V12_LOW_MASK As stRegisterList = New stRegisterList("loop_1_v12_low_mask", 112, 4, 1)
        Public LOOP_1_VCPU_HIGH_INT_MASK As stRegisterList = New stRegisterList("loop_1_vcpu_high_int_mask", 112, 2, 1)
        Public LOOP_1_VCPU_LOW_MASK As stRegisterList = New stRegisterList("loop_1_vcpu_low_mask", 112, 3, 1)
        Public LOOP_2_V3_LOW_MASK As stRegisterList = New stRegisterList("loop_2_v3_low_mask", 113, 5, 1)
        Public LOOP_2_I_CRITICAL_MASK As stRegisterList = New stRegisterList("loop_2_i_critical_mask", 114, 3, 1)
        Public LOOP_2_EXT_TSEN_MASK As stRegisterList = New stRegisterList("loop_2_ext_tsen_mask", 114, 1, 1)
        Public LOOP_2_OVER_CURRENT_MASK As stRegisterList = New stRegisterList("loop_2_over_current_mask", 113, 1, 1)
        Public LOOP_2_OVER_TEMP_MASK As stRegisterList = New stRegisterList("loop_2_over_temp_mask", 113, 0, 1)
        Public LOOP_2_PHASE_FAULT_MASK As stRegisterList = New stRegisterList("loop_2_phase_fault_mask", 113, 6, 1)
        Public LOOP_2_SLOW_OVER_CURRENT_MASK As stRegisterList = New stRegisterList("loop_2_slow_over_current_mask", 113, 7, 1)
        Public LOOP_2_V12_LOW_MASK As stRegisterList = New stRegisterList("loop_2_v12_low_mask", 113, 4, 1)
        Public LOOP_2_VCPU_HIGH_INT_MASK As stRegisterList = New stRegisterList("loop_2_vcpu_high_int_mask", 113, 2, 1)
        Public LOOP_2_VCPU_LOW_MASK As stRegisterList = New stRegisterList("loop_2_vcpu_low_mask", 113, 3, 1)
        ''' <summary>
        ''' Address 66 holds this entry (0), UVP_DEGLITCH (1, 2) and LOOP_2_CURRENT_OFFSET (3, 5).
        ''' </summary>
        Public INDIVIDUAL_MODE As stRegisterList = New stRegisterList("individual_mode", 66, 0, 1)
        Public LOOP_1_ICC_MAX_X2 As stRegisterList = New stRegisterList("loop_1_icc_max_x2", 119, 7, 1)
        ''' <summary>
        ''' The two loops' OCP thresholds differ in width. Loop 1's takes all of 59, while loop 2's
        ''' spans 3–8 of 60, where UVP_THRESH fills 0–3.
        ''' </summary>
        Public LOOP_1_OCP_THR As stRegisterList = New stRegisterList("loop_1_ocp_thr", 59, 0, 8)
        Public LOOP_1_ICC_MAX As stRegisterList = New stRegisterList("loop_1_icc_max", 29, 0, 8)
        Public LOOP_1_SLOW_IPH_MAX As stRegisterList = New stRegisterList("loop_1_slow_iph_max", 81, 3, 5)
        Public LOOP_2_OCP_THR As stRegisterList = New stRegisterList("loop_2_ocp_thr", 60, 3, 5)
        Public LOOP_2_ICC_MAX As stRegisterList = New stRegisterList("loop_2_icc_max", 30, 0, 8)
        Public LOOP_2_SLOW_IPH_MAX As stRegisterList = New stRegisterList("loop_2_slow_iph_max", 82, 3, 5)
        ''' <summary>
        ''' Address 58 holds TEMP_MAX (0, 6) and OCP_MODE (6, 2).
        ''' </summary>
        Public OCP_MODE As stRegisterList = New stRegisterList("ocp_mode", 58, 6, 2)
        Public LOOP_1_TSENSE_METHOD As stRegisterList = New stRegisterList("loop_1_tsense_method", 75, 3, 1)
        Public LOOP_2_TSENSE_METHOD As stRegisterList = New stRegisterList("loop_2_tsense_method", 75, 7, 1)
        Public OVTP_THRESH As stRegisterList = New stRegisterList("ovtp_thresh", 57, 3, 5)
        Public SECOND_TSEN_EN_REG As stRegisterList = New stRegisterList("second_tsen_en_reg", 95, 2, 1)
        Public TEMP_MAX As stRegisterList = New stRegisterList("temp_max", 58, 0, 6)
        Public EN_OVP_ON_DISABLE As stRegisterList = New stRegisterList("en_ovp_on_disable", 80, 0, 1)
        Public DISABLE_OV_FROM_GPR As stRegisterList = New stRegisterList("disable_ov_from_gpr", 94, 7, 1)
        Public DISABLE_VCPU_HIGH_WITH_NO_V12 As stRegisterList = New stRegisterList("disable_vcpu_high_with_no_v12", 77, 0, 1)
        Public FIX_OVP_THRESH As stRegisterList = New stRegisterList("fix_ovp_thresh", 133, 4, 2)
        Public LOOP_1_C_COMP_OVP_EN As stRegisterList = New stRegisterList("loop_1_c_comp_ovp_en", 75, 1, 1)
        Public LOOP_2_C_COMP_OVP_EN As stRegisterList = New stRegisterList("loop_2_c_comp_ovp_en", 75, 5, 1)
        ''' <summary>
        ''' Address 65 holds the two LOW_PBAL_EN flags (0 and 1), this entry (2) and
        ''' LOOP_1_CURRENT_OFFSET (3, 5).
        ''' </summary>
        Public VCPU_HIGH_RELEASE_EN As stRegisterList = New stRegisterList("vcpu_high_release_en", 65, 2, 1)
        Public OVP_THRESH As stRegisterList = New stRegisterList("ovp_thresh", 94, 0, 3)
        Public LOOP_1_C_COMP_UVP_EN As stRegisterList = New stRegisterList("loop_1_c_comp_uvp_en", 75, 2, 1)
        Public AVP_EN_4UVP_LOOP_1 As stRegisterList = New stRegisterList("avp_en_4uvp_loop_1", 81, 2, 1)
        Public LOOP_2_C_COMP_UVP_EN As stRegisterList = New stRegisterList("loop_2_c_comp_uvp_en", 75, 6, 1)
        Public AVP_EN_4UVP_LOOP_2 As stRegisterList = New stRegisterList("avp_en_4uvp_loop_2", 82, 2, 1)
        Public UVP_DEGLITCH As stRegisterList = New stRegisterList("uvp_deglitch", 66, 1, 2)
        Public UVP_THRESH As stRegisterList = New stRegisterList("uvp_thresh", 60, 0, 3)
        Public VAUX_EN As stRegisterList = New stRegisterList("vaux_en", 95, 1, 1)
        Public VAUX_LOW_EN As stRegisterList = New stRegisterList("vaux_low_en", 134, 7, 1)
        ''' <summary>
        ''' Address 77 holds DISABLE_VCPU_HIGH_WITH_NO_V12 (0), this entry (1) and LOOP_2_NI_THRESH
        ''' (2, 6). Address 76 holds I2C_HIGH_SPEED_MODE, CLEAR_GAMER_WITH_0_V_ENABLE and
        ''' LOOP_1_NI_THRESH the same way.
        ''' </summary>
        Public VIN_DIV_MODE As stRegisterList = New stRegisterList("vin_div_mode", 77, 1, 1)
        Public VIN_UV_HTH As stRegisterList = New stRegisterList("vin_uv_hth", 68, 0, 8)
        Public VIN_UV_LTH As stRegisterList = New stRegisterList("vin_uv_lth", 69, 0, 8)
        Public GPR_1 As stRegisterList = New stRegisterList("gpr_1", 117, 0, 8)
        Public GPU_LOOP_1_DVID_SPEED As stRegisterList = New stRegisterList("gpu_loop_1_dvid_speed", 120, 3, 1)
        ''' <summary>
        ''' The main VID values take the consecutive whole addresses 70–73.
        ''' </summary>
        Public GPU_MAIN_VID_VALUE_0 As stRegisterList = New stRegisterList("gpu_main_vid_value_0", 70, 0, 8)
        Public GPU_MAIN_VID_VALUE_1 As stRegisterList = New stRegisterList("gpu_main_vid_value_1", 71, 0, 8)
        Public GPU_MAIN_VID_VALUE_2 As stRegisterList = New stRegisterList("gpu_main_vid_value_2", 72, 0, 8)
        Public GPU_MAIN_VID_VALUE_3 As stRegisterList = New stRegisterList("gpu_main_vid_value_3", 73, 0, 8)
        ''' <summary>
        ''' Address 43 holds LOOP_2_FORCE_OFF_TIME (0), this entry (1), LOOP_1_FORCE_OFF_TIME (2)
        ''' and LOOP_1_SW_PERIOD (3, 5). LOOP_2_SW_PERIOD (3, 5) sits at 44 next to R_VGD (0, 3).
        ''' </summary>
        Public PWM_MOVING_AVG_EN As stRegisterList = New stRegisterList("pwm_moving_avg_en", 43, 1, 1)
        Public VBOOT_TRANS_ENABLE As stRegisterList = New stRegisterList("vboot_trans_enable", 79, 0, 1)
        Public I2C_LOCK As stRegisterList = New stRegisterList("i2c_lock", 230, 6, 1)
        Public I2C_TAKE_ADDR_FROM_EXT As stRegisterList = New stRegisterList("i2c_take_addr_from_ext", 50, 0, 1)
        Public I2C_ADDRESS As stRegisterList = New stRegisterList("i2c_address", 26, 1, 7)
        Public I2C_HIGH_SPEED_MODE As stRegisterList = New stRegisterList("i2c_high_speed_mode", 76, 0, 1)
        ''' <summary>
        ''' SALERT_POLARITY (0, 2) shares 55 with LOOP_2_KD (2, 6).
        ''' </summary>
        Public SALERT_POLARITY As stRegisterList = New stRegisterList("salert_polarity", 55, 0, 2)
        Public AUTO_ALERT As stRegisterList = New stRegisterList("auto_alert", 64, 4, 1)
        Public EARLY_CLEAR_ENABLE As stRegisterList = New stRegisterList("early_clear_enable", 136, 7, 1)
        Public SLOW_END_DVID_ENABLE As stRegisterList = New stRegisterList("slow_end_dvid_enable", 134, 0, 1)
        Public HYST_ENABLE As stRegisterList = New stRegisterList("hyst_enable", 135, 6, 1)
        Public SVID_POWER_STATE_READ_MODE As stRegisterList = New stRegisterList("svid_power_state_read_mode", 135, 7, 1)
        Public TIMEOUT_VALUE As stRegisterList = New stRegisterList("timeout_value", 126, 0, 8)
        Public LOOP_1_LL_EN As stRegisterList = New stRegisterList("loop_1_ll_en", 64, 1, 1)
        ''' <summary>
        ''' LL_REG takes whole addresses, 45 and 46. LOADLINE_TRIM splits 115 into loop halves.
        ''' </summary>
        Public LOOP_1_LL_REG As stRegisterList = New stRegisterList("loop_1_ll_reg", 45, 0, 8)
        Public LOOP_1_LOADLINE_TRIM As stRegisterList = New stRegisterList("loop_1_loadline_trim", 115, 0, 4)
        Public LOOP_2_LL_EN As stRegisterList = New stRegisterList("loop_2_ll_en", 64, 2, 1)
        Public LOOP_2_LL_REG As stRegisterList = New stRegisterList("loop_2_ll_reg", 46, 0, 8)
        Public LOOP_2_LOADLINE_TRIM As stRegisterList = New stRegisterList("loop_2_loadline_trim", 115, 4, 4)
        Public CLEAR_GAMER_WITH_0_V_ENABLE As stRegisterList = New stRegisterList("clear_gamer_with_0_v_enable", 76, 1, 1)
        Public DONT_RESTART_GAMER_ON_0_V As stRegisterList = New stRegisterList("dont_restart_gamer_on_0_v", 136, 5, 1)
        Public LOOP_1_MANUAL_LL_SCALE As stRegisterList = New stRegisterList("loop_1_manual_ll_scale", 121, 4, 2)
        Public LOOP_1_RLL As stRegisterList = New stRegisterList("loop_1_rll", 244, 3, 5)
        Public LOOP_1_RLL_OVERRIDE As stRegisterList = New stRegisterList("loop_1_rll_override", 245, 1, 1)
        Public LOOP_1_MANUAL_VID As stRegisterList = New stRegisterList("loop_1_manual_vid", 122, 0, 8)
        Public LOOP_1_MANUAL_TYPE As stRegisterList = New stRegisterList("loop_1_manual_type", 121, 7, 1)
        Public LOOP_1_MANUAL_PS As stRegisterList = New stRegisterList("loop_1_manual_ps", 134, 3, 2)
        Public LOOP_1_PS_OVERRIDE As stRegisterList = New stRegisterList("loop_1_ps_override", 134, 2, 1)
        Public LOOP_1_CONFIG_CHIP_ENABLE As stRegisterList = New stRegisterList("loop_1_config_chip_enable", 132, 0, 2)
        ''' <summary>
        ''' VMAX splits address 67 into halves, 0–4 for loop 1 and 4–8 for loop 2.
        ''' </summary>
        Public LOOP_1_VMAX As stRegisterList = New stRegisterList("loop_1_vmax", 67, 0, 4)
        Public LOOP_2_MANUAL_LL_SCALE As stRegisterList = New stRegisterList("loop_2_manual_ll_scale", 123, 4, 2)
        Public LOOP_2_RLL As stRegisterList = New stRegisterList("loop_2_rll", 245, 3, 5)
        Public LOOP_2_RLL_OVERRIDE As stRegisterList = New stRegisterList("loop_2_rll_override", 245, 2, 1)
        Public LOOP_2_MANUAL_VID As stRegisterList = New stRegisterList("loop_2_manual_vid", 124, 0, 8)
        Public LOOP_2_MANUAL_TYPE As stRegisterList = New stRegisterList("loop_2_manual_type", 123, 7, 1)
        Public LOOP_2_MANUAL_PS As stRegisterList = New stRegisterList("loop_2_manual_ps", 132, 6, 2)
        Public LOOP_2_PS_OVERRIDE As stRegisterList = New stRegisterList("loop_2_ps_override", 132, 5, 1)
        Public LOOP_2_CONFIG_CHIP_ENABLE As stRegisterList = New stRegisterList("loop_2_config_chip_enable", 132, 2, 2)
        Public LOOP_2_VMAX As stRegisterList = New stRegisterList("loop_2_vmax", 67, 4, 4)
        Public VMAX_LOCK As stRegisterList = New stRegisterList("vmax_lock", 230, 5, 1)
        ''' <summary>
        ''' Address 116 is split between the user DAC trims: COARSE at 0–4 and FINE at 4–8.
        ''' </summary>
        Public LOOP_1_USER_DAC_COARSE_TRIM As stRegisterList = New stRegisterList("loop_1_user_dac_coarse_trim", 116, 0, 4)
        Public LOOP_1_CURRENT_OFFSET As stRegisterList = New stRegisterList("loop_1_current_offset", 65, 3, 5)
        ''' <summary>
        ''' LOOP_1_DUTYC_ADJ spans 4–8 of 42, beside VGD_MIN (0, 4). LOOP_2_DUTYC_ADJ spans 0–4 of
        ''' 48, where DELAY_MODE (4) and ENABLE_DELAY_TIME (5, 3) fill the rest.
        ''' </summary>
        Public LOOP_1_DUTYC_ADJ As stRegisterList = New stRegisterList("loop_1_dutyc_adj", 42, 4, 4)
        Public LOOP_1_USER_DAC_FINE_TRIM As stRegisterList = New stRegisterList("loop_1_user_dac_fine_trim", 116, 4, 4)
        ''' <summary>
        ''' The IIN offsets split 106 for loop 1 and 107 for loop 2, with the fixed offset in the
        ''' lower half.
        ''' </summary>
        Public LOOP_1_IIN_FIXED_OFFSET As stRegisterList = New stRegisterList("loop_1_iin_fixed_offset", 106, 0, 4)
        Public LOOP_1_IIN_PER_PHASE_OFFSET As stRegisterList = New stRegisterList("loop_1_iin_per_phase_offset", 106, 4, 4)
        Public LOOP_1_TEMP_OFFSET As stRegisterList = New stRegisterList("loop_1_temp_offset", 79, 2, 6)
        Public LOOP_1_VOUT_OFFSET As stRegisterList = New stRegisterList("loop_1_vout_offset", 110, 0, 8)
        Public LOOP_1_VID_OFFSET As stRegisterList = New stRegisterList("loop_1_vid_offset", 47, 0, 4)
        Public LOOP_2_CURRENT_OFFSET As stRegisterList = New stRegisterList("loop_2_current_offset", 66, 3, 5)
        Public LOOP_2_DUTYC_ADJ As stRegisterList = New stRegisterList("loop_2_dutyc_adj", 48, 0, 4)
        Public LOOP_2_IIN_FIXED_OFFSET As stRegisterList = New stRegisterList("loop_2_iin_fixed_offset", 107, 0, 4)
        Public LOOP_2_IIN_PER_PHASE_OFFSET As stRegisterList = New stRegisterList("loop_2_iin_per_phase_offset", 107, 4, 4)
        Public LOOP_2_TEMP_OFFSET As stRegisterList = New stRegisterList("loop_2_temp_offset", 80, 2, 6)
        Public LOOP_2_VOUT_OFFSET As stRegisterList = New stRegisterList("loop_2_vout_offset", 111, 0, 8)
        Public LOOP_2_VID_OFFSET As stRegisterList = New stRegisterList("loop_2_vid_offset", 47, 4, 4)
        Public LOOP_1_CURRENT_OFFSET_RESOLUTION As stRegisterList = New stRegisterList("loop_1_current_offset_resolution", 119, 5, 1)
        Public LOOP_1_LOW_PBAL_EN As stRegisterList = New stRegisterList("loop_1_low_pbal_en", 65, 0, 1)
        Public LOOP_2_LOW_PBAL_EN As stRegisterList = New stRegisterList("loop_2_low_pbal_en", 65, 1, 1)
        ''' <summary>
        ''' The eight phase gains use two per address across 38–41. The odd-numbered phase takes 0–4
        ''' and the even one 4–8.
        ''' </summary>
        Public PH1_GAIN As stRegisterList = New stRegisterList("ph1_gain", 38, 0, 4)
        Public PH2_GAIN As stRegisterList = New stRegisterList("ph2_gain", 38, 4, 4)
        Public PH3_GAIN As stRegisterList = New stRegisterList("ph3_gain", 39, 0, 4)
        Public PH4_GAIN As stRegisterList = New stRegisterList("ph4_gain", 39, 4, 4)
        Public PH5_GAIN As stRegisterList = New stRegisterList("ph5_gain", 40, 0, 4)
        Public PH6_GAIN As stRegisterList = New stRegisterList("ph6_gain", 40, 4, 4)
        Public PH7_GAIN As stRegisterList = New stRegisterList("ph7_gain", 41, 0, 4)
        Public PH8_GAIN As stRegisterList = New stRegisterList("ph8_gain", 41, 4, 4)
        ''' <summary>
        ''' The two P_ACTIVE_REGISTER entries at 63 have different widths, 3 for loop 1 and 1 for
        ''' loop 2, matching the widths of the P_ACTIVE_TARGET pair at 169.
        ''' </summary>
        Public LOOP_1_P_ACTIVE_REGISTER As stRegisterList = New stRegisterList("loop_1_p_active_register", 63, 4, 3)
        ''' <summary>
        ''' LOOP_1_PHASE_MULT (0, 2) shares 54 with LOOP_2_KI. LOOP_2_PHASE_MULT shares 90 with
        ''' MIN_PULSE_WIDTH (2, 2) and PSI_PIN_MODE (4, 4).
        ''' </summary>
        Public LOOP_1_PHASE_MULT As stRegisterList = New stRegisterList("loop_1_phase_mult", 54, 0, 2)
        Public LOOP_2_P_ACTIVE_REGISTER As stRegisterList = New stRegisterList("loop_2_p_active_register", 63, 7, 1)
        Public LOOP_2_PHASE_MULT As stRegisterList = New stRegisterList("loop_2_phase_mult", 90, 0, 2)
        ''' <summary>
        ''' KP, KI and KD each span 2–8 of their own address: 49–51 for loop 1 and 53–55 for loop 2.
        ''' The KPOLE pair splits 52 and 56 into halves. The 0–2 spans at 49–55 are taken by
        ''' unrelated entries such as SR_SLOW, PHASE_MULT and SALERT_POLARITY.
        ''' </summary>
        Public LOOP_1_KD As stRegisterList = New stRegisterList("loop_1_kd", 51, 2, 6)
        Public LOOP_1_KI As stRegisterList = New stRegisterList("loop_1_ki", 50, 2, 6)
        Public LOOP_1_KP As stRegisterList = New stRegisterList("loop_1_kp", 49, 2, 6)
        Public LOOP_1_KPOLE1 As stRegisterList = New stRegisterList("loop_1_kpole1", 52, 0, 4)
        Public LOOP_1_KPOLE2 As stRegisterList = New stRegisterList("loop_1_kpole2", 52, 4, 4)
        Public LOOP_2_KD As stRegisterList = New stRegisterList("loop_2_kd", 55, 2, 6)
        Public LOOP_2_KI As stRegisterList = New stRegisterList("loop_2_ki", 54, 2, 6)
        Public LOOP_2_KP As stRegisterList = New stRegisterList("loop_2_kp", 53, 2, 6)
        Public LOOP_2_KPOLE1 As stRegisterList = New stRegisterList("loop_2_kpole1", 56, 0, 4)
        Public LOOP_2_KPOLE2 As stRegisterList = New stRegisterList("loop_2_kpole2", 56, 4, 4)
        Public CHIP_ENABLE_POLARITY As stRegisterList = New stRegisterList("chip_enable_polarity", 94, 3, 1)
        Public SECOND_ENABLE_FROM_PIN As stRegisterList = New stRegisterList("second_enable_from_pin", 80, 1, 1)
        Public MASK_ENABLE_PIN As stRegisterList = New stRegisterList("mask_enable_pin", 94, 5, 1)
        Public PAD_OUTPUT_MODE As stRegisterList = New stRegisterList("pad_output_mode", 64, 6, 2)
        Public PSI_PIN_MODE As stRegisterList = New stRegisterList("psi_pin_mode", 90, 4, 4)
        Public VR_HOT_MODE As stRegisterList = New stRegisterList("vr_hot_mode", 57, 1, 2)
        Public DIODE_HV_DISABLE As stRegisterList = New stRegisterList("diode_hv_disable", 96, 0, 2)
        Public LOOP_1_P_ACTIVE_PSI As stRegisterList = New stRegisterList("loop_1_p_active_psi", 63, 2, 1)
        Public LOOP_1_P_ACTIVE_MIN As stRegisterList = New stRegisterList("loop_1_p_active_min", 63, 3, 1)
        Public LOOP_1_OFF_TIME_ADJ As stRegisterList = New stRegisterList("loop_1_off_time_adj", 78, 0, 4)
        ''' <summary>
        ''' Address 61 holds LOOP_1_DE_THRESH (0, 3), DE_PW (3, 3) and SEQUENCE_MODE (6, 2). Loop
        ''' 1's AUTO_PS_MODE sits at 6 of address 62, beside loop 2's DE entries and loop 2's
        ''' AUTO_PS_MODE at 7.
        ''' </summary>
        Public LOOP_1_AUTO_PS_MODE As stRegisterList = New stRegisterList("loop_1_auto_ps_mode", 62, 6, 1)
        Public LOOP_1_DE_THRESH As stRegisterList = New stRegisterList("loop_1_de_thresh", 61, 0, 3)
        ''' <summary>
        ''' LE_TH splits address 86 into halves, 0–4 for loop 1 and 4–8 for loop 2.
        ''' </summary>
        Public LOOP_1_LE_TH As stRegisterList = New stRegisterList("loop_1_le_th", 86, 0, 4)
        Public LOOP_1_DE_PW As stRegisterList = New stRegisterList("loop_1_de_pw", 61, 3, 3)
        Public LOOP_1_NI_THRESH As stRegisterList = New stRegisterList("loop_1_ni_thresh", 76, 2, 6)
        ''' <summary>
        ''' Addresses 34–37 are filled in half-address steps. LOOP_1_PHASE1_THRESH comes first, then
        ''' loop 1's PHASE2–PHASE7 deltas, then LOOP_2_PHASE1_THRESH in the upper half of 37.
        ''' </summary>
        Public LOOP_1_PHASE1_THRESH As stRegisterList = New stRegisterList("loop_1_phase1_thresh", 34, 0, 4)
        Public LOOP_1_PHASE2_DELTA As stRegisterList = New stRegisterList("loop_1_phase2_delta", 34, 4, 4)
        Public LOOP_1_PHASE3_DELTA As stRegisterList = New stRegisterList("loop_1_phase3_delta", 35, 0, 4)
        Public LOOP_1_PHASE4_DELTA As stRegisterList = New stRegisterList("loop_1_phase4_delta", 35, 4, 4)
        Public LOOP_1_PHASE5_DELTA As stRegisterList = New stRegisterList("loop_1_phase5_delta", 36, 0, 4)
        Public LOOP_1_PHASE6_DELTA As stRegisterList = New stRegisterList("loop_1_phase6_delta", 36, 4, 4)
        Public LOOP_1_PHASE7_DELTA As stRegisterList = New stRegisterList("loop_1_phase7_delta", 37, 0, 4)
        Public LOOP_2_OFF_TIME_ADJ As stRegisterList = New stRegisterList("loop_2_off_time_adj", 78, 4, 4)
        Public LOOP_2_AUTO_PS_MODE As stRegisterList = New stRegisterList("loop_2_auto_ps_mode", 62, 7, 1)
        Public LOOP_2_DE_THRESH As stRegisterList = New stRegisterList("loop_2_de_thresh", 62, 0, 3)
        Public LOOP_2_LE_TH As stRegisterList = New stRegisterList("loop_2_le_th", 86, 4, 4)
        Public LOOP_2_DE_PW As stRegisterList = New stRegisterList("loop_2_de_pw", 62, 3, 3)
        Public LOOP_2_NI_THRESH As stRegisterList = New stRegisterList("loop_2_ni_thresh", 77, 2, 6)
        Public LOOP_2_PHASE1_THRESH As stRegisterList = New stRegisterList("loop_2_phase1_thresh", 37, 4, 4)
        Public PS3_ISENSE_SHUTDOWN_DISABLE As stRegisterList = New stRegisterList("ps3_isense_shutdown_disable", 95, 4, 1)
        Public COMP_PWR_DN_DISABLE As stRegisterList = New stRegisterList("comp_pwr_dn_disable", 135, 2, 1)
        Public PWM_EN_ATS As stRegisterList = New stRegisterList("pwm_en_ats", 64, 3, 1)
        Public LOOP_1_FORCE_OFF_TIME As stRegisterList = New stRegisterList("loop_1_force_off_time", 43, 2, 1)
        ''' <summary>
        ''' MIN_OFF_TIME splits address 118 into halves, 0–4 for loop 1 and 4–8 for loop 2.
        ''' </summary>
        Public LOOP_1_MIN_OFF_TIME As stRegisterList = New stRegisterList("loop_1_min_off_time", 118, 0, 4)
        Public LOOP_1_SW_PERIOD As stRegisterList = New stRegisterList("loop_1_sw_period", 43, 3, 5)
        Public LOOP_2_FORCE_OFF_TIME As stRegisterList = New stRegisterList("loop_2_force_off_time", 43, 0, 1)
        Public LOOP_2_MIN_OFF_TIME As stRegisterList = New stRegisterList("loop_2_min_off_time", 118, 4, 4)
        Public LOOP_2_SW_PERIOD As stRegisterList = New stRegisterList("loop_2_sw_period", 44, 3, 5)
        Public MIN_PULSE_WIDTH As stRegisterList = New stRegisterList("min_pulse_width", 90, 2, 2)
        ''' <summary>
        ''' Address 85 holds four 2-wide entries: WRITE_PROTECT_MODE (0), READ_PROTECT_MODE (2),
        ''' WRITE_PROTECT_SECTION (4) and READ_PROTECT_SECTION (6).
        ''' </summary>
        Public READ_PROTECT_MODE As stRegisterList = New stRegisterList("read_protect_mode", 85, 2, 2)
        Public READ_PROTECT_SECTION As stRegisterList = New stRegisterList("read_protect_section", 85, 6, 2)
        ''' <summary>
        ''' The MSB is declared first but sits at the higher address, with the LSB at 83 and the MSB
        ''' at 84. The try pair follows the same order at 246 and 247.
        ''' </summary>
        Public USR_PASSWORD_MSB As stRegisterList = New stRegisterList("usr_password_msb", 84, 0, 8)
        Public USR_PASSWORD_LSB As stRegisterList = New stRegisterList("usr_password_lsb", 83, 0, 8)
        Public USR_TRY_PASSWORD_MSB As stRegisterList = New stRegisterList("usr_try_password_msb", 247, 0, 8)
        Public USR_TRY_PASSWORD_LSB As stRegisterList = New stRegisterList("usr_try_password_lsb", 246, 0, 8)
        Public WRITE_PROTECT_FOREVER_OVERRIDE As stRegisterList = New stRegisterList("write_protect_forever_override", 226, 2, 1)
        Public WRITE_PROTECT_MODE As stRegisterList = New stRegisterList("write_protect_mode", 85, 0, 2)
        Public WRITE_PROTECT_SECTION As stRegisterList = New stRegisterList("write_protect_section", 85, 4, 2)
        Public ALLOW_VBOOT_TO_0V As stRegisterList = New stRegisterList("allow_vboot_to_0v", 119, 2, 1)
        Public DELAY_MODE As stRegisterList = New stRegisterList("delay_mode", 48, 4, 1)
        Public ENABLE_DELAY_TIME As stRegisterList = New stRegisterList("enable_delay_time", 48, 5, 3)
        ''' <summary>
        ''' VBOOT takes whole addresses, 31 for loop 1 and 32 for loop 2.
        ''' </summary>
        Public LOOP_1_VBOOT As stRegisterList = New stRegisterList("loop_1_vboot", 31, 0, 8)
        Public LOOP_2_VBOOT As stRegisterList = New stRegisterList("loop_2_vboot", 32, 0, 8)
        Public SEQUENCE_MODE As stRegisterList = New stRegisterList("sequence_mode", 61, 6, 2)
        Public NULL_BELOW_200MV As stRegisterList = New stRegisterList("null_below_200mv", 119, 6, 1)
        Public PVID_DELAY_DISABLE As stRegisterList = New stRegisterList("pvid_delay_disable", 119, 4, 1)
        Public VRDY_ON_PVID As stRegisterList = New stRegisterList("vrdy_on_pvid", 119, 3, 1)
        Public CURRENT_REPORT_RESOLUTION As stRegisterList = New stRegisterList("current_report_resolution", 94, 4, 1)
        Public TELEMETRY_BW As stRegisterList = New stRegisterList("telemetry_bw", 114, 5, 3)
        Public VGD_EN_ATS As stRegisterList = New stRegisterList("vgd_en_ats", 114, 4, 1)
        ''' <summary>
        ''' Address 53 holds DELAY_OCP (0), this entry (1) and LOOP_2_KP (2, 6).
        ''' </summary>
        Public VGD_INVERT As stRegisterList = New stRegisterList("vgd_invert", 53, 1, 1)
        Public VGD_MIN As stRegisterList = New stRegisterList("vgd_min", 42, 0, 4)
        ''' <summary>
        ''' R_VGD (0, 3) and LOOP_2_SW_PERIOD (3, 5) fill address 44.
        ''' </summary>
        Public R_VGD As stRegisterList = New stRegisterList("r_vgd", 44, 0, 3)

        'MTP Register Address Breakdown
        '0-23        Trim Registers
        '24-119      Read Write User Registers
        '120-138     Manufacturing Registers
        '144-202     Read Only Registers
        '208-249     Read Write Registers      
        '250-255     User Mode Read Only Registers

        Public MtpTrimStart As Integer = 0
        ''' <summary>
        ''' No entry here uses address 23. The highest trim-range entry, PRODUCT_ID_OTP, is at 22.
        ''' </summary>
        Public MtpTrimEnd As Integer = 22

        ''' <summary>
        ''' The user range opens at 24 with the SVID interface entries and closes at 119 with
        ''' GPR_USR1 and its neighbours.
        ''' </summary>
        Public MtpUserStart As Integer = 24
        Public MtpUserEnd As Integer = 119

        ''' <summary>
        ''' The manufacturing range runs from ADDR_16_MODE's address 120 to ECO_MFR1's address 138.
        ''' Its entries are declared under the read-write heading.
        ''' </summary>
        Public MtpMfrStart As Integer = 120
        Public MtpMfrEnd As Integer = 138

        ''' <summary>
        ''' The range runs from the LOOP_1_SVID address 144 to the CRC-flag address 202. Addresses
        ''' 139–143 fall between this range and the manufacturing range and belong to neither.
        ''' </summary>
        Public MtpReadOnlyStart As Integer = 144
        Public MtpReadOnlyEnd As Integer = 202

        ''' <summary>
        ''' The range runs from OTP_COMMAND at 208 to TRIM_TRY_PASSWORD_MSB at 249. Addresses
        ''' 203–207 lie in no range.
        ''' </summary>
        Public MtpReadWriteStart As Integer = 208
        Public MtpReadWriteEnd As Integer = 249

        ''' <summary>
        ''' These six addresses hold SILICON_VER, PRODUCT_ID, the two MFR_ID entries and the two
        ''' GPR_RO entries.
        ''' </summary>
        Public MtpUserReadOnlyStart As Integer = 250
        Public MtpUserReadOnlyEnd As Integer = 255

        ''' <summary>
        ''' These length fields are initializers that run top to bottom when the instance is built,
        ''' so each must stay below the bounds it reads; moved above them, it would read 0. They are
        ''' worked out once, so changing a bound later through MeldaraB leaves its length as it was.
        ''' This one adds no start address, so it is right only while MtpTrimStart is 0: 22 + 1 = 23
        ''' bytes, addresses 0 through 22.
        ''' </summary>
        Public MtpTrimLength As Integer = MtpTrimEnd + 1
        ''' <summary>
        ''' The count is inclusive: 119 − 24 + 1 = 96 addresses.
        ''' </summary>
        Public MtpUserLength As Integer = MtpUserEnd - MtpUserStart + 1
        ''' <summary>
        ''' The count is inclusive: 138 − 120 + 1 = 19 addresses.
        ''' </summary>
        Public MtpMfrLength As Integer = MtpMfrEnd - MtpMfrStart + 1
        ''' <summary>
        ''' The count is inclusive: 202 − 144 + 1 = 59 addresses.
        ''' </summary>
        Public MtpReadOnlyLength As Integer = MtpReadOnlyEnd - MtpReadOnlyStart + 1
        ''' <summary>
        ''' The count is inclusive: 249 − 208 + 1 = 42 addresses.
        ''' </summary>
        Public MtpReadWriteLength As Integer = MtpReadWriteEnd - MtpReadWriteStart + 1
        ''' <summary>
        ''' The count is inclusive: 255 − 250 + 1 = 6 addresses.
        ''' </summary>
        Public MtpUserReadOnlyLength As Integer = MtpUserReadOnlyEnd - MtpUserReadOnlyStart + 1


    End Class

    ''' <summary>
    ''' A single shared map, created when the module is initialized. Every field is public and
    ''' writable, so a change made through MeldaraB is seen by every caller.
    ''' </summary>
    Public MeldaraB As New MeldaraBRegisterClass

End Module
