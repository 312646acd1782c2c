''' <summary>
''' Holds a register map as plain data: a class whose public fields each build one stRegisterList
''' from a lowercase name, an address between &amp;H00 and &amp;HFF, and two small numbers that the
''' trailing notes read as a lowest bit and a bit width, plus integer bounds that cut the address
''' range into six spans. Many entries share one address and split its eight bits, so the map
''' describes a bit layout rather than one entry per byte. A single shared instance, Meldara,
''' carries all of it, and every field is public and writable, so all callers see the same entries
''' and bounds. The entries and bounds are field initializers that run once, in declaration order,
''' and the span lengths are computed from the bounds at that moment.
''' </summary>
Module MeldaraRegisterList

    ''' <summary>
    ''' The class has no methods; it is only a table. Each entry is created by its initializer when
    ''' the instance is constructed, top to bottom. No field is ReadOnly, so code elsewhere can
    ''' replace an entry or move a bound after construction. The list is grouped in blocks and is
    ''' not sorted by address, so finding what lives at a given address means searching the whole
    ''' list, not scanning a range.
    ''' </summary>
    Public Class MeldaraRegisterClass

        ''' <summary>
        ''' Each entry passes four values: a name string matching the field, an address, then two
        ''' counts. The note "4..7" on this line implies the third value is the lowest bit and the
        ''' fourth is the width, so (4, 4) covers bits 4 through 7. Under that reading a field value
        ''' of 5 appears in the byte as 5 × 16 = &amp;H50 under the mask &amp;HF0. In all the
        ''' entries here, lowest bit plus width stays at or below 8, so no field crosses into the
        ''' next address.
        ''' </summary>
        Public ADC_SADDR_1 As New stRegisterList("adc_saddr_1", &HB6, 4, 4)      'adc_saddr_1 4..7
        ''' <summary>
        ''' ADC_SADDR_2 takes bits 0..3 of the same byte &amp;HB6, so the two entries fill all eight
        ''' bits between them; updating one half has to keep the other half's four bits as they
        ''' were.
        ''' </summary>
        Public ADC_SADDR_2 As New stRegisterList("adc_saddr_2", &HB6, 0, 4)      'adc_saddr_2
        ''' <summary>
        ''' &amp;H93 holds ADC2_RFLAG in bits 0..1, POWER_OK in bit 2, LOOP_1_CHIP_ENABLE in bit 3
        ''' and LOOP_2_CHIP_ENABLE in bit 4, so a whole-byte write to &amp;H93 touches all four
        ''' entries at once.
        ''' </summary>
        Public ADC2_RFLAG As New stRegisterList("adc2_rflag", &H93, 0, 2)        'adc2_rflag
        ''' <summary>
        ''' BG_CC_EN is bit 0 of &amp;HF, and LOOP_2_GM_TRIM takes bits 1..7 of the same byte (1 + 7
        ''' = 8), so the two together cover the byte exactly.
        ''' </summary>
        Public BG_CC_EN As New stRegisterList("bg_cc_en", &HF, 0, 1)            'bg_cc_en
        ''' <summary>
        ''' &amp;HA is split four ways: DEVICE_TYPE in bits 0..2, BG_TS in bits 3..5 (3 + 3 − 1 =
        ''' 5), GPR_TRIM_3 in bit 6 and IS_OUTPUT_NULL_EN in bit 7.
        ''' </summary>
        Public BG_TS As New stRegisterList("bg_ts", &HA, 3, 3)                'bg_ts
        ''' <summary>
        ''' &amp;H3 carries three entries: GPR_TRIM_1 in bit 0, BGAP_DECODE in bits 1..2 and
        ''' LOOP_1_VADC_OFFSET in bits 3..7. The address lies inside the trim span that MtpTrimStart
        ''' and MtpTrimEnd bound, 0 to 22.
        ''' </summary>
        Public BGAP_DECODE As New stRegisterList("bgap_decode", &H3, 1, 2)          'bgap_decode
        Public DEVICE_TYPE As New stRegisterList("device_type", &HA, 0, 3)          'device_type
        ''' <summary>
        ''' Entries given (0, 8) take the whole byte with no shift, so DTB_OUT is simply the value
        ''' at &amp;HAC, from 0 to 255.
        ''' </summary>
        Public DTB_OUT As New stRegisterList("dtb_out", &HAC, 0, 8)           'dtb_out
        ''' <summary>
        ''' GPR_1_RO and GPR_2_RO at &amp;HFE and &amp;HFF are two of the six entries whose notes
        ''' say readonly. Those six sit at &amp;HFA through &amp;HFF, which is exactly the span from
        ''' MtpUserReadOnlyStart to MtpUserReadOnlyEnd, of length 255 − 250 + 1 = 6.
        ''' </summary>
        Public GPR_1_RO As New stRegisterList("gpr_1_ro", &HFE, 0, 8)          'gpr_1_ro  {readonly}
        Public GPR_2_RO As New stRegisterList("gpr_2_ro", &HFF, 0, 8)          'gpr_2_ro  {readonly}
        ''' <summary>
        ''' &amp;HA4 holds GPR_PIN in bit 3, then LOOP_1_EXT_TSEN_NONSTICK (bit 4),
        ''' LOOP_2_EXT_TSEN_NONSTICK (bit 5), LOOP_1_EXT_TSEN_STICKY (bit 6) and
        ''' LOOP_2_EXT_TSEN_STICKY (bit 7), so loop 1 and loop 2 alternate bit by bit in this byte.
        ''' </summary>
        Public GPR_PIN As New stRegisterList("gpr_pin", &HA4, 3, 1)           'gpr_pin
        ''' <summary>
        ''' GPR_TRIM_1 through GPR_TRIM_6 are not at consecutive addresses: &amp;H3, &amp;H9,
        ''' &amp;HA, &amp;HE, &amp;H12 and &amp;H13. The first four are single bits that share a
        ''' byte with other trim entries, and the last two are whole bytes.
        ''' </summary>
        Public GPR_TRIM_1 As New stRegisterList("gpr_trim_1", &H3, 0, 1)           'gpr_trim_1
        Public GPR_TRIM_2 As New stRegisterList("gpr_trim_2", &H9, 0, 1)           'gpr_trim_2
        Public GPR_TRIM_3 As New stRegisterList("gpr_trim_3", &HA, 6, 1)           'gpr_trim_3
        Public GPR_TRIM_4 As New stRegisterList("gpr_trim_4", &HE, 0, 1)           'gpr_trim_4
        Public GPR_TRIM_5 As New stRegisterList("gpr_trim_5", &H12, 0, 8)          'gpr_trim_5
        Public GPR_TRIM_6 As New stRegisterList("gpr_trim_6", &H13, 0, 8)          'gpr_trim_6
        Public IS_OUTPUT_NULL_EN As New stRegisterList("is_output_null_en", &HA, 7, 1)    'is_output_null_en
        ''' <summary>
        ''' &amp;HA9 holds L1_P_ACTIVE_TARGET in bits 2..4 (2 + 3 − 1 = 4), L2_P_ACTIVE_TARGET in
        ''' bit 5, and the LOOP_1 and LOOP_2 VID_DECODE_8 bits at 6 and 7.
        ''' </summary>
        Public L1_P_ACTIVE_TARGET As New stRegisterList("l1_p_active_target", &HA9, 2, 3)    'l1_p_active_target
        Public L2_P_ACTIVE_TARGET As New stRegisterList("l2_p_active_target", &HA9, 5, 1)    'l2_p_active_target
        ''' <summary>
        ''' &amp;HA7 holds RETRY_COUNTER in bits 2..4 and three pass flags above it:
        ''' LOOP_1_AFE_TRIM_PASS at bit 5, LOOP_2_AFE_TRIM_PASS at bit 6 and OSC_TRIM_PASS at bit 7.
        ''' </summary>
        Public LOOP_1_AFE_TRIM_PASS As New stRegisterList("loop_1_afe_trim_pass", &HA7, 5, 1)    'loop_1_afe_trim_pass
        Public LOOP_1_CHIP_ENABLE As New stRegisterList("loop_1_chip_enable", &H93, 3, 1)    'loop_1_chip_enable
        ''' <summary>
        ''' The loop 1 status bytes are at &amp;HC2 (STATUS_WORD_U), &amp;HC3 (STATUS_WORD_L) and
        ''' &amp;HC4 (CML_STATUS_BYTE). Loop 2 repeats the same order three addresses higher, at
        ''' &amp;HC5, &amp;HC6 and &amp;HC7.
        ''' </summary>
        Public LOOP_1_CML_STATUS_BYTE As New stRegisterList("loop_1_cml_status_byte", &HC4, 0, 8)    'loop_1_cml_status_byte
        ''' <summary>
        ''' LOOP_1_COARSE_TRIM (bits 0..1) and LOOP_1_VID_TRIM (bits 2..7) together fill &amp;H4.
        ''' Loop 2 uses the same split one address up, at &amp;H5, so a six-bit VID trim ranges
        ''' 0..63.
        ''' </summary>
        Public LOOP_1_COARSE_TRIM As New stRegisterList("loop_1_coarse_trim", &H4, 0, 2)          'loop_1_coarse_trim
        ''' <summary>
        ''' Many loop 2 entries sit one address above their loop 1 counterpart: CURR_RATIO
        ''' &amp;HAE/&amp;HAF, FAIL_CODE_NONSTICK &amp;HA0/&amp;HA1, FAIL_CODE_STICKY
        ''' &amp;HA2/&amp;HA3, INPUT_I &amp;HB0/&amp;HB1, OUTPUT_CURRENT &amp;H94/&amp;H95, SVID
        ''' &amp;H90/&amp;H91. Not every pair follows this; VADC_OFFSET is &amp;H3 for loop 1 and
        ''' &amp;HD for loop 2, so always look the address up.
        ''' </summary>
        Public LOOP_1_CURR_RATIO As New stRegisterList("loop_1_curr_ratio", &HAE, 0, 8)   'loop_1_curr_ratio
        Public LOOP_1_EXT_TSEN_NONSTICK As New stRegisterList("loop_1_ext_tsen_nonstick", &HA4, 4, 1)   'loop_1_ext_tsen_nonstick
        Public LOOP_1_EXT_TSEN_STICKY As New stRegisterList("loop_1_ext_tsen_sticky", &HA4, 6, 1)    'loop_1_ext_tsen_sticky
        Public LOOP_1_FAIL_CODE_NONSTICK As New stRegisterList("loop_1_fail_code_nonstick", &HA0, 0, 8)   'loop_1_fail_code_nonstick
        Public LOOP_1_FAIL_CODE_STICKY As New stRegisterList("loop_1_fail_code_sticky", &HA2, 0, 8)     'loop_1_fail_code_sticky
        ''' <summary>
        ''' LOOP_1_GM_TRIM in bits 1..7 of &amp;HE shares the byte with GPR_TRIM_4 in bit 0, the
        ''' same split that &amp;HF uses for LOOP_2_GM_TRIM and BG_CC_EN. A seven-bit trim ranges
        ''' 0..127.
        ''' </summary>
        Public LOOP_1_GM_TRIM As New stRegisterList("loop_1_gm_trim", &HE, 1, 7)           'loop_1_gm_trim
        ''' <summary>
        ''' The factory reference codes are at &amp;HB and &amp;HC, inside the trim span. The
        ''' startup reference codes are at &amp;HB7 and &amp;HB8, inside the span from
        ''' MtpReadOnlyStart to MtpReadOnlyEnd (144..201, that is &amp;H90..&amp;HC9).
        ''' </summary>
        Public LOOP_1_I_FACTORY_REF_CODE As New stRegisterList("loop_1_i_factory_ref_code", &HB, 0, 8) 'loop_1_i_factory_ref_code
        Public LOOP_1_I_STARTUP_REF_CODE As New stRegisterList("loop_1_i_startup_ref_code", &HB7, 0, 8) 'loop_1_i_startup_ref_code
        Public LOOP_1_INPUT_I As New stRegisterList("loop_1_input_i", &HB0, 0, 8)       'loop_1_input_i
        ''' <summary>
        ''' Loop 1 has two IS trim bytes, LOOP_1_IS_TRIM_6P2 at &amp;H7 and LOOP_1_IS_TRIM_8P0 at
        ''' &amp;H11, while loop 2 has one LOOP_2_IS_TRIM at &amp;H8. Code that treats both loops
        ''' alike cannot build one field name from the other here.
        ''' </summary>
        Public LOOP_1_IS_TRIM_6P2 As New stRegisterList("loop_1_is_trim_6p2", &H7, 0, 8)     'loop_1_is_trim_6p2
        Public LOOP_1_IS_TRIM_8P0 As New stRegisterList("loop_1_is_trim_8p0", &H11, 0, 8)    'loop_1_is_trim_8p0
        ''' <summary>
        ''' LOOP_1_LL_SCALE uses bits 1..3 of &amp;HC1 and LOOP_2_LL_SCALE uses bits 5..7.
        ''' PXI_CODE_REF_LSB_LOW takes bit 0 of the same byte, so a whole-byte write to &amp;HC1
        ''' affects all three.
        ''' </summary>
        Public LOOP_1_LL_SCALE As New stRegisterList("loop_1_ll_scale", &HC1, 1, 3)       'loop_1_ll_scale
        ''' <summary>
        ''' MAX_COND and MIN_COND are bits 0 and 1 of &amp;HA5 for loop 1 and of &amp;HA6 for loop
        ''' 2. The upper bits carry OTP_TRIM_PTR (&amp;HA5, bits 2..4), OTP_MFR_PTR (&amp;HA5, bits
        ''' 5..7) and OTP_USR_PTR (&amp;HA6, bits 4..7).
        ''' </summary>
        Public LOOP_1_MAX_COND As New stRegisterList("loop_1_max_cond", &HA5, 0, 1)       'loop_1_max_cond
        Public LOOP_1_MIN_COND As New stRegisterList("loop_1_min_cond", &HA5, 1, 1)       'loop_1_min_cond
        Public LOOP_1_OUTPUT_CURRENT As New stRegisterList("loop_1_output_current", &H94, 0, 8) 'loop_1_output_current
        ''' <summary>
        ''' LOOP_1_PS_MODE and LOOP_2_PS_MODE split &amp;H9F into its low and high nibbles. Under
        ''' the bit reading, a whole byte of &amp;H32 means loop 1 mode 2 and loop 2 mode 3 (3 × 16
        ''' + 2 = 50 = &amp;H32).
        ''' </summary>
        Public LOOP_1_PS_MODE As New stRegisterList("loop_1_ps_mode", &H9F, 0, 4)        'loop_1_ps_mode
        ''' <summary>
        ''' The SS_STATE pair splits &amp;HA8 the same way: loop 1 in bits 0..3 and loop 2 in bits
        ''' 4..7.
        ''' </summary>
        Public LOOP_1_SS_STATE As New stRegisterList("loop_1_ss_state", &HA8, 0, 4)       'loop_1_ss_state
        Public LOOP_1_STATUS_WORD_L As New stRegisterList("loop_1_status_word_l", &HC3, 0, 8)   'loop_1_status_word_l
        Public LOOP_1_STATUS_WORD_U As New stRegisterList("loop_1_status_word_u", &HC2, 0, 8)   'loop_1_status_word_u 
        Public LOOP_1_SVID As New stRegisterList("loop_1_svid", &H90, 0, 8)        'loop_1_svid
        ''' <summary>
        ''' LOOP_1_VADC_OFFSET is five bits (3..7) of &amp;H3, so it holds 0..31. LOOP_2_VADC_OFFSET
        ''' uses the same bits of &amp;HD, whose low three bits belong to REG_1P8_TARGET.
        ''' </summary>
        Public LOOP_1_VADC_OFFSET As New stRegisterList("loop_1_vadc_offset", &H3, 3, 5)     'loop_1_vadc_offset
        ''' <summary>
        ''' LOOP_1_VCPU_MSB (&amp;H9A) sits one address before LOOP_1_VCPU_LSB (&amp;H9B), so the
        ''' most significant byte comes first. Joined as MSB × 256 + LSB, bytes &amp;H01 and
        ''' &amp;H2C give 300. Loop 2 has only the single byte LOOP_2_VCPU at &amp;H9C.
        ''' </summary>
        Public LOOP_1_VCPU_LSB As New stRegisterList("loop_1_vcpu_lsb", &H9B, 0, 8)       'loop_1_vcpu_lsb
        Public LOOP_1_VCPU_MSB As New stRegisterList("loop_1_vcpu_msb", &H9A, 0, 8)       'loop_1_vcpu_msb
        ''' <summary>
        ''' LOOP_1_VID_DECODE is the whole byte &amp;HAA, and LOOP_1_VID_DECODE_8 is bit 6 of
        ''' &amp;HA9, giving nine bits between the two addresses. The loop 2 pair is &amp;HAB and
        ''' bit 7 of &amp;HA9.
        ''' </summary>
        Public LOOP_1_VID_DECODE As New stRegisterList("loop_1_vid_decode", &HAA, 0, 8)   'loop_1_vid_decode
        Public LOOP_1_VID_DECODE_8 As New stRegisterList("loop_1_vid_decode_8", &HA9, 6, 1)    'loop_1_vid_decode_8
        Public LOOP_1_VID_TRIM As New stRegisterList("loop_1_vid_trim", &H4, 2, 6)             'loop_1_vid_trim
        Public LOOP_2_AFE_TRIM_PASS As New stRegisterList("loop_2_afe_trim_pass", &HA7, 6, 1)    'loop_2_afe_trim_pass
        Public LOOP_2_CHIP_ENABLE As New stRegisterList("loop_2_chip_enable", &H93, 4, 1)    'loop_2_chip_enable
        Public LOOP_2_CML_STATUS_BYTE As New stRegisterList("loop_2_cml_status_byte", &HC7, 0, 8)    'loop_2_cml_status_byte
        Public LOOP_2_COARSE_TRIM As New stRegisterList("loop_2_coarse_trim", &H5, 0, 2)          'loop_2_coarse_trim
        Public LOOP_2_CURR_RATIO As New stRegisterList("loop_2_curr_ratio", &HAF, 0, 8)   'loop_2_curr_ratio
        Public LOOP_2_EXT_TSEN_NONSTICK As New stRegisterList("loop_2_ext_tsen_nonstick", &HA4, 5, 1)   'loop_2_ext_tsen_nonstick
        Public LOOP_2_EXT_TSEN_STICKY As New stRegisterList("loop_2_ext_tsen_sticky", &HA4, 7, 1)    'loop_2_ext_tsen_sticky
        Public LOOP_2_FAIL_CODE_NONSTICK As New stRegisterList("loop_2_fail_code_nonstick", &HA1, 0, 8)   'loop_2_fail_code_nonstick
        Public LOOP_2_FAIL_CODE_STICKY As New stRegisterList("loop_2_fail_code_sticky", &HA3, 0, 8)     'loop_2_fail_code_sticky
        Public LOOP_2_GM_TRIM As New stRegisterList("loop_2_gm_trim", &HF, 1, 7)           'loop_2_gm_trim
        Public LOOP_2_I_FACTORY_REF_CODE As New stRegisterList("loop_2_i_factory_ref_code", &HC, 0, 8) 'loop_2_i_factory_ref_code
        Public LOOP_2_I_STARTUP_REF_CODE As New stRegisterList("loop_2_i_startup_ref_code", &HB8, 0, 8) 'loop_2_i_startup_ref_code
        Public LOOP_2_INPUT_I As New stRegisterList("loop_2_input_i", &HB1, 0, 8)       'loop_2_input_i
        Public LOOP_2_IS_TRIM As New stRegisterList("loop_2_is_trim", &H8, 0, 8)       'loop_2_is_trim
        Public LOOP_2_LL_SCALE As New stRegisterList("loop_2_ll_scale", &HC1, 5, 3)       'loop_2_ll_scale
        Public LOOP_2_MAX_COND As New stRegisterList("loop_2_max_cond", &HA6, 0, 1)       'loop_2_max_cond
        Public LOOP_2_MIN_COND As New stRegisterList("loop_2_min_cond", &HA6, 1, 1)       'loop_2_min_cond
        Public LOOP_2_OUTPUT_CURRENT As New stRegisterList("loop_2_output_current", &H95, 0, 8) 'loop_2_output_current
        Public LOOP_2_PS_MODE As New stRegisterList("loop_2_ps_mode", &H9F, 4, 4)        'loop_2_ps_mode
        Public LOOP_2_SS_STATE As New stRegisterList("loop_2_ss_state", &HA8, 4, 4)       'loop_2_ss_state
        Public LOOP_2_STATUS_WORD_L As New stRegisterList("loop_2_status_word_l", &HC6, 0, 8)   'loop_2_status_word_l
        Public LOOP_2_STATUS_WORD_U As New stRegisterList("loop_2_status_word_u", &HC5, 0, 8)   'loop_2_status_word_u 
        Public LOOP_2_SVID As New stRegisterList("loop_2_svid", &H91, 0, 8)             'loop_2_svid
        Public LOOP_2_VADC_OFFSET As New stRegisterList("loop_2_vadc_offset", &HD, 3, 5)     'loop_2_vadc_offset
        Public LOOP_2_VCPU As New stRegisterList("loop_2_vcpu", &H9C, 0, 8)            'loop_2_vcpu
        Public LOOP_2_VID_DECODE As New stRegisterList("loop_2_vid_decode", &HAB, 0, 8)   'loop_2_vid_decode
        Public LOOP_2_VID_DECODE_8 As New stRegisterList("loop_2_vid_decode_8", &HA9, 7, 1)    'loop_2_vid_decode_8
        Public LOOP_2_VID_TRIM As New stRegisterList("loop_2_vid_trim", &H5, 2, 6)      'loop_2_vid_trim
        ''' <summary>
        ''' &amp;HC9 holds OTP_STATE in bits 0..4 (0..31) and three flags above it: TRIM_CRC_FLAG in
        ''' bit 5, USR_CRC_FLAG in bit 6 and MFR_CRC_FLAG in bit 7. &amp;HC9 is 201, the last
        ''' address of the span that ends at MtpReadOnlyEnd.
        ''' </summary>
        Public MFR_CRC_FLAG As New stRegisterList("mfr_crc_flag", &HC9, 7, 1)          'mfr_crc_flag	
        Public MFR_ID_MAJ As New stRegisterList("mfr_id_maj", &HFC, 0, 8)             'mfr_id_maj   {readonly}    
        Public MFR_ID_MIN As New stRegisterList("mfr_id_min", &HFD, 0, 8)             'mfr_id_min   {readonly}    
        Public MINMAX_VAL As New stRegisterList("minmax_val", &HC8, 0, 8)             'minmax_val
        ''' <summary>
        ''' MISC_ADC_OFFSET takes bits 1..7 of &amp;H9, leaving bit 0 to GPR_TRIM_2. MISC_ADC_SC is
        ''' the whole byte at &amp;H6.
        ''' </summary>
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", &H9, 1, 7)               'adc_offset
        Public MISC_ADC_SC As New stRegisterList("misc_adc_sc", &H6, 0, 8)                      'adc_sc
        ''' <summary>
        ''' &amp;H0, &amp;H1 and &amp;H2 are whole-byte entries at the very start of the trim span,
        ''' whose first address MtpTrimStart is 0.
        ''' </summary>
        Public NVM_LOOP_1_AFE_TRIM As New stRegisterList("nvm_loop_1_afe_trim", &H1, 0, 8)      'nvm_loop_1_afe_trim
        Public NVM_LOOP_2_AFE_TRIM As New stRegisterList("nvm_loop_2_afe_trim", &H2, 0, 8)      'nvm_loop_2_afe_trim
        Public NVM_OSC_TRIM As New stRegisterList("nvm_osc_trim", &H0, 0, 8)                   'nvm_osc_trim
        Public OSC_TRIM_PASS As New stRegisterList("osc_trim_pass", &HA7, 7, 1)              'osc_trim_pass
        Public OTP_MFR_PTR As New stRegisterList("otp_mfr_ptr", &HA5, 5, 3)               'otp_mfr_ptr
        Public OTP_STATE As New stRegisterList("otp_state", &HC9, 0, 5)                'otp_state
        Public OTP_TRIM_PTR As New stRegisterList("otp_trim_ptr", &HA5, 2, 3)               'otp_trim_ptr
        Public OTP_USR_PTR As New stRegisterList("otp_usr_ptr", &HA6, 4, 4)              'otp_usr_ptr
        Public PI_FAULT As New stRegisterList("pi_fault", &HB5, 0, 8)                    'pi_fault
        Public PIN_VALUE As New stRegisterList("pin_value", &HAD, 0, 8)                   'pin_value
        Public POWER_OK As New stRegisterList("power_ok", &H93, 2, 1)                   'power_ok
        Public PREC_RES_TRIM As New stRegisterList("prec_res_trim", &H10, 0, 8)            'prec_res_trim
        Public PRODUCT_ID As New stRegisterList("product_id", &HFB, 0, 8)              'product_id   {readonly}
        ''' <summary>
        ''' PRODUCT_ID_OTP at &amp;H16 (22) is the last address of the trim span, since MtpTrimEnd
        ''' is 22. PRODUCT_ID itself is at &amp;HFB, inside the user read-only span.
        ''' </summary>
        Public PRODUCT_ID_OTP As New stRegisterList("product_id_otp", &H16, 0, 8)              'product_id_otp 
        ''' <summary>
        ''' PXI_ADJ_CNT takes bits 1..7 of &amp;HBF, so it holds 0..127.
        ''' </summary>
        Public PXI_ADJ_CNT As New stRegisterList("pxi_adj_cnt", &HBF, 1, 7)                  'pxi_adj_cnt 
        ''' <summary>
        ''' PXI_CODE_REF_LSB_HIGH is the whole byte &amp;HC0, and PXI_CODE_REF_LSB_LOW is one bit,
        ''' bit 0 of &amp;HC1. Together they span 8 + 1 = 9 bits over two adjacent addresses.
        ''' </summary>
        Public PXI_CODE_REF_LSB_HIGH As New stRegisterList("pxi_code_ref_lsb_high", &HC0, 0, 8)  'pxi_code_ref_lsb_high
        Public PXI_CODE_REF_LSB_LOW As New stRegisterList("pxi_code_ref_lsb_low", &HC1, 0, 1)   'pxi_code_ref_lsb_low
        Public PXI_FILT As New stRegisterList("pxi_filt", &H92, 0, 8)                    'pxi_filt
        Public REG_1P8_TARGET As New stRegisterList("reg_1p8_target", &HD, 0, 3)              'reg_1p8_target
        Public RETRY_COUNTER As New stRegisterList("retry_counter", &HA7, 2, 3)             'retry_counter
        ''' <summary>
        ''' RO_FPGA1..RO_FPGA4 are consecutive whole bytes from &amp;HBB to &amp;HBE in the
        ''' read-only span.
        ''' </summary>
        Public RO_FPGA1 As New stRegisterList("ro_fpga1", &HBB, 0, 8)                   'ro_fpga1
        Public RO_FPGA2 As New stRegisterList("ro_fpga2", &HBC, 0, 8)                   'ro_fpga2
        Public RO_FPGA3 As New stRegisterList("ro_fpga3", &HBD, 0, 8)                   'ro_fpga3
        Public RO_FPGA4 As New stRegisterList("ro_fpga4", &HBE, 0, 8)                   'ro_fpga4
        Public SILICON_VER As New stRegisterList("silicon_ver", &HFA, 0, 8)             'silicon_ver   {readonly}
        Public SVID_DATA_IN_BYTE As New stRegisterList("svid_data_in_byte", &HB3, 0, 8)        'svid_data_in_byte
        Public TEMP_BYTE As New stRegisterList("temp_byte", &H9D, 0, 8)               'temp_byte
        Public TEMP2_BYTE As New stRegisterList("temp2_byte", &H9E, 0, 8)              'temp2_byte
        Public TRIM_CRC_FLAG As New stRegisterList("trim_crc_flag", &HC9, 5, 1)         'trim_crc_flag
        ''' <summary>
        ''' TRIM_PASSWORD_LSB (&amp;H14) comes before TRIM_PASSWORD_MSB (&amp;H15), the reverse of
        ''' measured pairs such as LOOP_1_VCPU. The same LSB-first order holds for USR_PASSWORD
        ''' (&amp;H53/&amp;H54), USR_TRY_PASSWORD (&amp;HF6/&amp;HF7) and TRIM_TRY_PASSWORD
        ''' (&amp;HF8/&amp;HF9), so joining code must check which byte is high.
        ''' </summary>
        Public TRIM_PASSWORD_LSB As New stRegisterList("trim_password_lsb", &H14, 0, 8)       'trim_password_lsb
        Public TRIM_PASSWORD_MSB As New stRegisterList("trim_password_msb", &H15, 0, 8)       'trim_password_msb
        Public USR_CRC As New stRegisterList("usr_crc", &HB4, 0, 8)                   'usr_crc
        Public USR_CRC_FLAG As New stRegisterList("usr_crc_flag", &HC9, 6, 1)           'usr_crc_flag
        ''' <summary>
        ''' V12_FILT_MSB is at &amp;HB9 and V12_FILT_LSB at &amp;HBA, MSB first like the VCPU pair.
        ''' Bytes &amp;H0A and &amp;HF0 give &amp;H0AF0 = 2800.
        ''' </summary>
        Public V12_FILT_LSB As New stRegisterList("v12_filt_lsb", &HBA, 0, 8)            'v12_filt_lsb
        Public V12_FILT_MSB As New stRegisterList("v12_filt_msb", &HB9, 0, 8)            'v12_filt_msb
        ''' <summary>
        ''' &amp;HB2 holds VAUX_LOW in bit 5, V12_HIGH in bit 6 and V12_LOW in bit 7.
        ''' </summary>
        Public V12_HIGH As New stRegisterList("v12_high", &HB2, 6, 1)                  'v12_high
        Public V12_LOW As New stRegisterList("v12_low", &HB2, 7, 1)                   'v12_low
        Public V12_SUPPLY As New stRegisterList("v12_supply", &H98, 0, 8)              'v12_supply
        Public V33_SUPPLY As New stRegisterList("v33_supply", &H99, 0, 8)              'v33_supply
        Public VAUX_LOW As New stRegisterList("vaux_low", &HB2, 5, 1)                  'vaux_low
        ''' <summary>
        ''' VAUX_SUPPLY_MSB (&amp;H96) and VAUX_SUPPLY_LSB (&amp;H97) keep the MSB-first order of
        ''' the other measured pairs.
        ''' </summary>
        Public VAUX_SUPPLY_LSB As New stRegisterList("vaux_supply_lsb", &H97, 0, 8)       'vaux_supply_lsb
        Public VAUX_SUPPLY_MSB As New stRegisterList("vaux_supply_msb", &H96, 0, 8)       'vaux_supply_msb
        ''' <summary>
        ''' From here the entries fall mostly in the user span (&amp;H18..&amp;H76), the mfr span
        ''' (&amp;H78..&amp;H8A) and the read-write span (&amp;HD0..&amp;HF9), mixed together.
        ''' &amp;H61 holds ALWAYS_DECAY_DOWN in bit 0, APPLICATION_MODE in bit 1, INTERFACE_MODE in
        ''' bit 2 and LOOP_1_ISCALE_MSB in bits 3..7, filling the byte.
        ''' </summary>
        Public ALWAYS_DECAY_DOWN As New stRegisterList("always_decay_down", &H61, 0, 1)          'always_decay_down
        ''' <summary>
        ''' &amp;H40 is fully used: CHIP_ENABLE_THR at bit 0, LOOP_1_LL_EN at 1, LOOP_2_LL_EN at 2,
        ''' PWM_EN_ATS at 3, AUTO_ALERT at 4, AMD_CMD_MODE at 5 and PAD_OUTPUT_MODE at bits 6..7.
        ''' </summary>
        Public AMD_CMD_MODE As New stRegisterList("amd_cmd_mode", &H40, 5, 1)              'amd_cmd_mode
        Public DELAY_OCP As New stRegisterList("delay_ocp", &H35, 0, 1)                  'delay_ocp
        ''' <summary>
        ''' &amp;H63 mirrors &amp;H61: POPULATED_CHECK_NVM at bit 0, SVI2_MODE at 1, ACK_SUPPORT at
        ''' 2 and LOOP_2_ISCALE_MSB at bits 3..7.
        ''' </summary>
        Public ACK_SUPPORT As New stRegisterList("ack_support", &H63, 2, 1)               'ack_support
        ''' <summary>
        ''' &amp;H86 is fully used: SLOW_END_DVID_ENABLE at bit 0, V3_LPS_DISABLE at 1,
        ''' LOOP_1_PS_OVERRIDE at 2, LOOP_1_MANUAL_PS at 3..4, ENAB_SVI_C_D_PULLUP at 5,
        ''' ENAB_SVI_T_PULLUP at 6 and VAUX_LOW_EN at 7.
        ''' </summary>
        Public ENAB_SVI_C_D_PULLUP As New stRegisterList("enab_svi_c_d_pullup", &H86, 5, 1)  'enab_svi_c_d_pullup
        Public ENAB_SVI_T_PULLUP As New stRegisterList("enab_svi_t_pullup", &H86, 6, 1)    'enab_svi_t_pullup
        ''' <summary>
        ''' GPR_2 at &amp;H76 (118) is the last address of the user span, which ends at MtpUserEnd.
        ''' GPR_1 sits just below it at &amp;H75.
        ''' </summary>
        Public GPR_2 As New stRegisterList("gpr_2", &H76, 0, 8)                       'gpr_2
        ''' <summary>
        ''' The three EN_HALF_DRV_PAD entries are declared in the order 2, 3, 1, but their bits are
        ''' 0, 1 and 2 of &amp;H88 in numeric order. The rest of &amp;H88 is DONT_STOP_DAC (3),
        ''' DVID_ALERT_MODE (4), DONT_RESTART_GAMER_ON_0_V (5), V12_CLEAR_REGISTER_ENABLE (6) and
        ''' EARLY_CLEAR_ENABLE (7).
        ''' </summary>
        Public EN_HALF_DRV_PAD_2 As New stRegisterList("en_half_drv_pad_2", &H88, 1, 1)    'en_half_drv_pad_2
        Public EN_HALF_DRV_PAD_3 As New stRegisterList("en_half_drv_pad_3", &H88, 2, 1)    'en_half_drv_pad_3
        Public EN_HALF_DRV_PAD_1 As New stRegisterList("en_half_drv_pad_1", &H88, 0, 1)    'en_half_drv_pad_1
        ''' <summary>
        ''' &amp;H4B is fully used as two mirrored nibbles: loop 1 VOUT_SCALE, C_COMP_OVP_EN,
        ''' C_COMP_UVP_EN and TSENSE_METHOD at bits 0..3; VID_DECAY_MODE, then loop 2 C_COMP_OVP_EN,
        ''' C_COMP_UVP_EN and TSENSE_METHOD at bits 4..7.
        ''' </summary>
        Public VID_DECAY_MODE As New stRegisterList("vid_decay_mode", &H4B, 4, 1)          'vid_decay_mode
        Public INTERFACE_MODE As New stRegisterList("interface_mode", &H61, 2, 1)          'interface_mode
        Public SVI2_MODE As New stRegisterList("svi2_mode", &H63, 1, 1)                'svi2_mode
        ''' <summary>
        ''' &amp;H5B holds LOOP_1_P_BOOST in bits 0..4 and LOOP_1_FC_SLOPE_TH in bits 5..7, and
        ''' &amp;H5C does the same for loop 2. A whole byte of &amp;HA3 (163) splits into slope 163
        ''' \ 32 = 5 and boost 163 mod 32 = 3.
        ''' </summary>
        Public LOOP_1_FC_SLOPE_TH As New stRegisterList("loop_1_fc_slope_th", &H5B, 5, 3)        'loop_1_fc_slope_th
        ''' <summary>
        ''' D_BOOST shares &amp;H5D, loop 1 in the low nibble and loop 2 in the high nibble, so each
        ''' ranges 0..15.
        ''' </summary>
        Public LOOP_1_D_BOOST As New stRegisterList("loop_1_d_boost", &H5D, 0, 4)             'loop_1_d_boost
        ''' <summary>
        ''' &amp;H5F is PVID_THR (0), VAUX_EN (1), SECOND_TSEN_EN_REG (2), LOOP_1_DIODE_BRAKE (3),
        ''' PS3_ISENSE_SHUTDOWN_DISABLE (4) and LOOP_1_FC_SHAPE (5..7). &amp;H60 is DIODE_HV_DISABLE
        ''' (0..1), DIG_REG_CLAMP_DISABLE (2), LOOP_2_DIODE_BRAKE (3), DECAY_ALERT_MODE (4) and
        ''' LOOP_2_FC_SHAPE (5..7).
        ''' </summary>
        Public LOOP_1_DIODE_BRAKE As New stRegisterList("loop_1_diode_brake", &H5F, 3, 1)           'loop_1_diode_brake
        ''' <summary>
        ''' &amp;H3F is fully used: the two TRUNC_EN bits at 0 and 1, LOOP_1_P_ACTIVE_PSI at 2,
        ''' LOOP_1_P_ACTIVE_MIN at 3, LOOP_1_P_ACTIVE_REGISTER at 4..6 and LOOP_2_P_ACTIVE_REGISTER
        ''' at bit 7 alone. The two active-register fields therefore differ in width: 3 bits against
        ''' 1.
        ''' </summary>
        Public LOOP_1_TRUNC_EN As New stRegisterList("loop_1_trunc_en", &H3F, 0, 1)            'loop_1_trunc_en
        ''' <summary>
        ''' ERR_LTH splits &amp;H58 and FC_HTH splits &amp;H59, loop 1 low nibble and loop 2 high
        ''' nibble in each.
        ''' </summary>
        Public LOOP_1_ERR_LTH As New stRegisterList("loop_1_err_lth", &H58, 0, 4)          'loop_1_err_lth
        Public LOOP_1_P_BOOST As New stRegisterList("loop_1_p_boost", &H5B, 0, 5)         'loop_1_p_boost
        Public LOOP_1_FC_SHAPE As New stRegisterList("loop_1_fc_shape", &H5F, 5, 3)          'loop_1_fc_shape
        Public LOOP_1_FC_HTH As New stRegisterList("loop_1_fc_hth", &H59, 0, 4)            'loop_1_fc_hth
        ''' <summary>
        ''' &amp;H57 holds two mirrored nibbles: LOOP_1_HALF_Q at bit 0 with LOOP_1_V_LIFT_ERR_TH at
        ''' 1..3, and LOOP_2_HALF_Q at bit 4 with LOOP_2_V_LIFT_ERR_TH at 5..7.
        ''' </summary>
        Public LOOP_1_V_LIFT_ERR_TH As New stRegisterList("loop_1_v_lift_err_th", &H57, 1, 3)      'loop_1_v_lift_err_th===???SAME AS IMON FILTER???==
        Public LOOP_2_FC_SLOPE_TH As New stRegisterList("loop_2_fc_slope_th", &H5C, 5, 3)          'loop_2_fc_slope_th
        Public LOOP_2_D_BOOST As New stRegisterList("loop_2_d_boost", &H5D, 4, 4)             'loop_2_d_boost
        Public LOOP_2_DIODE_BRAKE As New stRegisterList("loop_2_diode_brake", &H60, 3, 1)           'loop_2_diode_brake
        Public LOOP_2_TRUNC_EN As New stRegisterList("loop_2_trunc_en", &H3F, 1, 1)             'loop_2_trunc_en
        Public LOOP_2_ERR_LTH As New stRegisterList("loop_2_err_lth", &H58, 4, 4)            'loop_2_err_lth
        Public LOOP_2_P_BOOST As New stRegisterList("loop_2_p_boost", &H5C, 0, 5)            'loop_2_p_boost
        Public LOOP_2_FC_SHAPE As New stRegisterList("loop_2_fc_shape", &H60, 5, 3)              'loop_2_fc_shape
        Public LOOP_2_FC_HTH As New stRegisterList("loop_2_fc_hth", &H59, 4, 4)                'loop_2_fc_hth
        Public LOOP_2_V_LIFT_ERR_TH As New stRegisterList("loop_2_v_lift_err_th", &H57, 5, 3)         'loop_2_v_lift_err_th   ===???SAME AS IMON FILTER????===
        Public APPLICATION_MODE As New stRegisterList("application_mode", &H61, 1, 1)          'application_mode
        Public POPULATED_CHECK_NVM As New stRegisterList("populated_check_nvm", &H63, 0, 1)        'populated_check_nvm
        Public CHIP_ENABLE_THR As New stRegisterList("chip_enable_thr", &H40, 0, 1)           'chip_enable_thr
        ''' <summary>
        ''' &amp;H1C is SURGE_CURRENT_LIMIT at bit 0, DEVICE_PERSONALITIES at 1..2 and
        ''' LOOPS_CONFIGURATION at 3..7. Under the bit reading, a LOOPS_CONFIGURATION of 9 appears
        ''' as 9 × 8 = 72 = &amp;H48.
        ''' </summary>
        Public DEVICE_PERSONALITIES As New stRegisterList("device_personalities", &H1C, 1, 2)          'device_personalities
        Public DIG_REG_CLAMP_DISABLE As New stRegisterList("dig_reg_clamp_disable", &H60, 2, 1)     'dig_reg_clamp_disable
        Public DONT_STOP_DAC As New stRegisterList("dont_stop_dac", &H88, 3, 1)              'dont_stop_dac 
        Public EN_COMP_FULL_BIAS As New stRegisterList("en_comp_full_bias", &H4F, 1, 1)          'en_comp_full_bias
        Public LOOP_1_HALF_Q As New stRegisterList("loop_1_half_q", &H57, 0, 1)             'loop_1_half_q
        Public LOOP_1_VOUT_SCALE As New stRegisterList("loop_1_vout_scale", &H4B, 0, 1)          'loop_1_vout_scale
        Public LOOP_2_HALF_Q As New stRegisterList("loop_2_half_q", &H57, 4, 1)             'loop_2_half_q
        Public LOOPS_CONFIGURATION As New stRegisterList("loops_configuration", &H1C, 3, 5)         'loops_configuration 3..7
        ''' <summary>
        ''' &amp;H85 is fully used: GPR_MFR6 (0..2), CFP_EN (3), FIX_OVP_THRESH (4..5), SCALE_SPEED
        ''' (6) and DISABLE_PS_IN_DVID (7).
        ''' </summary>
        Public SCALE_SPEED As New stRegisterList("scale_speed", &H85, 6, 1)               'scale_speed
        ''' <summary>
        ''' Each loop's ISCALE is a whole LSB byte (&amp;H62, &amp;H64) plus a five-bit MSB (bits
        ''' 3..7 of &amp;H61, &amp;H63). Joined as MSB × 256 + LSB, the largest value is 31 × 256 +
        ''' 255 = 8191.
        ''' </summary>
        Public LOOP_1_ISCALE_LSB As New stRegisterList("loop_1_iscale_lsb", &H62, 0, 8)         'loop_1_iscale_lsb
        ''' <summary>
        ''' &amp;H51 holds LOOP_1_I_GAIN (0..1), AVP_EN_4UVP_LOOP_1 (2) and LOOP_1_SLOW_IPH_MAX
        ''' (3..7), and &amp;H52 repeats that layout for loop 2.
        ''' </summary>
        Public LOOP_1_I_GAIN As New stRegisterList("loop_1_i_gain", &H51, 0, 2)             'loop_1_i_gain
        Public LOOP_2_ISCALE_LSB As New stRegisterList("loop_2_iscale_lsb", &H64, 0, 8)         'loop_2_iscale_lsb
        Public LOOP_2_I_GAIN As New stRegisterList("loop_2_i_gain", &H52, 0, 2)             'loop_2_i_gain
        Public LOOP_1_ISCALE_MSB As New stRegisterList("loop_1_iscale_msb", &H61, 3, 5)         'loop_1_iscale_msb
        Public LOOP_2_ISCALE_MSB As New stRegisterList("loop_2_iscale_msb", &H63, 3, 5)         'loop_2_iscale_msb
        ''' <summary>
        ''' &amp;H78 (120) is the first address of the mfr span, MtpMfrStart. It is fully used:
        ''' ADDR_16_MODE (0), PI_FAULT_EN (1..2), the two GPU DVID_SPEED bits (3, 4), the two
        ''' GPU_START_DVID bits (5, 6) and CS_AAF_CK_RATE (7).
        ''' </summary>
        Public ADDR_16_MODE As New stRegisterList("addr_16_mode", &H78, 0, 1)             'addr_16_mode
        ''' <summary>
        ''' &amp;HD8 is ANALOG_TB_EN at bit 0, ANALOG_MUX_SEL at 1..2 and ANALOG_TB_SEL at 3..7, so
        ''' the selector ranges 0..31. ANALOG_TEST_CTRL_A..C follow at &amp;HDB..&amp;HDD.
        ''' </summary>
        Public ANALOG_MUX_SEL As New stRegisterList("analog_mux_sel", &HD8, 1, 2)          'analog_mux_sel
        Public ANALOG_TB_EN As New stRegisterList("analog_tb_en", &HD8, 0, 1)              'analog_tb_en
        Public ANALOG_TB_SEL As New stRegisterList("analog_tb_sel", &HD8, 3, 5)          'analog_tb_sel
        Public ANALOG_TEST_CTRL_A As New stRegisterList("analog_test_ctrl_a", &HDB, 0, 8)      'analog_test_ctrl_a
        Public ANALOG_TEST_CTRL_B As New stRegisterList("analog_test_ctrl_b", &HDC, 0, 8)      'analog_test_ctrl_b
        Public ANALOG_TEST_CTRL_C As New stRegisterList("analog_test_ctrl_c", &HDD, 0, 8)      'analog_test_ctrl_c
        Public AUTO_ALERT As New stRegisterList("auto_alert", &H40, 4, 1)                  'auto_alert
        Public CLEAR_GAMER_WITH_0_V_ENABLE As New stRegisterList("clear_gamer_with_0_v_enable", &H4C, 1, 1)    'clear_gamer_with_0_v_enable
        ''' <summary>
        ''' &amp;HF5 is CLEAR_PHASE_FAULTS (0), the two RLL_OVERRIDE bits (1, 2) and LOOP_2_RLL
        ''' (3..7). &amp;HF4 is OVP_UVP_DELAY (0), the two STOP_FREQ_LOOP bits (1, 2) and LOOP_1_RLL
        ''' (3..7), so each RLL ranges 0..31.
        ''' </summary>
        Public CLEAR_PHASE_FAULTS As New stRegisterList("clear_phase_faults", &HF5, 0, 1)   'clear_phase_faults 
        Public CS_AAF_CK_RATE As New stRegisterList("cs_aaf_ck_rate", &H78, 7, 1)             'cs_aaf_ck_rate 
        ''' <summary>
        ''' &amp;HD3 holds the two VID_DIRECT bits (0, 1), PIN_VDEC_BYPASS (2),
        ''' PIN_VDEC_TRANS_BYPASS (3), CS_AAF_EN_LOOP1 (4), CS_AAF_EN_LOOP2 (5) and VID_PROGRAM_8
        ''' (7).
        ''' </summary>
        Public CS_AAF_EN_LOOP1 As New stRegisterList("cs_aaf_en_loop1", &HD3, 4, 1)           'cs_aaf_en_loop1
        Public CS_AAF_EN_LOOP2 As New stRegisterList("cs_aaf_en_loop2", &HD3, 5, 1)            'cs_aaf_en_loop2
        ''' <summary>
        ''' &amp;HE3 is CURRENT_LIMIT_I in bits 0..2 and MINMAX_SEL in bits 3..7.
        ''' </summary>
        Public CURRENT_LIMIT_I As New stRegisterList("current_limit_i", &HE3, 0, 3)           'current_limit_i
        Public DECAY_ALERT_MODE As New stRegisterList("decay_alert_mode", &H60, 4, 1)          'decay_alert_mode
        ''' <summary>
        ''' DFT_MODE_1 with DFT_VALUE fill &amp;HD6, and DFT_MODE_2 with DFT_OD fill &amp;HD7; in
        ''' each byte the two-bit mode is below the six-bit field.
        ''' </summary>
        Public DFT_MODE_1 As New stRegisterList("dft_mode_1", &HD6, 0, 2)             'dft_mode_1
        Public DFT_MODE_2 As New stRegisterList("dft_mode_2", &HD7, 0, 2)             'dft_mode_2
        Public DFT_OD As New stRegisterList("dft_od", &HD7, 2, 6)                  'dft_od
        Public DFT_VALUE As New stRegisterList("dft_value", &HD6, 2, 6)                'dft_value
        ''' <summary>
        ''' &amp;HD9 holds MINMAX_OUTPUT_I_BW (1), HSADC_EXT_CLK (2), LSADC_EXT_CLK (3), SOFT_RESET
        ''' (4), SCAN_MODE_EN (5), FORCE_OTP_LOADED (6) and DIGITAL_TB_MODE (7).
        ''' </summary>
        Public DIGITAL_TB_MODE As New stRegisterList("digital_tb_mode", &HD9, 7, 1)          'digital_tb_mode
        Public DIGITAL_TB_SEL As New stRegisterList("digital_tb_sel", &HDA, 0, 8)          'digital_tb_sel
        Public DISABLE_PS_IN_DVID As New stRegisterList("disable_ps_in_dvid", &H85, 7, 1)          'disable_ps_in_dvid
        ''' <summary>
        ''' &amp;HE4 is fully used: TURN_ON_SRC_1 (0), TURN_ON_SRC_2 (1), VERR_ADC_RATE (2..3),
        ''' DITHER_CLOCK_RATE (4..6) and DITHER_ENABLE (7).
        ''' </summary>
        Public DITHER_CLOCK_RATE As New stRegisterList("dither_clock_rate", &HE4, 4, 3)    'dither_clock_rate
        Public DITHER_ENABLE As New stRegisterList("dither_enable", &HE4, 7, 1)          'dither_enable
        Public DVID_ALERT_MODE As New stRegisterList("dvid_alert_mode", &H88, 4, 1)          'dvid_alert_mode
        Public EARLY_CLEAR_ENABLE As New stRegisterList("early_clear_enable", &H88, 7, 1)          'early_clear_enable
        ''' <summary>
        ''' ECO_MFR1 at &amp;H8A (138) is the last address of the mfr span, MtpMfrEnd.
        ''' </summary>
        Public ECO_MFR1 As New stRegisterList("eco_mfr1", &H8A, 0, 8)                'eco_mfr1
        ''' <summary>
        ''' The name string passed is "cfp_en", matching the field name, so anything that looks
        ''' entries up by name uses that text, not the words in the trailing note.
        ''' </summary>
        Public CFP_EN As New stRegisterList("cfp_en", &H85, 3, 1)                     'DAC3_code_future_pointer
        ''' <summary>
        ''' &amp;H87 is fully used: ENABLE_SHORT_DETECT (0), PS3_SLOW_CLK_DISABLE (1),
        ''' COMP_PWR_DN_DISABLE (2), GPR_MFR7 (3), V_1P8_PAD (4), DISABLE_VCPU_LOW_ON_START_UP (5),
        ''' HYST_ENABLE (6) and SVID_POWER_STATE_READ_MODE (7).
        ''' </summary>
        Public ENABLE_SHORT_DETECT As New stRegisterList("enable_short_detect", &H87, 0, 1)     'enable_short_detect 
        Public SLOW_END_DVID_ENABLE As New stRegisterList("slow_end_dvid_enable", &H86, 0, 1)    'slow_end_dvid_enable 
        Public FORCE_OTP_LOADED As New stRegisterList("force_otp_loaded", &HD9, 6, 1)          'force_otp_loaded
        Public GET_VADC_OFFSET As New stRegisterList("get_vadc_offset", &HD1, 5, 1)           'get_vadc_offset
        ''' <summary>
        ''' GPR_MFR1 and GPR_MFR2 are bit 6 of &amp;H79 and &amp;H7B. Those bytes share one layout
        ''' per loop: MANUAL_VID_LSB (0), PS_GAMER_ENABLE (1), MANUAL_GAMER_PS (2..3),
        ''' MANUAL_LL_SCALE (4..5) and MANUAL_TYPE (7).
        ''' </summary>
        Public GPR_MFR1 As New stRegisterList("gpr_mfr1", &H79, 6, 1)                     'gpr_mfr1
        Public GPR_MFR2 As New stRegisterList("gpr_mfr2", &H7B, 6, 1)                     'gpr_mfr2
        ''' <summary>
        ''' &amp;H81 is GPR_MFR3 (0..2), LOOP_2_PWM_GEN_CLOCK_EN (3), LEAVE_OTP_CLOCK_EN (4),
        ''' OTP_CLOCK_EN (5), TRIM_CLOCK_EN (6) and LOOP_2_SST_CLOCK_EN (7).
        ''' </summary>
        Public GPR_MFR3 As New stRegisterList("gpr_mfr3", &H81, 0, 3)                     'gpr_mfr3
        ''' <summary>
        ''' GPR_MFR4 and GPR_MFR5 take bits 0..5 of &amp;H82 and &amp;H83. Bits 6 and 7 of those
        ''' bytes hold each loop's LOCK_VID and VR_READY_0V.
        ''' </summary>
        Public GPR_MFR4 As New stRegisterList("gpr_mfr4", &H82, 0, 6)                     'gpr_mfr4
        Public GPR_MFR5 As New stRegisterList("gpr_mfr5", &H83, 0, 6)                     'gpr_mfr5
        Public GPR_MFR6 As New stRegisterList("gpr_mfr6", &H85, 0, 3)                     'gpr_mfr6
        Public GPR_MFR7 As New stRegisterList("gpr_mfr7", &H87, 3, 1)                   'gpr_mfr7
        ''' <summary>
        ''' HIGH_SIZE and LOW_SIZE split &amp;HE5, HIGH in the low nibble and LOW in the high
        ''' nibble, the reverse of what the names might suggest.
        ''' </summary>
        Public HIGH_SIZE As New stRegisterList("high_size", &HE5, 0, 4)                    'high_size
        Public HSADC_EXT_CLK As New stRegisterList("hsadc_ext_clk", &HD9, 2, 1)               'hsadc_ext_clk 
        Public HYST_ENABLE As New stRegisterList("hyst_enable", &H87, 6, 1)              'hysteresys enable
        ''' <summary>
        ''' &amp;HE7 is RW_FPGA_Y in bits 0..6 and IR_LOCK in bit 7. &amp;HE6 is RW_FPGA_X (0..4),
        ''' VMAX_LOCK (5), I2C_LOCK (6) and ADDRESS_LOCK (7).
        ''' </summary>
        Public IR_LOCK As New stRegisterList("ir_lock", &HE7, 7, 1)             'ir_lock
        ''' <summary>
        ''' &amp;HD1 is fully used: OSC_TRIM_EN (0), REF_CLOCK_EN (1), TEST_RST_IS_NULL (2),
        ''' IS_INPUT_NULL (3), IS_OUTPUT_NULL (4), GET_VADC_OFFSET (5) and the two AFE_TRIM_EN bits
        ''' (6, 7).
        ''' </summary>
        Public IS_INPUT_NULL As New stRegisterList("is_input_null", &HD1, 3, 1)          'is_input_null
        Public IS_OUTPUT_NULL As New stRegisterList("is_output_null", &HD1, 4, 1)         'is_output_null
        Public LEAVE_OTP_CLOCK_EN As New stRegisterList("leave_otp_clock_en", &H81, 4, 1)     'leave_otp_clock_en
        Public LOOP_1_MANUAL_GAMER_PS As New stRegisterList("loop_1_manual_gamer_ps", &H79, 2, 2)'loop_1_manual_gamer_ps 
        Public LOOP_1_PS_GAMER_ENABLE As New stRegisterList("loop_1_ps_gamer_enable", &H79, 1, 1)  'loop_1_ps_gamer_enable 
        Public LOOP_1_LOCK_VID As New stRegisterList("loop_1_lock_vid", &H82, 6, 1)          'loop_1_lock_vid
        ''' <summary>
        ''' The two MANUAL_PS fields are in different bytes: loop 1 at bits 3..4 of &amp;H86 and
        ''' loop 2 at bits 6..7 of &amp;H84. PS_OVERRIDE is split the same way, bit 2 of &amp;H86
        ''' against bit 5 of &amp;H84.
        ''' </summary>
        Public LOOP_1_MANUAL_PS As New stRegisterList("loop_1_manual_ps", &H86, 3, 2)    'loop_1_manual_ps 
        Public LOOP_1_VOUTMAX As New stRegisterList("loop_1_VoutMax", &H7F, 0, 8)          'loop_1_VoutMax
        ''' <summary>
        ''' &amp;H1B puts LOOP_2_SVID_LOCAL_ADDR in the low nibble and LOOP_1 in the high nibble,
        ''' the reverse of most loop nibble pairs in this map.
        ''' </summary>
        Public LOOP_1_SVID_LOCAL_ADDR As New stRegisterList("loop_1_svid_local_addr", &H1B, 4, 4)   'loop_1_svid_local_addr
        Public LOOP_1_VR_READY_0V As New stRegisterList("loop_1_vr_ready_0v", &H82, 7, 1)    'loop_1_vr_ready_0v
        Public LOOP_2_MANUAL_GAMER_PS As New stRegisterList("loop_2_manual_gamer_ps", &H7B, 2, 2) 'loop_2_manual_gamer_ps 
        Public LOOP_2_PS_GAMER_ENABLE As New stRegisterList("loop_2_ps_gamer_enable", &H7B, 1, 1)     'loop_2_ps_gamer_enable 
        Public GPU_LOOP_2_DVID_SPEED As New stRegisterList("gpu_loop_2_dvid_speed", &H78, 4, 1)       'gpu_loop_2_dvid_speed 
        Public LOOP_2_LOCK_VID As New stRegisterList("loop_2_lock_vid", &H83, 6, 1)     'loop_2_lock_vid 
        Public LOOP_2_MANUAL_PS As New stRegisterList("loop_2_manual_ps", &H84, 6, 2)     'loop_2_manual_ps 
        Public LOOP_2_VOUTMAX As New stRegisterList("loop_2_VoutMax", &H80, 0, 8)         'loop_2_VoutMax 
        Public LOOP_2_SVID_LOCAL_ADDR As New stRegisterList("loop_2_svid_local_addr", &H1B, 0, 4) 'loop_2_svid_local_addr 
        ''' <summary>
        ''' GPU_MAIN_VID_VALUE_0..3 are consecutive at &amp;H46..&amp;H49, but
        ''' GPU_SECOND_VID_VALUE_0 and _1 are at &amp;H4A and &amp;H69, which are not adjacent.
        ''' </summary>
        Public GPU_SECOND_VID_VALUE_0 As New stRegisterList("gpu_second_vid_value_0", &H4A, 0, 8) 'GPU_second_VID_Val0 
        Public GPU_SECOND_VID_VALUE_1 As New stRegisterList("gpu_second_vid_value_1", &H69, 0, 8) 'GPU_second_VID_Val1 
        Public LOOP_2_VR_READY_0V As New stRegisterList("loop_2_vr_ready_0v", &H83, 7, 1)    'loop_2_vr_ready_0v 
        Public LOOP_1_AFE_TRIM_EN As New stRegisterList("loop_1_afe_trim_en", &HD1, 6, 1)    'loop_1_afe_trim_en
        ''' <summary>
        ''' &amp;HE1 is eight one-bit clear controls, paired loop 1 then loop 2: MFR_STATUS_CLEAR
        ''' (0, 1), TEMP_STATUS_CLEAR (2, 3), STATUS_CLEAR (4, 5) and CLEAR_STICKY_CODES (6, 7).
        ''' </summary>
        Public LOOP_1_CLEAR_STICKY_CODES As New stRegisterList("loop_1_clear_sticky_codes", &HE1, 6, 1) 'loop_1_clear_sticky_codes
        ''' <summary>
        ''' &amp;HE8 is the two FORCE_DC bits (0, 1) with PROG_DC in bits 2..7, so PROG_DC ranges
        ''' 0..63.
        ''' </summary>
        Public LOOP_1_FORCE_DC As New stRegisterList("loop_1_force_dc", &HE8, 0, 1)        'loop_1_force_dc
        ''' <summary>
        ''' &amp;HE2 holds the two FORCE_PWR_GOOD bits (0, 1), WRITE_PROTECT_FOREVER_OVERRIDE (2),
        ''' PREVENT_OTP_READ (4) and PXI_SEL (5..7).
        ''' </summary>
        Public LOOP_1_FORCE_PWR_GOOD As New stRegisterList("loop_1_force_pwr_good", &HE2, 0, 1) 'loop_1_force_pwr_good 
        Public LOOP_1_MFR_STATUS_CLEAR As New stRegisterList("loop_1_mfr_status_clear", &HE1, 0, 1) 'loop_1_mfr_status_clear
        ''' <summary>
        ''' SAMPLE_VALUE splits &amp;H89, loop 1 in the low nibble and loop 2 in the high nibble.
        ''' </summary>
        Public LOOP_1_SAMPLE_VALUE As New stRegisterList("loop_1_sample_value", &H89, 0, 4) 'loop_1_sample_value
        Public LOOP_1_STATUS_CLEAR As New stRegisterList("loop_1_status_clear", &HE1, 4, 1)  'loop_1_status_clear
        Public LOOP_1_STOP_FREQ_LOOP As New stRegisterList("loop_1_stop_freq_loop", &HF4, 1, 1)    'loop_1_stop_freq_loop
        Public LOOP_1_TEMP_STATUS_CLEAR As New stRegisterList("loop_1_temp_status_clear", &HE1, 2, 1) 'loop_1_temp_status_clear
        Public LOOP_1_VID_DIRECT As New stRegisterList("loop_1_vid_direct", &HD3, 0, 1)          'loop_1_vid_direct
        Public LOOP_2_AFE_TRIM_EN As New stRegisterList("loop_2_afe_trim_en", &HD1, 7, 1)           'loop_2_afe_trim_en
        Public LOOP_2_CLEAR_STICKY_CODES As New stRegisterList("loop_2_clear_sticky_codes", &HE1, 7, 1) 'loop_2_clear_sticky_codes
        Public LOOP_2_FORCE_DC As New stRegisterList("loop_2_force_dc", &HE8, 1, 1)          'loop_2_force_dc
        Public LOOP_2_FORCE_PWR_GOOD As New stRegisterList("loop_2_force_pwr_good", &HE2, 1, 1)     'loop_2_force_pwr_good
        Public LOOP_2_MFR_STATUS_CLEAR As New stRegisterList("loop_2_mfr_status_clear", &HE1, 1, 1) 'loop_2_mfr_status_clear
        Public LOOP_2_PWM_GEN_CLOCK_EN As New stRegisterList("loop_2_pwm_gen_clock_en", &H81, 3, 1) 'loop_2_pwm_gen_clock_en
        Public LOOP_2_SAMPLE_VALUE As New stRegisterList("loop_2_sample_value", &H89, 4, 4)      'loop_2_sample_value
        Public LOOP_2_SST_CLOCK_EN As New stRegisterList("loop_2_sst_clock_en", &H81, 7, 1)      'loop_2_sst_clock_en
        Public LOOP_2_STATUS_CLEAR As New stRegisterList("loop_2_status_clear", &HE1, 5, 1)     'loop_2_status_clear
        Public LOOP_2_STOP_FREQ_LOOP As New stRegisterList("loop_2_stop_freq_loop", &HF4, 2, 1)     'loop_2_stop_freq_loop
        Public LOOP_2_TEMP_STATUS_CLEAR As New stRegisterList("loop_2_temp_status_clear", &HE1, 3, 1) 'loop_2_temp_status_clear
        Public LOOP_2_VID_DIRECT As New stRegisterList("loop_2_vid_direct", &HD3, 1, 1)        'loop_2_vid_direct
        ''' <summary>
        ''' &amp;H18 (24) is the first address of the user span, MtpUserStart. It holds
        ''' LOW_POWER_ON_DISABLE at bit 0 and the SVID glitch, skew, filter and TCO fields above it;
        ''' &amp;H19 uses the same layout with MULTI_VR_DEFAULT at bit 0 and the SMB fields.
        ''' </summary>
        Public LOW_POWER_ON_DISABLE As New stRegisterList("low_power_on_disable", &H18, 0, 1)      'low_power_on_disable
        Public LOW_SIZE As New stRegisterList("low_size", &HE5, 4, 4)               'low_size
        Public LSADC_EXT_CLK As New stRegisterList("lsadc_ext_clk", &HD9, 3, 1)       'lsadc_ext_clk 
        Public MINMAX_OUTPUT_I_BW As New stRegisterList("minmax_output_i_bw", &HD9, 1, 1)          'minmax_output_i_bw
        Public MINMAX_SEL As New stRegisterList("minmax_sel", &HE3, 3, 5)                      'minmax_sel
        ''' <summary>
        ''' &amp;HD4 is REDUCE_CLOCK_DTB (0), MISC_ADC_FREEZE (1) and MISC_ADC_SEL (2..7).
        ''' </summary>
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", &HD4, 1, 1)           'misc_adc_freeze
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", &HD4, 2, 6)            'misc_adc_sel 
        Public MULTI_VR_DEFAULT As New stRegisterList("multi_vr_default", &H19, 0, 1)       'multi_vr_default
        Public OSC_TRIM_EN As New stRegisterList("osc_trim_en", &HD1, 0, 1)          	 'osc_trim_en
        Public OTP_CLOCK_EN As New stRegisterList("otp_clock_en", &H81, 5, 1)            'otp_clock_en 
        ''' <summary>
        ''' OTP_COMMAND at &amp;HD0 (208) is the first address of the read-write span,
        ''' MtpReadWriteStart.
        ''' </summary>
        Public OTP_COMMAND As New stRegisterList("otp_command", &HD0, 0, 8)                'otp_command
        Public OTP_CRC_BYTE As New stRegisterList("otp_crc_byte", &HE9, 0, 8)      'otp_crc_byte
        Public OVP_UVP_DELAY As New stRegisterList("ovp_uvp_delay", &HF4, 0, 1)    'ovp_uvp_delay
        Public PAD_OUTPUT_MODE As New stRegisterList("pad_output_mode", &H40, 6, 2)        'pad_output_mode
        Public PIN_VDEC_BYPASS As New stRegisterList("pin_vdec_bypass", &HD3, 2, 1)        'pin_vdec_bypass
        Public PIN_VDEC_TRANS_BYPASS As New stRegisterList("pin_vdec_trans_bypass", &HD3, 3, 1)    'pin_vdec_trans_bypass
        Public ADDRESS_LOCK As New stRegisterList("address_lock", &HE6, 7, 1)           'address_lock
        Public PREVENT_OTP_READ As New stRegisterList("prevent_otp_read", &HE2, 4, 1)    'prevent_otp_read
        Public PROG_DC As New stRegisterList("prog_dc", &HE8, 2, 6)                  'prog_dc
        Public PS3_SLOW_CLK_DISABLE As New stRegisterList("ps3_slow_clk_disable", &H87, 1, 1)     'ps3_slow_clk_disable 
        ''' <summary>
        ''' PWR_DN_LDO is bits 6..7 of &amp;HDE. PWR_DN_A and PWR_DN_B are whole bytes at &amp;HDF
        ''' and &amp;HE0.
        ''' </summary>
        Public PWR_DN_A As New stRegisterList("pwr_dn_a", &HDF, 0, 8)              'pwr_dn_a
        Public PWR_DN_B As New stRegisterList("pwr_dn_b", &HE0, 0, 8)             'pwr_dn_b
        Public PWR_DN_LDO As New stRegisterList("pwr_dn_ldo", &HDE, 6, 2)           'pwr_dn_ldo
        Public PXI_SEL As New stRegisterList("pxi_sel", &HE2, 5, 3)                 'pxi_sel 
        Public REDUCE_CLOCK_DTB As New stRegisterList("reduce_clock_dtb", &HD4, 0, 1)      'reduce_clock_dtb
        Public REF_CLOCK_EN As New stRegisterList("ref_clock_en", &HD1, 1, 1)            'ref_clock_en
        Public RST_IS_NULL As New stRegisterList("rst_is_null", &H84, 4, 1)            'rst_is_null
        Public RW_FPGA_X As New stRegisterList("rw_fpga_x", &HE6, 0, 5)        'rw_fpga_x
        Public RW_FPGA_Y As New stRegisterList("rw_fpga_y", &HE7, 0, 7)        'rw_fpga_y
        ''' <summary>
        ''' RW_FPGA1..RW_FPGA10 occupy consecutive addresses &amp;HEA to &amp;HF3 in suffix order,
        ''' even though RW_FPGA10 is declared right after RW_FPGA1.
        ''' </summary>
        Public RW_FPGA1 As New stRegisterList("rw_fpga1", &HEA, 0, 8)         'rw_fpga1
        Public RW_FPGA10 As New stRegisterList("rw_fpga10", &HF3, 0, 8)       'rw_fpga10
        Public RW_FPGA2 As New stRegisterList("rw_fpga2", &HEB, 0, 8)           'rw_fpga2
        Public RW_FPGA3 As New stRegisterList("rw_fpga3", &HEC, 0, 8)         'rw_fpga3
        Public RW_FPGA4 As New stRegisterList("rw_fpga4", &HED, 0, 8)         'rw_fpga4
        Public RW_FPGA5 As New stRegisterList("rw_fpga5", &HEE, 0, 8)         'rw_fpga5
        Public RW_FPGA6 As New stRegisterList("rw_fpga6", &HEF, 0, 8)           'rw_fpga6
        Public RW_FPGA7 As New stRegisterList("rw_fpga7", &HF0, 0, 8)         'rw_fpga7
        Public RW_FPGA8 As New stRegisterList("rw_fpga8", &HF1, 0, 8)       'rw_fpga8
        Public RW_FPGA9 As New stRegisterList("rw_fpga9", &HF2, 0, 8)         'rw_fpga9
        Public SCAN_MODE_EN As New stRegisterList("scan_mode_en", &HD9, 5, 1)       'scan_mode_en
        Public SOFT_RESET As New stRegisterList("soft_reset", &HD9, 4, 1)           'soft_reset
        ''' <summary>
        ''' &amp;H32 is I2C_TAKE_ADDR_FROM_EXT (0), SVID_TAKE_ADDR_FROM_EXT (1) and LOOP_1_KI
        ''' (2..7), so a KI write has to keep the two low bits.
        ''' </summary>
        Public SVID_TAKE_ADDR_FROM_EXT As New stRegisterList("svid_take_addr_from_ext", &H32, 1, 1) 'svid_take_addr_from_ext
        Public SVID_POWER_STATE_READ_MODE As New stRegisterList("svid_power_state_read_mode", &H87, 7, 1) 'SVID_Power_state_read_mode
        ''' <summary>
        ''' TIMEOUT_VALUE is the whole byte &amp;H7E, in the mfr span.
        ''' </summary>
        Public TIMEOUT_VALUE As New stRegisterList("timeout_value", &H7E, 0, 8)         'timeout_value
        Public TEST_RST_IS_NULL As New stRegisterList("test_rst_is_null", &HD1, 2, 1)          'test_rst_is_null
        Public TRIM_CLOCK_EN As New stRegisterList("trim_clock_en", &H81, 6, 1)          'trim_clock_en 
        ''' <summary>
        ''' TRIM_TRY_PASSWORD_MSB at &amp;HF9 (249) is the last address of the read-write span,
        ''' MtpReadWriteEnd.
        ''' </summary>
        Public TRIM_TRY_PASSWORD_LSB As New stRegisterList("trim_try_password_lsb", &HF8, 0, 8)      'trim_try_password_lsb
        Public TRIM_TRY_PASSWORD_MSB As New stRegisterList("trim_try_password_msb", &HF9, 0, 8)      'trim_try_password_msb
        Public TURN_ON_SRC_1 As New stRegisterList("turn_on_src_1", &HE4, 0, 1)            'turn_on_src_1
        Public TURN_ON_SRC_2 As New stRegisterList("turn_on_src_2", &HE4, 1, 1)            'turn_on_src_2 	
        Public V_1P8_PAD As New stRegisterList("v_1p8_pad", &H87, 4, 1)             'v1p8_pad
        Public V3_LPS_DISABLE As New stRegisterList("v3_lps_disable", &H86, 1, 1)                    'v3_lps_disable
        Public VERR_ADC_RATE As New stRegisterList("verr_adc_rate", &HE4, 2, 2)                'verr_ADC_rate
        Public VID_PROGRAM As New stRegisterList("vid_program", &HD2, 0, 8)        'vid_program
        Public VID_PROGRAM_8 As New stRegisterList("vid_program_8", &HD3, 7, 1)       'vid_program_8
        Public V12_CLEAR_REGISTER_ENABLE As New stRegisterList("v12_clear_register_enable", &H88, 6, 1) 'v12_clear_register_enable 
        Public ENABLE_CLEAR_REGISTER_ENABLE As New stRegisterList("enable_clear_register_enable", &H5E, 6, 1) 'enable_clear_register_enable 
        ''' <summary>
        ''' &amp;H39 is REDUCE_DVID_SPEED_BY_10X (0), VR_HOT_MODE (1..2) and OVTP_THRESH (3..7).
        ''' </summary>
        Public REDUCE_DVID_SPEED_BY_10X As New stRegisterList("reduce_dvid_speed_by_10x", &H39, 0, 1) 'Reduce_DVID_Speed_by_10x
        ''' <summary>
        ''' C_UP is at &amp;H65, below C_DOWN at &amp;H66, although C_DOWN is declared first. Loop 2
        ''' has the same pair seven addresses up, at &amp;H6C and &amp;H6D.
        ''' </summary>
        Public LOOP_1_C_DOWN As New stRegisterList("loop_1_c_down", &H66, 0, 8)            'loop_1_c_down
        Public LOOP_1_C_UP As New stRegisterList("loop_1_c_up", &H65, 0, 8)              'loop_1_c_up
        ''' <summary>
        ''' LL_BW splits &amp;H67 and SR_FAST splits &amp;H68, loop 1 low nibble and loop 2 high
        ''' nibble.
        ''' </summary>
        Public LOOP_1_LL_BW As New stRegisterList("loop_1_ll_bw", &H67, 0, 4)           'loop_1_ll_bw
        Public LOOP_1_SR_FAST As New stRegisterList("loop_1_sr_fast", &H68, 0, 4)          'loop_1_sr_fast
        ''' <summary>
        ''' SR_SLOW is bits 0..1 of &amp;H31 for loop 1 but of &amp;H33 for loop 2. &amp;H33
        ''' otherwise holds LOOP_1_KD, so that byte mixes the two loops.
        ''' </summary>
        Public LOOP_1_SR_SLOW As New stRegisterList("loop_1_sr_slow", &H31, 0, 2)       'loop_1_sr_slow
        Public LOOP_1_GPU_START_DVID As New stRegisterList("loop_1_gpu_start_dvid", &H78, 5, 1)   'loop_1_gpu_start_dvid
        Public LOOP_2_C_DOWN As New stRegisterList("loop_2_c_down", &H6D, 0, 8)            'loop_2_c_down
        Public LOOP_2_C_UP As New stRegisterList("loop_2_c_up", &H6C, 0, 8)              'loop_2_c_up
        Public LOOP_2_LL_BW As New stRegisterList("loop_2_ll_bw", &H67, 4, 4)            'Loop_2_LL_BW 
        Public LOOP_2_SR_FAST As New stRegisterList("loop_2_sr_fast", &H68, 4, 4)         'loop_2_sr_fast
        Public LOOP_2_SR_SLOW As New stRegisterList("loop_2_sr_slow", &H33, 0, 2)       'loop_2_sr_slow
        Public LOOP_2_GPU_START_DVID As New stRegisterList("loop_2_gpu_start_dvid", &H78, 6, 1)   'loop_2_gpu_start_dvid 
        ''' <summary>
        ''' &amp;H7D is eight one-bit enables: V12_HIGH_EN (0), VCPU_LOW_EN (1), OC_EN (2),
        ''' V12_LOW_EN (3), V3_LOW_EN (4), VCPU_HIGH_EN (5), DRIVER_FAULT_EN (6) and OTP_EN (7).
        ''' </summary>
        Public V3_LOW_EN As New stRegisterList("v3_low_en", &H7D, 4, 1)        'v3_low_en
        Public CURRENT_LIMITING_EN As New stRegisterList("current_limiting_en", &H1A, 0, 1) 'current_limiting_en
        Public DISABLE_VCPU_LOW_ON_START_UP As New stRegisterList("disable_vcpu_low_on_start_up", &H87, 5, 1) 'Disable_VCPU_LOW_on_start_up
        Public DRIVER_FAULT_EN As New stRegisterList("driver_fault_en", &H7D, 6, 1)         'driver_fault_en 
        Public OC_EN As New stRegisterList("oc_en", &H7D, 2, 1)           'oc_en
        Public OTP_EN As New stRegisterList("otp_en", &H7D, 7, 1)         'otp_en
        Public PI_FAULT_EN As New stRegisterList("pi_fault_en", &H78, 1, 2)         'pi_fault_en
        Public SURGE_CURRENT_LIMIT As New stRegisterList("surge_current_limit", &H1C, 0, 1)     'surge_current_limit
        Public V12_HIGH_EN As New stRegisterList("v12_high_en", &H7D, 0, 1)         'v12_high_en
        Public V12_LOW_EN As New stRegisterList("v12_low_en", &H7D, 3, 1)           'v12_low_en
        Public VCPU_HIGH_EN As New stRegisterList("vcpu_high_en", &H7D, 5, 1)           'VCPU_HIGH_EN
        Public VCPU_LOW_EN As New stRegisterList("vcpu_low_en", &H7D, 1, 1)          'vcpu_low_en
        ''' <summary>
        ''' &amp;H70 (loop 1) and &amp;H71 (loop 2) each hold eight one-bit masks: OVER_TEMP 0,
        ''' OVER_CURRENT 1, VCPU_HIGH_INT 2, VCPU_LOW 3, V12_LOW 4, V3_LOW 5, PHASE_FAULT 6,
        ''' SLOW_OVER_CURRENT 7.
        ''' </summary>
        Public LOOP_1_V3_LOW_MASK As New stRegisterList("loop_1_v3_low_mask", &H70, 5, 1)         'loop_1_v3_low_mask
        ''' <summary>
        ''' &amp;H72 is fully used: the two EXT_TSEN_MASK bits (0, 1), the two I_CRITICAL_MASK bits
        ''' (2, 3), VGD_EN_ATS (4) and TELEMETRY_BW (5..7).
        ''' </summary>
        Public LOOP_1_EXT_TSEN_MASK As New stRegisterList("loop_1_ext_tsen_mask", &H72, 0, 1)      'loop_1_ext_tsen_mask
        Public LOOP_1_OVER_CURRENT_MASK As New stRegisterList("loop_1_over_current_mask", &H70, 1, 1) 'loop_1_over_current_mask
        ''' <summary>
        ''' LOOP_1_FAULT_MASK covers all of &amp;H70 with (0, 8), on top of the eight single-bit
        ''' masks in that byte. Writing it rewrites all eight; a value of &amp;H02 leaves only the
        ''' OVER_CURRENT bit set. LOOP_2_FAULT_MASK does the same for &amp;H71.
        ''' </summary>
        Public LOOP_1_FAULT_MASK As New stRegisterList("loop_1_fault_mask", &H70, 0, 8)             'loop_1_fault_mask
        Public LOOP_1_I_CRITICAL_MASK As New stRegisterList("loop_1_i_critical_mask", &H72, 2, 1)    'loop_1_i_critical_mask
        Public LOOP_1_OVER_TEMP_MASK As New stRegisterList("loop_1_over_temp_mask", &H70, 0, 1)     'loop_1_over_temp_mask
        Public LOOP_1_PHASE_FAULT_MASK As New stRegisterList("loop_1_phase_fault_mask", &H70, 6, 1) 'loop_1_phase_fault_mask
        Public LOOP_1_SLOW_OVER_CURRENT_MASK As New stRegisterList("loop_1_slow_over_current_mask", &H70, 7, 1) 'loop_1_slow_over_current_mask
        Public LOOP_1_V12_LOW_MASK As New stRegisterList("loop_1_v12_low_mask", &H70, 4, 1)          'loop_1_v12_low_mask 
        Public LOOP_1_VCPU_HIGH_INT_MASK As New stRegisterList("loop_1_vcpu_high_int_mask", &H70, 2, 1)   'loop_1_vcpu_high_int_mask
        Public LOOP_1_VCPU_LOW_MASK As New stRegisterList("loop_1_vcpu_low_mask", &H70, 3, 1)          'loop_1_vcpu_low_mask  
        Public LOOP_2_V3_LOW_MASK As New stRegisterList("loop_2_v3_low_mask", &H71, 5, 1)         'loop_2_v3_low_mask
        Public LOOP_2_EXT_TSEN_MASK As New stRegisterList("loop_2_ext_tsen_mask", &H72, 1, 1)      'loop_2_ext_tsen_mask
        Public LOOP_2_OVER_CURRENT_MASK As New stRegisterList("loop_2_over_current_mask", &H71, 1, 1) 'loop_2_over_current_mask
        Public LOOP_2_FAULT_MASK As New stRegisterList("loop_2_fault_mask", &H71, 0, 8)             'loop_2_fault_mask 
        Public LOOP_2_I_CRITICAL_MASK As New stRegisterList("loop_2_i_critical_mask", &H72, 3, 1)    'loop_2_i_critical_mask
        Public LOOP_2_OVER_TEMP_MASK As New stRegisterList("loop_2_over_temp_mask", &H71, 0, 1)     'loop_2_over_temp_mask
        Public LOOP_2_PHASE_FAULT_MASK As New stRegisterList("loop_2_phase_fault_mask", &H71, 6, 1) 'loop_2_phase_fault_mask
        Public LOOP_2_SLOW_OVER_CURRENT_MASK As New stRegisterList("loop_2_slow_over_current_mask", &H71, 7, 1) 'loop_2_slow_over_current_mask
        Public LOOP_2_V12_LOW_MASK As New stRegisterList("loop_2_v12_low_mask", &H71, 4, 1)          'loop_2_v12_low_mask
        Public LOOP_2_VCPU_HIGH_INT_MASK As New stRegisterList("loop_2_vcpu_high_int_mask", &H71, 2, 1)  'loop_2_vcpu_high_int_mask
        Public LOOP_2_VCPU_LOW_MASK As New stRegisterList("loop_2_vcpu_low_mask", &H71, 3, 1)          'loop_2_vcpu_low_mask
        Public INDIVIDUAL_MODE As New stRegisterList("individual_mode", &H42, 0, 1)           'individual_mode
        ''' <summary>
        ''' LOOP_1_OCP_THR is the whole byte &amp;H3B (0..255), but LOOP_2_OCP_THR is only bits 3..7
        ''' of &amp;H3C (0..31), because bits 0..2 of &amp;H3C hold UVP_THRESH.
        ''' </summary>
        Public LOOP_1_OCP_THR As New stRegisterList("loop_1_ocp_thr", &H3B, 0, 8)           'loop_1_ocp_thr
        Public LOOP_1_ICC_MAX As New stRegisterList("loop_1_icc_max", &H1D, 0, 8)         'loop_1_icc_max
        Public LOOP_1_SLOW_IPH_MAX As New stRegisterList("loop_1_slow_iph_max", &H51, 3, 5)        'loop_1_slow_iph_max
        Public LOOP_2_OCP_THR As New stRegisterList("loop_2_ocp_thr", &H3C, 3, 5)           'loop_2_ocp_thr
        Public LOOP_2_ICC_MAX As New stRegisterList("loop_2_icc_max", &H1E, 0, 8)           'loop_2_icc_max 
        Public LOOP_2_SLOW_IPH_MAX As New stRegisterList("loop_2_slow_iph_max", &H52, 3, 5)        'loop_2_slow_iph_max
        ''' <summary>
        ''' &amp;H3A is TEMP_MAX in bits 0..5 (0..63) and OCP_MODE in bits 6..7.
        ''' </summary>
        Public OCP_MODE As New stRegisterList("ocp_mode", &H3A, 6, 2)                  'ocp_mode
        Public LOOP_1_TSENSE_METHOD As New stRegisterList("loop_1_tsense_method", &H4B, 3, 1)        '(LOOP_1_SRC_MUX_SEL) 'slow_tsense_sel
        Public LOOP_2_TSENSE_METHOD As New stRegisterList("loop_2_tsense_method", &H4B, 7, 1)             'slow_tsense_sel
        Public OVTP_THRESH As New stRegisterList("ovtp_thresh", &H39, 3, 5)              'ovtp_thresh
        Public SECOND_TSEN_EN_REG As New stRegisterList("second_tsen_en_reg", &H5F, 2, 1)      'second_tsen_en_reg 
        Public TEMP_MAX As New stRegisterList("temp_max", &H3A, 0, 6)                    'temp_max
        ''' <summary>
        ''' &amp;H50 is EN_OVP_ON_DISABLE (0), SECOND_ENABLE_FROM_PIN (1) and LOOP_2_TEMP_OFFSET
        ''' (2..7). &amp;H4F is VBOOT_TRANS_ENABLE (0), EN_COMP_FULL_BIAS (1) and LOOP_1_TEMP_OFFSET
        ''' (2..7).
        ''' </summary>
        Public EN_OVP_ON_DISABLE As New stRegisterList("en_ovp_on_disable", &H50, 0, 1)           'en_ovp_on_disable
        Public DISABLE_OV_FROM_GPR As New stRegisterList("disable_ov_from_gpr", &H5E, 7, 1) 'disable_ov_from_gpr
        ''' <summary>
        ''' &amp;H4D is this bit (0), VIN_DIV_MODE (1) and LOOP_2_NI_THRESH (2..7). &amp;H4C is
        ''' I2C_HIGH_SPEED_MODE (0), CLEAR_GAMER_WITH_0_V_ENABLE (1) and LOOP_1_NI_THRESH (2..7).
        ''' </summary>
        Public DISABLE_VCPU_HIGH_WITH_NO_V12 As New stRegisterList("disable_vcpu_high_with_no_v12", &H4D, 0, 1)
        Public FIX_OVP_THRESH As New stRegisterList("fix_ovp_thresh", &H85, 4, 2)                   'Fix_OVP_thresh
        Public LOOP_1_C_COMP_OVP_EN As New stRegisterList("loop_1_c_comp_ovp_en", &H4B, 1, 1)          'loop_1_c_comp_ovp_en
        Public LOOP_2_C_COMP_OVP_EN As New stRegisterList("loop_2_c_comp_ovp_en", &H4B, 5, 1)          'loop_2_c_comp_ovp_en
        ''' <summary>
        ''' &amp;H41 is the two LOW_PBAL_EN bits (0, 1), VCPU_HIGH_RELEASE_EN (2) and
        ''' LOOP_1_CURRENT_OFFSET (3..7). &amp;H42 is INDIVIDUAL_MODE (0), UVP_DEGLITCH (1..2) and
        ''' LOOP_2_CURRENT_OFFSET (3..7).
        ''' </summary>
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", &H41, 2, 1)          'Vcpu_high_release_en
        ''' <summary>
        ''' &amp;H5E is OVP_THRESH (0..2), CHIP_ENABLE_POLARITY (3), CURRENT_REPORT_RESOLUTION (4),
        ''' MASK_ENABLE_PIN (5), ENABLE_CLEAR_REGISTER_ENABLE (6) and DISABLE_OV_FROM_GPR (7).
        ''' </summary>
        Public OVP_THRESH As New stRegisterList("ovp_thresh", &H5E, 0, 3)               'ovp_thresh
        Public LOOP_1_C_COMP_UVP_EN As New stRegisterList("loop_1_c_comp_uvp_en", &H4B, 2, 1)           'loop_1_c_comp_uvp_en 
        Public AVP_EN_4UVP_LOOP_1 As New stRegisterList("avp_en_4uvp_loop_1", &H51, 2, 1)             'AVP_en_4uvp_loop_1
        Public LOOP_2_C_COMP_UVP_EN As New stRegisterList("loop_2_c_comp_uvp_en", &H4B, 6, 1)          'loop_2_c_comp_uvp_en 
        Public AVP_EN_4UVP_LOOP_2 As New stRegisterList("avp_en_4uvp_loop_2", &H52, 2, 1)         'AVP_en_4uvp_loop_2
        Public UVP_DEGLITCH As New stRegisterList("uvp_deglitch", &H42, 1, 2)           'UVP_de_glitch
        Public UVP_THRESH As New stRegisterList("uvp_thresh", &H3C, 0, 3)               'uvp_thresh
        Public VAUX_EN As New stRegisterList("vaux_en", &H5F, 1, 1)               'vaux_en
        Public VAUX_LOW_EN As New stRegisterList("vaux_low_en", &H86, 7, 1)           'vaux_low_en
        Public VIN_DIV_MODE As New stRegisterList("vin_div_mode", &H4D, 1, 1)             'vin_div_4 or div3
        ''' <summary>
        ''' VIN_UV_HTH and VIN_UV_LTH are whole bytes at the adjacent addresses &amp;H44 and
        ''' &amp;H45.
        ''' </summary>
        Public VIN_UV_HTH As New stRegisterList("vin_uv_hth", &H44, 0, 8)             'vin_uv_hth
        Public VIN_UV_LTH As New stRegisterList("vin_uv_lth", &H45, 0, 8)                   'vin_uv_lth
        Public GPR_1 As New stRegisterList("gpr_1", &H75, 0, 8)            'gpr_1
        Public GPU_LOOP_1_DVID_SPEED As New stRegisterList("gpu_loop_1_dvid_speed", &H78, 3, 1)   'gpu_loop_1_dvid_speed:  DVID_spped_same_loop1
        Public GPU_MAIN_VID_VALUE_0 As New stRegisterList("gpu_main_vid_value_0", &H46, 0, 8)  'GPU_main_VID_Val0
        Public GPU_MAIN_VID_VALUE_1 As New stRegisterList("gpu_main_vid_value_1", &H47, 0, 8)   'GPU_main_VID_Val1
        Public GPU_MAIN_VID_VALUE_2 As New stRegisterList("gpu_main_vid_value_2", &H48, 0, 8)     'GPU_main_VID_Val2
        Public GPU_MAIN_VID_VALUE_3 As New stRegisterList("gpu_main_vid_value_3", &H49, 0, 8)      'GPU_main_VID_Val3
        Public PWM_MOVING_AVG_EN As New stRegisterList("pwm_moving_avg_en", &H2B, 1, 1)       'pwm_moving_avg_en
        Public VBOOT_TRANS_ENABLE As New stRegisterList("vboot_trans_enable", &H4F, 0, 1)           'vboot_trans_enable
        Public I2C_LOCK As New stRegisterList("i2c_lock", &HE6, 6, 1)             'i2c_lock
        Public I2C_TAKE_ADDR_FROM_EXT As New stRegisterList("i2c_take_addr_from_ext", &H32, 0, 1)   'i2c_take_addr_from_ext
        ''' <summary>
        ''' I2C_ADDRESS is bits 1..7 of &amp;H1A (0..127), with CURRENT_LIMITING_EN at bit 0. Under
        ''' the bit reading, address &amp;H40 appears in the byte as &amp;H40 × 2 = &amp;H80, with
        ''' the enable bit clear.
        ''' </summary>
        Public I2C_ADDRESS As New stRegisterList("i2c_address", &H1A, 1, 7)      'i2c_address
        Public I2C_HIGH_SPEED_MODE As New stRegisterList("i2c_high_speed_mode", &H4C, 0, 1)        'i2c_high_speed_mode
        Public SALERT_POLARITY As New stRegisterList("salert_polarity", &H37, 0, 2)          'salert_polarity 
        Public LOOP_1_LL_EN As New stRegisterList("loop_1_ll_en", &H40, 1, 1)              'loop_1_ll_en
        Public LOOP_1_RLL_OVERRIDE As New stRegisterList("loop_1_rll_override", &HF5, 1, 1)             'loop_1_RLL_override
        ''' <summary>
        ''' LL_REG is a whole byte per loop (&amp;H2D, &amp;H2E), while LOADLINE_TRIM splits
        ''' &amp;H73 into loop 1 low nibble and loop 2 high nibble.
        ''' </summary>
        Public LOOP_1_LL_REG As New stRegisterList("loop_1_ll_reg", &H2D, 0, 8)          'loop_1_LL_reg
        Public LOOP_1_LOADLINE_TRIM As New stRegisterList("loop_1_loadline_trim", &H73, 0, 4)      'loop_1_loadline_trim
        Public LOOP_2_LL_EN As New stRegisterList("loop_2_ll_en", &H40, 2, 1)           'loop_2_ll_en
        Public LOOP_2_RLL_OVERRIDE As New stRegisterList("loop_2_rll_override", &HF5, 2, 1)     'loop_2_RLL_override
        Public LOOP_2_LL_REG As New stRegisterList("loop_2_ll_reg", &H2E, 0, 8)     'loop_2_LL_reg
        Public LOOP_2_LOADLINE_TRIM As New stRegisterList("loop_2_loadline_trim", &H73, 4, 4)      'loop_2_loadline_trim
        Public DONT_RESTART_GAMER_ON_0_V As New stRegisterList("dont_restart_gamer_on_0_v", &H88, 5, 1)    'dont_restart_gamer_on_0_v
        ''' <summary>
        ''' &amp;H84 is the two CONFIG_CHIP_ENABLE fields (0..1 and 2..3), RST_IS_NULL (4),
        ''' LOOP_2_PS_OVERRIDE (5) and LOOP_2_MANUAL_PS (6..7).
        ''' </summary>
        Public LOOP_1_CONFIG_CHIP_ENABLE As New stRegisterList("loop_1_config_chip_enable", &H84, 0, 2) 'loop_1_config_chip_enable
        Public LOOP_2_CONFIG_CHIP_ENABLE As New stRegisterList("loop_2_config_chip_enable", &H84, 2, 2) 'loop_2_config_chip_enable
        Public LOOP_1_MANUAL_LL_SCALE As New stRegisterList("loop_1_manual_ll_scale", &H79, 4, 2)        'loop_1_manual_ll_scale
        Public LOOP_1_RLL As New stRegisterList("loop_1_rll", &HF4, 3, 5)                                  'loop_1_RLL
        Public LOOP_1_PS_OVERRIDE As New stRegisterList("loop_1_ps_override", &H86, 2, 1)                  'loop_1_PS_override
        Public LOOP_1_MANUAL_VID As New stRegisterList("loop_1_manual_vid", &H7A, 0, 8)                    'loop_1_manual_vid
        Public LOOP_1_MANUAL_TYPE As New stRegisterList("loop_1_manual_type", &H79, 7, 1)                  'loop_1_manual_type
        ''' <summary>
        ''' VMAX splits &amp;H43, loop 1 in the low nibble and loop 2 in the high nibble. The
        ''' whole-byte LOOP_x_MANUAL_VID entries sit at &amp;H7A and &amp;H7C.
        ''' </summary>
        Public LOOP_1_VMAX As New stRegisterList("loop_1_vmax", &H43, 0, 4)                                'loop_1_vmax
        Public LOOP_2_MANUAL_LL_SCALE As New stRegisterList("loop_2_manual_ll_scale", &H7B, 4, 2)         'loop_2_manual_ll_scale
        Public LOOP_2_RLL As New stRegisterList("loop_2_rll", &HF5, 3, 5)             'loop_2_RLL
        Public LOOP_2_PS_OVERRIDE As New stRegisterList("loop_2_ps_override", &H84, 5, 1)           'loop_2_PS_override
        Public LOOP_2_MANUAL_VID As New stRegisterList("loop_2_manual_vid", &H7C, 0, 8)                     'loop_2_manual_vid
        Public LOOP_2_MANUAL_TYPE As New stRegisterList("loop_2_manual_type", &H7B, 7, 1)                   'loop_2_manual_type
        Public LOOP_2_VMAX As New stRegisterList("loop_2_vmax", &H43, 4, 4)                                 'loop_2_vmax
        Public LOOP_1_MANUAL_VID_LSB As New stRegisterList("loop_1_manual_vid_lsb", &H79, 0, 1)        'loop_1_manual_vid_lsb
        Public LOOP_2_MANUAL_VID_LSB As New stRegisterList("loop_2_manual_vid_lsb", &H7B, 0, 1)        'loop_2_manual_vid_lsb
        Public VMAX_LOCK As New stRegisterList("vmax_lock", &HE6, 5, 1)                  'vmax_lock 	
        Public SMB_DEL_SKEW As New stRegisterList("smb_del_skew", &H19, 3, 2) ' first should be added 16   'smb_del_skew    'DELAY SKEW
        Public SMB_FILTER_CORNER As New stRegisterList("smb_filter_corner", &H19, 5, 2)   'smb_filter_corner   'BUS SENSE ALERT FILTER
        Public SMB_GLITCH_EATER_DEL As New stRegisterList("smb_glitch_eater_del", &H19, 1, 2)        'Delay before the glitch eater
        Public SMB_TCO_DELAY_MODE As New stRegisterList("smb_tco_delay_mode", &H19, 7, 1)     'SMB_TCO_Delay_Mode
        Public SVID_GLITCH_EATER_DEL As New stRegisterList("svid_glitch_eater_del", &H18, 1, 2)        'svid_glitch_eater_del     'GLITCH EATER
        Public SVID_FILTER_CORNER As New stRegisterList("svid_filter_corner", &H18, 5, 2)  ' +16 from TCO_delay_mode   'svid_filter_corner     'BUS SENSE ALERT FILTER
        Public SVID_DEL_SKEW As New stRegisterList("svid_del_skew", &H18, 3, 2)    'svid_del_skew    'DELAY SKEW 
        Public SVID_TCO_DELAY_MODE As New stRegisterList("svid_tco_delay_mode", &H18, 7, 1) 'idem top above;   'svid_tco_delay_mode
        ''' <summary>
        ''' USER_DAC_COARSE_TRIM is the low nibble of &amp;H74 and USER_DAC_FINE_TRIM is the high
        ''' nibble; only loop 1 has these entries.
        ''' </summary>
        Public LOOP_1_USER_DAC_COARSE_TRIM As New stRegisterList("loop_1_user_dac_coarse_trim", &H74, 0, 4)   'loop_1_USER_DAC_COARSE_TRIM 	
        Public LOOP_1_CURRENT_OFFSET As New stRegisterList("loop_1_current_offset", &H41, 3, 5)       'loop_1_current_offset 
        ''' <summary>
        ''' The DUTYC_ADJ fields are in different bytes: loop 1 is the high nibble of &amp;H2A,
        ''' beside VGD_MIN, and loop 2 is the low nibble of &amp;H30, beside DELAY_MODE (4) and
        ''' ENABLE_DELAY_TIME (5..7).
        ''' </summary>
        Public LOOP_1_DUTYC_ADJ As New stRegisterList("loop_1_dutyc_adj", &H2A, 4, 4)      'loop_1_dutyc_adj
        Public LOOP_1_USER_DAC_FINE_TRIM As New stRegisterList("loop_1_user_dac_fine_trim", &H74, 4, 4)  'loop_1_USER_DAC_FINE_TRIM
        ''' <summary>
        ''' IIN_FIXED_OFFSET and IIN_PER_PHASE_OFFSET share one byte per loop, &amp;H6A for loop 1
        ''' and &amp;H6B for loop 2, fixed in the low nibble.
        ''' </summary>
        Public LOOP_1_IIN_FIXED_OFFSET As New stRegisterList("loop_1_iin_fixed_offset", &H6A, 0, 4)  'loop_1_IIN_fixed_offset
        Public LOOP_1_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_1_iin_per_phase_offset", &H6A, 4, 4) 'loop_1_IIN_per_phase_offset
        Public LOOP_1_TEMP_OFFSET As New stRegisterList("loop_1_temp_offset", &H4F, 2, 6)       'loop_1_temp_offset
        ''' <summary>
        ''' VOUT_OFFSET is a whole byte per loop at &amp;H6E and &amp;H6F, while VID_OFFSET splits
        ''' &amp;H2F into two nibbles.
        ''' </summary>
        Public LOOP_1_VOUT_OFFSET As New stRegisterList("loop_1_vout_offset", &H6E, 0, 8)    'loop_1_vout_offset
        Public LOOP_1_VID_OFFSET As New stRegisterList("loop_1_vid_offset", &H2F, 0, 4)    'loop_1_vid_offset
        Public LOOP_2_CURRENT_OFFSET As New stRegisterList("loop_2_current_offset", &H42, 3, 5)       'loop_2_current_offset 
        Public LOOP_2_DUTYC_ADJ As New stRegisterList("loop_2_dutyc_adj", &H30, 0, 4)           'loop_2_dutyc_adj
        Public LOOP_2_IIN_FIXED_OFFSET As New stRegisterList("loop_2_iin_fixed_offset", &H6B, 0, 4)  'loop_2_IIN_fixed_offset
        Public LOOP_2_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_2_iin_per_phase_offset", &H6B, 4, 4)  'loop_2_IIN_per_phase_offset 
        Public LOOP_2_TEMP_OFFSET As New stRegisterList("loop_2_temp_offset", &H50, 2, 6)       'loop_2_temp_offset
        Public LOOP_2_VOUT_OFFSET As New stRegisterList("loop_2_vout_offset", &H6F, 0, 8)          'loop_2_vout_offset
        Public LOOP_2_VID_OFFSET As New stRegisterList("loop_2_vid_offset", &H2F, 4, 4)      'loop_2_vid_offset
        Public LOOP_1_LOW_PBAL_EN As New stRegisterList("loop_1_low_pbal_en", &H41, 0, 1)     'loop_1_low_pbal_en*** replaced by gpr_mfr2; 	
        Public LOOP_2_LOW_PBAL_EN As New stRegisterList("loop_2_low_pbal_en", &H41, 1, 1)      'loop_2_low_pbal_en***
        ''' <summary>
        ''' PH1..PH8 gains pack two per byte from &amp;H26 to &amp;H29: phase n lives at &amp;H26 +
        ''' (n − 1) \ 2, in the low nibble for odd n and the high nibble for even n. For PH5 that
        ''' gives &amp;H26 + 2 = &amp;H28, low nibble.
        ''' </summary>
        Public PH1_GAIN As New stRegisterList("ph1_gain", &H26, 0, 4)               'ph1_gain
        Public PH2_GAIN As New stRegisterList("ph2_gain", &H26, 4, 4)               'ph2_gain
        Public PH3_GAIN As New stRegisterList("ph3_gain", &H27, 0, 4)               'ph3_gain
        Public PH4_GAIN As New stRegisterList("ph4_gain", &H27, 4, 4)             'ph4_gain
        Public PH5_GAIN As New stRegisterList("ph5_gain", &H28, 0, 4)             'ph5_gain
        Public PH6_GAIN As New stRegisterList("ph6_gain", &H28, 4, 4)             'ph6_gain
        Public PH7_GAIN As New stRegisterList("ph7_gain", &H29, 0, 4)           'ph7_gain
        Public PH8_GAIN As New stRegisterList("ph8_gain", &H29, 4, 4)           'ph8_gain
        Public LOOP_1_P_ACTIVE_REGISTER As New stRegisterList("loop_1_p_active_register", &H3F, 4, 3) 'loop_1_p_active_register
        ''' <summary>
        ''' LOOP_1_PHASE_MULT is bits 0..1 of &amp;H36, under LOOP_2_KI. LOOP_2_PHASE_MULT is bits
        ''' 0..1 of &amp;H5A, which also holds MIN_PULSE_WIDTH (2..3) and PSI_PIN_MODE (4..7).
        ''' </summary>
        Public LOOP_1_PHASE_MULT As New stRegisterList("loop_1_phase_mult", &H36, 0, 2)       'loop_1_phase_mult
        Public LOOP_2_P_ACTIVE_REGISTER As New stRegisterList("loop_2_p_active_register", &H3F, 7, 1) 'loop_2_p_active_register
        Public LOOP_2_PHASE_MULT As New stRegisterList("loop_2_phase_mult", &H5A, 0, 2)          'loop_2_phase_mult 
        ''' <summary>
        ''' KP, KI and KD are six bits (0..63) in bits 2..7 of &amp;H31, &amp;H32 and &amp;H33 for
        ''' loop 1, and of &amp;H35, &amp;H36 and &amp;H37 for loop 2. Under the bit reading, a byte
        ''' of &amp;HA5 (165) at &amp;H31 gives KP = 165 \ 4 = 41 and SR_SLOW = 165 mod 4 = 1.
        ''' </summary>
        Public LOOP_1_KD As New stRegisterList("loop_1_kd", &H33, 2, 6)                '***, 'loop_1_kd
        Public LOOP_1_KI As New stRegisterList("loop_1_ki", &H32, 2, 6)             'loop_1_ki
        Public LOOP_1_KP As New stRegisterList("loop_1_kp", &H31, 2, 6)             'loop_1_kp
        ''' <summary>
        ''' KPOLE1 and KPOLE2 split &amp;H34 for loop 1 and &amp;H38 for loop 2, KPOLE1 in the low
        ''' nibble.
        ''' </summary>
        Public LOOP_1_KPOLE1 As New stRegisterList("loop_1_kpole1", &H34, 0, 4)         'loop_1_kpole1
        Public LOOP_1_KPOLE2 As New stRegisterList("loop_1_kpole2", &H34, 4, 4)          'loop_1_kpole2
        Public LOOP_2_KD As New stRegisterList("loop_2_kd", &H37, 2, 6)            'loop_2_kd
        Public LOOP_2_KI As New stRegisterList("loop_2_ki", &H36, 2, 6)           'loop_2_ki
        Public LOOP_2_KP As New stRegisterList("loop_2_kp", &H35, 2, 6)           'loop_2_kp
        Public LOOP_2_KPOLE1 As New stRegisterList("loop_2_kpole1", &H38, 0, 4)     'loop_2_kpole1
        Public LOOP_2_KPOLE2 As New stRegisterList("loop_2_kpole2", &H38, 4, 4)             'loop_2_kpole2 
        Public CHIP_ENABLE_POLARITY As New stRegisterList("chip_enable_polarity", &H5E, 3, 1)     'Chip_Enable_polarity 
        Public SECOND_ENABLE_FROM_PIN As New stRegisterList("second_enable_from_pin", &H50, 1, 1) 'second_enable_from_pin 
        Public MASK_ENABLE_PIN As New stRegisterList("mask_enable_pin", &H5E, 5, 1)    'Mask_Enable_pin 
        Public PSI_PIN_MODE As New stRegisterList("psi_pin_mode", &H5A, 4, 4)         'PSI_pin_mode
        Public PVID_THR As New stRegisterList("pvid_thr", &H5F, 0, 1)               'pvid_thr
        Public VR_HOT_MODE As New stRegisterList("vr_hot_mode", &H39, 1, 2)        'VR_Hot_mode
        Public DIODE_HV_DISABLE As New stRegisterList("diode_hv_disable", &H60, 0, 2)  'diode_hv_disable
        ''' <summary>
        ''' OFF_TIME_ADJ splits &amp;H4E and LE_TH splits &amp;H56, loop 1 in the low nibble of
        ''' each.
        ''' </summary>
        Public LOOP_1_OFF_TIME_ADJ As New stRegisterList("loop_1_off_time_adj", &H4E, 0, 4)     'loop_1_off_time_adj
        ''' <summary>
        ''' &amp;H3D is LOOP_1_DE_THRESH (0..2), LOOP_1_DE_PW (3..5) and SEQUENCE_MODE (6..7).
        ''' &amp;H3E is LOOP_2_DE_THRESH (0..2) and LOOP_2_DE_PW (3..5), with both AUTO_PS_MODE bits
        ''' at 6 and 7.
        ''' </summary>
        Public LOOP_1_AUTO_PS_MODE As New stRegisterList("loop_1_auto_ps_mode", &H3E, 6, 1)    'loop_1_auto_ps_mode
        Public LOOP_1_DE_THRESH As New stRegisterList("loop_1_de_thresh", &H3D, 0, 3)           'loop_1_de_thresh
        Public LOOP_1_LE_TH As New stRegisterList("loop_1_le_th", &H56, 0, 4)               'loop_1_le_th
        Public LOOP_1_DE_PW As New stRegisterList("loop_1_de_pw", &H3D, 3, 3)             'loop_1_de_pw
        Public LOOP_1_NI_THRESH As New stRegisterList("loop_1_ni_thresh", &H4C, 2, 6)     'loop_1_ni_thresh
        ''' <summary>
        ''' The phase thresholds pack two per byte from &amp;H22 to &amp;H25: LOOP_1_PHASE1_THRESH,
        ''' then PHASE2..PHASE7_DELTA alternating low and high nibbles, with LOOP_2_PHASE1_THRESH in
        ''' the high nibble of &amp;H25.
        ''' </summary>
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", &H22, 0, 4)   'loop_1_phase1_thresh
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", &H22, 4, 4)     'loop_1_phase2_delta
        Public LOOP_1_PHASE3_DELTA As New stRegisterList("loop_1_phase3_delta", &H23, 0, 4)       'loop_1_phase3_delta
        Public LOOP_1_PHASE4_DELTA As New stRegisterList("loop_1_phase4_delta", &H23, 4, 4)     'loop_1_phase4_delta
        Public LOOP_1_PHASE5_DELTA As New stRegisterList("loop_1_phase5_delta", &H24, 0, 4)     'loop_1_phase5_delta
        Public LOOP_1_PHASE6_DELTA As New stRegisterList("loop_1_phase6_delta", &H24, 4, 4)     'loop_1_phase6_delta
        Public LOOP_1_PHASE7_DELTA As New stRegisterList("loop_1_phase7_delta", &H25, 0, 4)     'loop_1_phase7_delta
        Public LOOP_1_P_ACTIVE_MIN As New stRegisterList("loop_1_p_active_min", &H3F, 3, 1)   'loop_1_p_active_min
        Public LOOP_1_P_ACTIVE_PSI As New stRegisterList("loop_1_p_active_psi", &H3F, 2, 1)   'loop_1_p_active_psi
        Public LOOP_2_OFF_TIME_ADJ As New stRegisterList("loop_2_off_time_adj", &H4E, 4, 4)     'loop_2_off_time_adj
        Public LOOP_2_AUTO_PS_MODE As New stRegisterList("loop_2_auto_ps_mode", &H3E, 7, 1)    'loop_2_auto_ps_mode
        Public LOOP_2_DE_THRESH As New stRegisterList("loop_2_de_thresh", &H3E, 0, 3)           'loop_2_de_thresh
        Public LOOP_2_LE_TH As New stRegisterList("loop_2_le_th", &H56, 4, 4)             'loop_2_le_th
        Public LOOP_2_DE_PW As New stRegisterList("loop_2_de_pw", &H3E, 3, 3)     'loop_2_de_pw
        Public LOOP_2_NI_THRESH As New stRegisterList("loop_2_ni_thresh", &H4D, 2, 6)     'loop_2_ni_thresh
        Public LOOP_2_PHASE1_THRESH As New stRegisterList("loop_2_phase1_thresh", &H25, 4, 4)   'loop_2_phase1_thresh
        Public PS3_ISENSE_SHUTDOWN_DISABLE As New stRegisterList("ps3_isense_shutdown_disable", &H5F, 4, 1) 'ps3_isense_shutdown_disable
        Public COMP_PWR_DN_DISABLE As New stRegisterList("comp_pwr_dn_disable", &H87, 2, 1)     'comp_pwr_dn_disable
        ''' <summary>
        ''' &amp;H2B is LOOP_2_FORCE_OFF_TIME (0), PWM_MOVING_AVG_EN (1), LOOP_1_FORCE_OFF_TIME (2)
        ''' and LOOP_1_SW_PERIOD (3..7). LOOP_2_SW_PERIOD is bits 3..7 of &amp;H2C, above R_VGD
        ''' (0..2).
        ''' </summary>
        Public LOOP_1_FORCE_OFF_TIME As New stRegisterList("loop_1_force_off_time", &H2B, 2, 1)    'loop_1_force_off_time
        Public LOOP_1_SW_PERIOD As New stRegisterList("loop_1_sw_period", &H2B, 3, 5)   'loop_1_sw_period
        Public LOOP_2_FORCE_OFF_TIME As New stRegisterList("loop_2_force_off_time", &H2B, 0, 1) 'loop_2_force_off_time
        Public LOOP_2_SW_PERIOD As New stRegisterList("loop_2_sw_period", &H2C, 3, 5)   'loop_2_sw_period 
        Public MIN_PULSE_WIDTH As New stRegisterList("min_pulse_width", &H5A, 2, 2)      'Min_pulse_width 
        Public PWM_EN_ATS As New stRegisterList("pwm_en_ats", &H40, 3, 1)       'pwm_en_ats
        ''' <summary>
        ''' &amp;H55 is four two-bit fields (0..3 each): WRITE_PROTECT_MODE (0..1),
        ''' READ_PROTECT_MODE (2..3), WRITE_PROTECT_SECTION (4..5) and READ_PROTECT_SECTION (6..7).
        ''' </summary>
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", &H55, 2, 2)    'read_protect_mode
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", &H55, 6, 2)   'read_protect_section
        Public USR_PASSWORD_MSB As New stRegisterList("usr_password_msb", &H54, 0, 8)     'USR_password_MSB
        Public USR_PASSWORD_LSB As New stRegisterList("usr_password_lsb", &H53, 0, 8)     'USR_password_LSB
        Public USR_TRY_PASSWORD_MSB As New stRegisterList("usr_try_password_msb", &HF7, 0, 8)     'USR_try_password_MSB
        Public USR_TRY_PASSWORD_LSB As New stRegisterList("usr_try_password_lsb", &HF6, 0, 8)     'USR_try_password_LSB
        Public WRITE_PROTECT_FOREVER_OVERRIDE As New stRegisterList("write_protect_forever_override", &HE2, 2, 1) 'write_protect_forever_override
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", &H55, 0, 2)       'write_protect_mode
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", &H55, 4, 2)  'write_protect_section
        Public DELAY_MODE As New stRegisterList("delay_mode", &H30, 4, 1)                       'delay_mode	
        Public ENABLE_DELAY_TIME As New stRegisterList("enable_delay_time", &H30, 5, 3)      'enable_delay_time
        ''' <summary>
        ''' VBOOT is a whole byte per loop at &amp;H1F and &amp;H20, and DVID_DELAY splits &amp;H21,
        ''' loop 1 in the low nibble.
        ''' </summary>
        Public LOOP_1_VBOOT As New stRegisterList("loop_1_vboot", &H1F, 0, 8)       'loop_1_vboot
        Public LOOP_1_DVID_DELAY As New stRegisterList("loop_1_dvid_delay", &H21, 0, 4)    'loop_1_dvid_delay
        Public LOOP_2_VBOOT As New stRegisterList("loop_2_vboot", &H20, 0, 8)               'loop_2_vboot
        Public LOOP_2_DVID_DELAY As New stRegisterList("loop_2_dvid_delay", &H21, 4, 4)     'loop_2_dvid_delay
        Public SEQUENCE_MODE As New stRegisterList("sequence_mode", &H3D, 6, 2)   'sequence_mode
        Public CURRENT_REPORT_RESOLUTION As New stRegisterList("current_report_resolution", &H5E, 4, 1)   'current_report_resolution
        ''' <summary>
        ''' TELEMETRY_BW is three bits (5..7) of &amp;H72, so it holds 0..7; a byte of &amp;HE0
        ''' gives 7.
        ''' </summary>
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", &H72, 5, 3)    'temp_bw
        Public VGD_EN_ATS As New stRegisterList("vgd_en_ats", &H72, 4, 1)        'vgd_en_ats
        Public VGD_INVERT As New stRegisterList("vgd_invert", &H35, 1, 1)          'vgd_invert
        Public R_VGD As New stRegisterList("r_vgd", &H2C, 0, 3)                     'r_vgd
        ''' <summary>
        ''' VGD_MIN is the low nibble of &amp;H2A, sharing the byte with LOOP_1_DUTYC_ADJ.
        ''' </summary>
        Public VGD_MIN As New stRegisterList("vgd_min", &H2A, 0, 4)                'vgd_min

        '/// SPECIAL GROUP, //// OFFSETS
        Public MtpTrimStart As Int32 = 0           'Trim address could be higher than &H18
        ''' <summary>
        ''' With MtpTrimStart at 0, the trim span is addresses 0..22 (&amp;H00..&amp;H16), which
        ''' holds every entry from NVM_OSC_TRIM up to PRODUCT_ID_OTP.
        ''' </summary>
        Public MtpTrimEnd As Int32 = 22
        ''' <summary>
        ''' The user span starts at 24, so address 23 (&amp;H17) lies between the trim and user
        ''' spans; it runs to 118 (&amp;H76).
        ''' </summary>
        Public MtpUserStart As Int32 = 24
        Public MtpUserEnd As Int32 = 118
        ''' <summary>
        ''' The mfr span is 120..138 (&amp;H78..&amp;H8A), leaving 119 (&amp;H77) before it.
        ''' </summary>
        Public MtpMfrStart As Int32 = 120
        Public MtpMfrEnd As Int32 = 138
        ''' <summary>
        ''' The read-only span is 144..201 (&amp;H90..&amp;HC9), leaving 139..143
        ''' (&amp;H8B..&amp;H8F) after the mfr span.
        ''' </summary>
        Public MtpReadOnlyStart As Int32 = 144
        Public MtpReadOnlyEnd As Int32 = 201
        ''' <summary>
        ''' The read-write span is 208..249 (&amp;HD0..&amp;HF9), leaving 202..207
        ''' (&amp;HCA..&amp;HCF) before it.
        ''' </summary>
        Public MtpReadWriteStart As Int32 = 208
        Public MtpReadWriteEnd As Int32 = 249
        ''' <summary>
        ''' The user read-only span is 250..255 (&amp;HFA..&amp;HFF), the top of the byte address
        ''' range. The six spans are in ascending order and do not overlap.
        ''' </summary>
        Public MtpUserReadOnlyStart As Int32 = 250
        Public MtpUserReadOnlyEnd As Int32 = 255

        ''' <summary>
        ''' This uses End + 1 rather than End − Start + 1, so it equals the span size only while
        ''' MtpTrimStart is 0; with End at 22 it is 23.
        ''' </summary>
        Public MtpTrimLength As Int32 = MtpTrimEnd + 1                          'Trim address could be higher than &H18
        ''' <summary>
        ''' Every length is a field initializer: it runs once at construction, after the bounds
        ''' above it, and is not recomputed if a bound is later changed through Meldara. Moved above
        ''' the bounds, it would read them as 0. Here it is 118 − 24 + 1 = 95.
        ''' </summary>
        Public MtpUserLength As Int32 = MtpUserEnd - MtpUserStart + 1
        ''' <summary>
        ''' 138 − 120 + 1 = 19.
        ''' </summary>
        Public MtpMfrLength As Int32 = MtpMfrEnd - MtpMfrStart + 1
        ''' <summary>
        ''' 201 − 144 + 1 = 58.
        ''' </summary>
        Public MtpReadOnlyLength As Int32 = MtpReadOnlyEnd - MtpReadOnlyStart + 1
        ''' <summary>
        ''' 249 − 208 + 1 = 42.
        ''' </summary>
        Public MtpReadWriteLength As Int32 = MtpReadWriteEnd - MtpReadWriteStart + 1
        ''' <summary>
        ''' 255 − 250 + 1 = 6. The six lengths add to 23 + 95 + 19 + 58 + 42 + 6 = 243, and the four
        ''' gaps (1 + 1 + 5 + 6 = 13) bring the total to 256 addresses.
        ''' </summary>
        Public MtpUserReadOnlyLength As Int32 = MtpUserReadOnlyEnd - MtpUserReadOnlyStart + 1
    End Class

    ''' <summary>
    ''' This is the one shared instance of the map, created once. Its fields are public and
    ''' writable, so a change made through Meldara is seen by every caller.
    ''' </summary>
    Public Meldara As New MeldaraRegisterClass



End Module
