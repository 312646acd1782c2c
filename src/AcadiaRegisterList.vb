''' <summary>
''' Holds the device's register map as one shared AcadiaRegisterClass instance built on
''' DeviceRegisterClass. Integer Start/End pairs bound the regions of the common NVM image. A second
''' set of pairs gives a per-loop template, copied at base 0x400 for loop L0 and 0x800 for L1. The
''' remaining fields are stRegisterList values that place each named field at an even word address,
''' a lowest bit and a bit width, and fields sharing a word sit side by side. The
''' ConversionRegisterList override gathers the config-word fields, the user-region fields of the
''' common image and of both loops, and the CMD fields of both loops into one list, which is built
''' from fields declared above it.
''' </summary>
Module AcadiaRegisterList
    ''' <summary>
    ''' Module members are shared, so this single instance is built before the module is first used
    ''' and is what the rest of the program reaches as Acadia. Its fields are public and writable,
    ''' so a change made through it is visible to every caller that reads Acadia afterwards.
    ''' </summary>
    Public Acadia As New AcadiaRegisterClass
    ''' <summary>
    ''' Device Specific Register Implementation
    ''' </summary>
    Public Class AcadiaRegisterClass
        Inherits DeviceRegisterClass

        'nvm_image
        Public ComCnfgStart As Integer = &H0 'up to 0x3
        ''' <summary>
        ''' Field addresses are always even while each End is odd, so each Start/End pair reads as
        ''' byte bounds over whole 16-bit words. For example, 0x0 to 0x3 spans words 0x0 and 0x2,
        ''' which are exactly the two words the CNFG_* fields occupy.
        ''' </summary>
        Public ComCnfgEnd As Integer = &H3 'up to 0x3
        ''' <summary>
        ''' The range 0x8 to 0x1F spans (0x1F - 0x8 + 1) / 2 = 12 words, 0x8 through 0x1E. It holds
        ''' the trim words from 0x8 to 0x1A and the password words at 0x1C and 0x1E. Words 0x4 and
        ''' 0x6 fall between the config range and this one, and no field is declared there.
        ''' </summary>
        Public ComTrimStart As Integer = &H8 'up to 0x1f
        Public ComTrimEnd As Integer = &H1F 'up to 0x1f
        ''' <summary>
        ''' The range 0x20 to 0x59 spans 29 words, 0x20 through 0x58, from the I2C/PMBus address
        ''' word up to USER_PASSWORD in the last word.
        ''' </summary>
        Public ComUserStart As Integer = &H20 'up to 0x59
        Public ComUserEnd As Integer = &H59 'up to 0x59
        ''' <summary>
        ''' The range 0x60 to 0x7B spans 14 words, 0x60 through 0x7A: the NVM status word at 0x60 up
        ''' to the word holding PX_CODE.
        ''' </summary>
        Public ComROStart As Integer = &H60 'up to 0x7b
        Public ComROEnd As Integer = &H7B 'up to 0x7b
        ''' <summary>
        ''' The range 0x80 to 0xA7 spans 20 words, 0x80 through 0xA6. These hold the test, force and
        ''' try-password words and the FPGA_RW bytes.
        ''' </summary>
        Public ComRWStart As Integer = &H80 'up to 0xa7
        Public ComRWEnd As Integer = &HA7 'up to 0xa7
        ''' <summary>
        ''' The range 0xF0 to 0xFD spans 7 words, 0xF0 through 0xFC. These are the SVID history
        ''' words, the debug byte, GPR_RO_CUSTOMER and the silicon/product word.
        ''' </summary>
        Public ComUserROStart As Integer = &HF0 'up to 0xfd
        Public ComUserROEnd As Integer = &HFD 'up to 0xfd

        ''' <summary>
        ''' The Loop* values are offsets relative to a loop's base address rather than absolute
        ''' addresses. They reuse the low offsets 0x20, 0x60 and 0x80 seen in the common image. Trim
        ''' 0x0 to 0x5 covers three words: 0x0, 0x2 and 0x4.
        ''' </summary>
        Public LoopTrimStart As Integer = &H0 'up to 0x5
        Public LoopTrimEnd As Integer = &H5 'up to 0x5
        ''' <summary>
        ''' The user range 0x20 to 0x3F gives 16 words per loop, offsets 0x20 through 0x3E. In L0
        ''' these are the tuning words 0x420 through 0x43E.
        ''' </summary>
        Public LoopUserStart As Integer = &H20 'up to 0x3f
        Public LoopUserEnd As Integer = &H3F 'up to 0x3f
        ''' <summary>
        ''' The read-only range 0x60 to 0x69 gives 5 words per loop, offsets 0x60 through 0x68. The
        ''' last holds the 13-bit output current.
        ''' </summary>
        Public LoopROStart As Integer = &H60 'up to 0x69
        Public LoopROEnd As Integer = &H69 'up to 0x69
        ''' <summary>
        ''' The read/write range 0x80 to 0x85 gives 3 words per loop, offsets 0x80, 0x82 and 0x84.
        ''' </summary>
        Public LoopRWStart As Integer = &H80 'up to 0x85
        Public LoopRWEnd As Integer = &H85 'up to 0x85

        ''' <summary>
        ''' Each L0 bound equals 0x400 plus the matching Loop* bound, e.g. 0x400 + LoopTrimEnd 0x5 =
        ''' 0x405. These are separate literals, not sums, so editing a Loop* value leaves the L0_
        ''' and L1_ copies unchanged; all three sets must be changed together.
        ''' </summary>
        Public L0_TrimStart As Integer = &H400 'up to 0x405
        Public L0_TrimEnd As Integer = &H405 'up to 0x405
        ''' <summary>
        ''' 0x400 + 0x20 = 0x420 and 0x400 + 0x3F = 0x43F, which matches the L0_ fields declared
        ''' from 0x420 to 0x43E.
        ''' </summary>
        Public L0_UserStart As Integer = &H420 'up to 0x43f
        Public L0_UserEnd As Integer = &H43F 'up to 0x43f
        ''' <summary>
        ''' 0x400 + 0x60 = 0x460. The L0 read-only fields sit in words 0x460 through 0x468.
        ''' </summary>
        Public L0_ROStart As Integer = &H460 'up to 0x469
        Public L0_ROEnd As Integer = &H469 'up to 0x469
        ''' <summary>
        ''' 0x400 + 0x80 = 0x480. The L0 read/write fields, such as the clear bits and VID direct
        ''' fields, sit in words 0x480 through 0x484.
        ''' </summary>
        Public L0_RWStart As Integer = &H480 'up to 0x485
        Public L0_RWEnd As Integer = &H485 'up to 0x485
        ''' <summary>
        ''' Loop L1 uses base 0x800, so each L1 bound is the L0 bound plus 0x400. For example,
        ''' L1_RWEnd 0x885 = L0_RWEnd 0x485 + 0x400.
        ''' </summary>
        Public L1_TrimStart As Integer = &H800 'up to 0x805
        Public L1_TrimEnd As Integer = &H805 'up to 0x805
        Public L1_UserStart As Integer = &H820 'up to 0x83f
        Public L1_UserEnd As Integer = &H83F 'up to 0x83f
        Public L1_ROStart As Integer = &H860 'up to 0x869
        Public L1_ROEnd As Integer = &H869 'up to 0x869
        Public L1_RWStart As Integer = &H880 'up to 0x885
        Public L1_RWEnd As Integer = &H885 'up to 0x885

        ''' <summary>
        ''' Read the stRegisterList arguments as name, word address, lowest bit and width, which
        ''' matches the layout summary given for word 0x0 further down. On that reading this field
        ''' takes 6 + 10, i.e. bits 6 to 15 of word 0x74. LATCHED_PROG holds bits 0 to 3 and
        ''' LATCHED_ID bits 4 to 5, so the word is fully used.
        ''' </summary>
        Public A2D_LSA_OUTPUT_DLY As New stRegisterList("a2d_lsa_output_dly", &H74, 6, 10)
        ''' <summary>
        ''' Word 0x8 is fully assigned: ENABLE_TRACKER bit 0, this bit 1, BGAP_OFFSET bits 2–3,
        ''' BGAP_TS bits 4–7, RST_IS_NULL bit 8, the VDAC range enable bit 9, D2A_IRS_1P8_TARGET
        ''' bits 10–11, the digital target bit 12 and D2A_SWCAP_REG_TRIM bits 13–15.
        ''' </summary>
        Public BGAP_CURVATURE_CORRECTION_DIS As New stRegisterList("bgap_curvature_correction_dis", &H8, 1, 1)
        Public BGAP_OFFSET As New stRegisterList("bgap_offset", &H8, 2, 2)
        Public BGAP_TS As New stRegisterList("bgap_ts", &H8, 4, 4)
        ''' <summary>
        ''' In word 0x6E, bits 0 and 1 are not assigned. This field takes bits 2–3, CHIP_ENABLES_PIN
        ''' bits 4–5, and VAUX_SUPPLY fills bits 6–15.
        ''' </summary>
        Public CHIP_ENABLES_EFF As New stRegisterList("chip_enables_eff", &H6E, &H2, 2)
        Public CHIP_ENABLES_PIN As New stRegisterList("chip_enables_pin", &H6E, &H4, 2)
        ''' <summary>
        ''' Word 0x60 is fully assigned. Bit 0 is OSC_TRIM_PASS. Bits 1, 2 and 3 are the trim, cnfg
        ''' and user password-set flags. RO_SALERT takes bits 4–6 and NVM_ARRAY_CLEAN_FAIL bit 7.
        ''' Bits 8 and 9 are the program-fail and no-image flags, NVM_CRC_ERR takes bits 10–12, and
        ''' the user, trim and cnfg loaded flags take bits 13, 14 and 15.
        ''' </summary>
        Public CNFG_PASSWORD_SET As New stRegisterList("cnfg_password_set", &H60, &H2, 1)
        ''' <summary>
        ''' Word 0xE splits into two bytes: the VDAC gain trim in the low byte and the VDAC offset
        ''' trim in the high byte.
        ''' </summary>
        Public D2A_IMON_VDAC_GAIN_TRIM As New stRegisterList("d2a_imon_vdac_gain_trim", &HE, &H0, 8)
        Public D2A_IMON_VDAC_IN_TRIM_RANGE_EN As New stRegisterList("d2a_imon_vdac_in_trim_range_en", &H8, &H9, 1)
        Public D2A_IMON_VDAC_OFFSET_TRIM As New stRegisterList("d2a_imon_vdac_offset_trim", &HE, &H8, 8)
        Public D2A_IRS_1P8_TARGET As New stRegisterList("d2a_irs_1p8_target", &H8, &HA, 2)
        Public D2A_IRS_DIG_TARGET_VOLTAGE As New stRegisterList("d2a_irs_dig_target_voltage", &H8, &HC, 1)
        Public D2A_SWCAP_REG_TRIM As New stRegisterList("d2a_swcap_reg_trim", &H8, &HD, 3)
        ''' <summary>
        ''' Word 0x62 is fully assigned: DRIVER_NOT_READY bit 0, INIT_MEASURE_EN bit 1,
        ''' NVM_USER_IMAGE_SEL bits 2–7, NVM_PTR_TRIM bits 8–10 and NVM_PTR_CNFG bits 11–15.
        ''' </summary>
        Public DRIVER_NOT_READY As New stRegisterList("driver_not_ready", &H62, &H0, 1)
        ''' <summary>
        ''' Word 0x70 holds DTB_DATA_OUT in the low byte and FPGA_RO in the high byte. The matching
        ''' DTB_ENABLE and DTB_DATA_SEL controls sit in read/write word 0x8E.
        ''' </summary>
        Public DTB_DATA_OUT As New stRegisterList("dtb_data_out", &H70, &H0, 8)
        Public ENABLE_TRACKER As New stRegisterList("enable_tracker", &H8, &H0, 1)
        ''' <summary>
        ''' This takes the whole of word 0xFA, so its raw value spans 0 to 65535. The user-region
        ''' word GPR_CUSTOMER at 0x3C is a separate 16-bit field.
        ''' </summary>
        Public GPR_RO_CUSTOMER As New stRegisterList("gpr_ro_customer", &HFA, &H0, 16)
        ''' <summary>
        ''' Words 0xF0, 0xF2, 0xF4 and 0xF6 share one layout. A 3-bit GPR_RO_USR_n sits in bits 0–2,
        ''' a 5-bit SVID_PREV_COMMAND in bits 3–7, and an 8-bit SVID_PREV_PAYLOAD in bits 8–15.
        ''' </summary>
        Public GPR_RO_USR_0 As New stRegisterList("gpr_ro_usr_0", &HF0, &H0, 3)
        Public GPR_RO_USR_1 As New stRegisterList("gpr_ro_usr_1", &HF2, &H0, 3)
        Public GPR_RO_USR_2 As New stRegisterList("gpr_ro_usr_2", &HF4, &H0, 3)
        Public GPR_RO_USR_3 As New stRegisterList("gpr_ro_usr_3", &HF6, &H0, 3)
        ''' <summary>
        ''' Word 0xF8 breaks that pattern: GPR_RO_USR_4 is a full low byte, and SVID_DBG_BYTE_IN
        ''' fills the high byte.
        ''' </summary>
        Public GPR_RO_USR_4 As New stRegisterList("gpr_ro_usr_4", &HF8, &H0, 8)
        ''' <summary>
        ''' Word 0x16 follows the gain-trim layout: GPR_TRIM_5 bits 0–1, ISNS_GAIN_TRIM_PHASE_7 bits
        ''' 2–7, this field bits 8–9 and ISNS_GAIN_TRIM_PHASE_8 bits 10–15.
        ''' </summary>
        Public GPR_TRIM_6 As New stRegisterList("gpr_trim_6", &H16, &H8, 2)
        ''' <summary>
        ''' Word 0x1A is fully assigned: GPR_TRIM_7 bits 0–9, LOOP_2_PHASE_ACTIVE_MAX_TRIM bits
        ''' 10–11, GPR_TRIM_8 bit 12 and LOOP_1_PHASE_ACTIVE_MAX_TRIM bits 13–15.
        ''' </summary>
        Public GPR_TRIM_7 As New stRegisterList("gpr_trim_7", &H1A, &H0, 10)
        Public GPR_TRIM_8 As New stRegisterList("gpr_trim_8", &H1A, &HC, 1)
        Public INIT_MEASURE_EN As New stRegisterList("init_measure_en", &H62, &H1, 1)
        ''' <summary>
        ''' The 6-bit gain trim for phase n sits in word 0x10 + 2 × ((n − 1) div 2), at bit 2 for
        ''' odd n and bit 10 for even n. For example, phase 5 gives 0x10 + 2 × 2 = 0x14 at bit 2,
        ''' and phase 8 gives 0x10 + 2 × 3 = 0x16 at bit 10. Each value spans 0 to 63.
        ''' </summary>
        Public ISNS_GAIN_TRIM_PHASE_1 As New stRegisterList("isns_gain_trim_phase_1", &H10, &H2, 6)
        Public ISNS_GAIN_TRIM_PHASE_2 As New stRegisterList("isns_gain_trim_phase_2", &H10, &HA, 6)
        Public ISNS_GAIN_TRIM_PHASE_3 As New stRegisterList("isns_gain_trim_phase_3", &H12, &H2, 6)
        Public ISNS_GAIN_TRIM_PHASE_4 As New stRegisterList("isns_gain_trim_phase_4", &H12, &HA, 6)
        Public ISNS_GAIN_TRIM_PHASE_5 As New stRegisterList("isns_gain_trim_phase_5", &H14, &H2, 6)
        Public ISNS_GAIN_TRIM_PHASE_6 As New stRegisterList("isns_gain_trim_phase_6", &H14, &HA, 6)
        Public ISNS_GAIN_TRIM_PHASE_7 As New stRegisterList("isns_gain_trim_phase_7", &H16, &H2, 6)
        Public ISNS_GAIN_TRIM_PHASE_8 As New stRegisterList("isns_gain_trim_phase_8", &H16, &HA, 6)
        Public LATCHED_ID As New stRegisterList("latched_id", &H74, &H4, 2)
        Public LATCHED_PROG As New stRegisterList("latched_prog", &H74, &H0, 4)
        ''' <summary>
        ''' These trim fields use the same bit positions in word 0x1A that LOOP_1_PHASE_ACTIVE_MAX
        ''' and LOOP_2_PHASE_ACTIVE_MAX use in word 0x24: bits 13–15 and 10–11.
        ''' </summary>
        Public LOOP_1_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_1_phase_active_max_trim", &H1A, &HD, 3)
        Public LOOP_2_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_2_phase_active_max_trim", &H1A, &HA, 2)
        ''' <summary>
        ''' Word 0xC holds MISC_ADC_OFFSET in the low byte and this slope correction in the high
        ''' byte.
        ''' </summary>
        Public MISC_ADC_SLOPE_CORR As New stRegisterList("misc_adc_slope_corr", &HC, &H8, 8)
        Public NVM_ARRAY_CLEAN_FAIL As New stRegisterList("nvm_array_clean_fail", &H60, &H7, 1)
        ''' <summary>
        ''' Word 0x68 holds NVM_PROG_SOAK_CNT in the low byte and NVM_CALC_CRC in the high byte.
        ''' </summary>
        Public NVM_CALC_CRC As New stRegisterList("nvm_calc_crc", &H68, &H8, 8)
        Public NVM_CNFG_LOADED As New stRegisterList("nvm_cnfg_loaded", &H60, &HF, 1)
        ''' <summary>
        ''' This 3-bit field sits in bits 10–12 of word 0x60, between the no-image flag at bit 9 and
        ''' the user-loaded flag at bit 13. Its raw value is (word &gt;&gt; 10) And 7.
        ''' </summary>
        Public NVM_CRC_ERR As New stRegisterList("nvm_crc_err", &H60, &HA, 3)
        Public NVM_PROG_FAIL_FLAG As New stRegisterList("nvm_prog_fail_flag", &H60, &H8, 1)
        Public NVM_PROG_NO_IMAGE As New stRegisterList("nvm_prog_no_image", &H60, &H9, 1)
        Public NVM_PROG_SOAK_CNT As New stRegisterList("nvm_prog_soak_cnt", &H68, &H0, 8)
        ''' <summary>
        ''' Bits 11–15 of word 0x62 sit directly above NVM_PTR_TRIM at bits 8–10, so the high byte
        ''' of the word splits 3 + 5.
        ''' </summary>
        Public NVM_PTR_CNFG As New stRegisterList("nvm_ptr_cnfg", &H62, &HB, 5)
        ''' <summary>
        ''' Of the two full-word pointer halves, the MSB half sits at the lower address 0x64 and the
        ''' LSB half at 0x66.
        ''' </summary>
        Public NVM_PTR_USER_LSB As New stRegisterList("nvm_ptr_user_lsb", &H66, &H0, 16)
        Public NVM_PTR_USER_MSB As New stRegisterList("nvm_ptr_user_msb", &H64, &H0, 16)
        Public NVM_TRIM_LOADED As New stRegisterList("nvm_trim_loaded", &H60, &HE, 1)
        ''' <summary>
        ''' The six bits 2–7 allow selector values 0 to 63.
        ''' </summary>
        Public NVM_USER_IMAGE_SEL As New stRegisterList("nvm_user_image_sel", &H62, &H2, 6)
        Public NVM_USER_LOADED As New stRegisterList("nvm_user_loaded", &H60, &HD, 1)
        ''' <summary>
        ''' Word 0xA holds OSC_TRIM in the low byte and TRIM_PREC_RES in the high byte.
        ''' </summary>
        Public OSC_TRIM As New stRegisterList("osc_trim", &HA, &H0, 8)
        ''' <summary>
        ''' Word 0x18 holds CNFG_DEVICE_SPEC in the low byte and this field in the high byte, even
        ''' though the word lies inside the trim range.
        ''' </summary>
        Public PRODUCT_ID_TRIM As New stRegisterList("product_id_trim", &H18, &H8, 8)
        ''' <summary>
        ''' This field uses bits 2–15 of word 0x78, so its raw value is word &gt;&gt; 2, from 0 to
        ''' 16383. Bits 0–1 are not assigned.
        ''' </summary>
        Public PROG_VIN1_F As New stRegisterList("prog_vin1_f", &H78, &H2, 14)
        ''' <summary>
        ''' Only bits 9–15 of word 0x7A are used, so the raw 7-bit value is (word &gt;&gt; 9) And
        ''' &amp;H7F.
        ''' </summary>
        Public PX_CODE As New stRegisterList("px_code", &H7A, &H9, 7)
        ''' <summary>
        ''' In word 0x76, bit 0 is not assigned, PX_REF_CODE takes bits 1–7 and this field takes
        ''' bits 8–15.
        ''' </summary>
        Public PX_FILT_I As New stRegisterList("px_filt_i", &H76, &H8, 8)
        Public PX_REF_CODE As New stRegisterList("px_ref_code", &H76, &H1, 7)
        Public SVID_DBG_BYTE_IN As New stRegisterList("svid_dbg_byte_in", &HF8, &H8, 8)
        ''' <summary>
        ''' The history words are ordered per loop: 0xF0 is entry 0 and 0xF2 is entry 1 for L0, then
        ''' 0xF4 and 0xF6 for L1. This differs from the declaration order here.
        ''' </summary>
        Public SVID_PREV_COMMAND_0_L0 As New stRegisterList("svid_prev_command_0_L0", &HF0, &H3, 5)
        Public SVID_PREV_COMMAND_0_L1 As New stRegisterList("svid_prev_command_0_L1", &HF4, &H3, 5)
        Public SVID_PREV_COMMAND_1_L0 As New stRegisterList("svid_prev_command_1_L0", &HF2, &H3, 5)
        Public SVID_PREV_COMMAND_1_L1 As New stRegisterList("svid_prev_command_1_L1", &HF6, &H3, 5)
        Public SVID_PREV_PAYLOAD_0_L0 As New stRegisterList("svid_prev_payload_0_L0", &HF0, &H8, 8)
        Public SVID_PREV_PAYLOAD_0_L1 As New stRegisterList("svid_prev_payload_0_L1", &HF4, &H8, 8)
        Public SVID_PREV_PAYLOAD_1_L0 As New stRegisterList("svid_prev_payload_1_L0", &HF2, &H8, 8)
        Public SVID_PREV_PAYLOAD_1_L1 As New stRegisterList("svid_prev_payload_1_L1", &HF6, &H8, 8)
        ''' <summary>
        ''' In word 0x6A, index 0 is the high byte and index 1 the low byte.
        ''' </summary>
        Public TEMPERATURE_VALUE_0 As New stRegisterList("temperature_value_0", &H6A, &H8, 8)
        Public TEMPERATURE_VALUE_1 As New stRegisterList("temperature_value_1", &H6A, &H0, 8)
        ''' <summary>
        ''' This 13-bit value takes bits 3–15 of word 0x72, so raw = word &gt;&gt; 3, from 0 to
        ''' 8191. Bits 0–2 are not assigned.
        ''' </summary>
        Public TOTAL_INPUT_POWER As New stRegisterList("total_input_power", &H72, &H3, 13)
        Public TRIM_PASSWORD_SET As New stRegisterList("trim_password_set", &H60, &H1, 1)
        ''' <summary>
        ''' Word 0x10 is fully assigned: TSEN1_DISABLE bit 0, TSEN2_DISABLE bit 1, gain phase 1 bits
        ''' 2–7, GPR_TRIM_0 bits 8–9 and gain phase 2 bits 10–15.
        ''' </summary>
        Public TSEN1_DISABLE As New stRegisterList("tsen1_disable", &H10, &H0, 1)
        Public TSEN2_DISABLE As New stRegisterList("tsen2_disable", &H10, &H1, 1)
        Public USER_PASSWORD_SET As New stRegisterList("user_password_set", &H60, &H3, 1)
        ''' <summary>
        ''' Word 0x6C holds PHASE_FAULT in the low byte and VCC_VALUE in the high byte.
        ''' </summary>
        Public VCC_VALUE As New stRegisterList("vcc_value", &H6C, &H8, 8)


        'Volatile register
        '************************ new register **************************
        Public DELAY_OCP As New stRegisterList("delay_ocp", &H2A, &H9, 1)
        ''' <summary>
        ''' Word 0x40 is fully assigned. The ID GPIO OE_B and ID GPIO bits sit at 0 and 1, the two
        ''' 3MHz filter bits at 2 and 3, and this field at bit 4. DISABLE_OUTPUT takes bits 5–7,
        ''' then EN_LOOP_2_FROM_PIN bit 8, EN_SOURCE_SEL bit 9, EN_SEQUENCING bits 10–11, GPR_USR_6
        ''' bit 12 and EN_DELAY_TIME bits 13–15.
        ''' </summary>
        Public D2A_SWCAP_REG_FREQ_SEL As New stRegisterList("d2a_swcap_reg_freq_sel", &H40, &H4, 1)
        Public DISABLE_OUTPUT As New stRegisterList("disable_output", &H40, &H5, 3)
        Public EN_LOOP_2_FROM_PIN As New stRegisterList("EN_loop_2_from_pin", &H40, &H8, 1)
        ''' <summary>
        ''' Word 0x24 is fully assigned. TOTAL_INPUT_POWER_MAX takes bits 0–7 and
        ''' LOOP_1_READ_IOUT_SCALE bit 8. Loop 2's PS1 bit is at 9 and its max at 10–11, then loop
        ''' 1's PS1 bit at 12 and its max at 13–15.
        ''' </summary>
        Public LOOP_1_PHASE_ACTIVE_MAX As New stRegisterList("loop_1_phase_active_max", &H24, &HD, 3)
        Public LOOP_1_PHASE_ACTIVE_PS1 As New stRegisterList("loop_1_phase_active_ps1", &H24, &HC, 1)
        ''' <summary>
        ''' Word 0x48 follows the gain-word pattern. Single-bit LVT thresholds sit at bits 0, 1, 8
        ''' and 9, and user gain phases 5 and 6 take bits 2–7 and 10–15.
        ''' </summary>
        Public D2P_ENABLE_LVT_THRESH As New stRegisterList("d2p_enable_lvt_thresh", &H48, &H0, 1)
        Public LOOP_2_PHASE_ACTIVE_MAX As New stRegisterList("loop_2_phase_active_max", &H24, &HA, 2)
        Public LOOP_2_PHASE_ACTIVE_PS1 As New stRegisterList("loop_2_phase_active_ps1", &H24, &H9, 1)
        ''' <summary>
        ''' Word 0x46 holds GPR_USR_IGP7 at bit 0, the SMB alert LVT threshold at bit 1, user gain
        ''' phase 3 at bits 2–7, this bit at bit 8, GPR_USR_9 at bit 9 and user gain phase 4 at bits
        ''' 10–15.
        ''' </summary>
        Public D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH As New stRegisterList("d2p_imon_smb_alert_catflt_lvt_thresh", &H46, &H8, 1)
        ''' <summary>
        ''' Word 0x3E is fully assigned. GPR_USR_5, I2C_HIGH_SPEED_MODE, SEL_MINMAX_IOUT_BW,
        ''' SEL_IIN_TOTAL_SOURCE and this bit take bits 0–4. The ATS enables take bits 5–7 for loops
        ''' 3, 2 and 1. VAUX_OR_TSENSE2_SEL is bit 8, the tri-state boost enables take bits 9–13,
        ''' and the one-shot delay bits 14–15.
        ''' </summary>
        Public SEL_TRACKER_TEMP_SRC As New stRegisterList("sel_tracker_temp_src", &H3E, &H4, 1)
        ''' <summary>
        ''' Word 0x22 is fully assigned. Bits 0, 1 and 2 are the VCPU release, VAUX UV and VCC UV
        ''' enables. FIXED_OVP_THRESH takes bits 3–4 and IMON_MAX_CODE bits 5–7. Bits 8 and 9 are
        ''' the MPOL mode and comp power-down bits, then GLOBAL_FAULT_EN bit 10, GPR_USR_0 bit 11,
        ''' this bit 12 and TELEMETRY_BW bits 13–15.
        ''' </summary>
        Public POR_SLEEP_MODE_EN As New stRegisterList("por_sleep_mode_en", &H22, &HC, 1)
        ''' <summary>
        ''' HSA input n and AFE input n − 1 share a bit position in words four bytes apart. For
        ''' example, HSA input 1 is word 0x4E bit 9 and AFE input 0 is word 0x52 bit 9. Within each
        ''' word, bits 9, 8, 1 and 0 hold increasing input numbers.
        ''' </summary>
        Public D2A_ISNS_HSA_PD_INPUT1 As New stRegisterList("d2a_isns_hsa_pd_input1", &H4E, &H9, 1)
        Public D2A_ISNS_AFE_PD_INPUT0 As New stRegisterList("d2a_isns_afe_pd_input0", &H52, &H9, 1)
        Public D2A_ISNS_HSA_PD_INPUT2 As New stRegisterList("d2a_isns_hsa_pd_input2", &H4E, &H8, 1)
        Public D2A_ISNS_AFE_PD_INPUT1 As New stRegisterList("d2a_isns_afe_pd_input1", &H52, &H8, 1)
        Public D2A_ISNS_HSA_PD_INPUT3 As New stRegisterList("d2a_isns_hsa_pd_input3", &H4E, &H1, 1)
        Public D2A_ISNS_AFE_PD_INPUT2 As New stRegisterList("d2a_isns_afe_pd_input2", &H52, &H1, 1)
        Public D2A_ISNS_HSA_PD_INPUT4 As New stRegisterList("d2a_isns_hsa_pd_input4", &H4E, &H0, 1)
        Public D2A_ISNS_AFE_PD_INPUT3 As New stRegisterList("d2a_isns_afe_pd_input3", &H52, &H0, 1)
        ''' <summary>
        ''' Inputs 5 to 8 for HSA and 4 to 7 for AFE repeat that pattern one word lower, in 0x4C and
        ''' 0x50. These bits fill bits 0–1 and 8–9, which the 6-bit phase offset fields leave free.
        ''' </summary>
        Public D2A_ISNS_HSA_PD_INPUT5 As New stRegisterList("d2a_isns_hsa_pd_input5", &H4C, &H9, 1)
        Public D2A_ISNS_AFE_PD_INPUT4 As New stRegisterList("d2a_isns_afe_pd_input4", &H50, &H9, 1)
        Public D2A_ISNS_HSA_PD_INPUT6 As New stRegisterList("d2a_isns_hsa_pd_input6", &H4C, &H8, 1)
        Public D2A_ISNS_AFE_PD_INPUT5 As New stRegisterList("d2a_isns_afe_pd_input5", &H50, &H8, 1)
        Public D2A_ISNS_HSA_PD_INPUT7 As New stRegisterList("d2a_isns_hsa_pd_input7", &H4C, &H1, 1)
        Public D2A_ISNS_AFE_PD_INPUT6 As New stRegisterList("d2a_isns_afe_pd_input6", &H50, &H1, 1)
        Public D2A_ISNS_HSA_PD_INPUT8 As New stRegisterList("d2a_isns_hsa_pd_input8", &H4C, &H0, 1)
        Public D2A_ISNS_AFE_PD_INPUT7 As New stRegisterList("d2a_isns_afe_pd_input7", &H50, &H0, 1)
        ''' <summary>
        ''' These two filter enables take bits 2 and 3 of word 0x40, between the ID GPIO bits and
        ''' D2A_SWCAP_REG_FREQ_SEL.
        ''' </summary>
        Public D2A_ISNS_AFE_EN_3MHZ_FILT As New stRegisterList("d2a_isns_afe_en_3mhz_filt", &H40, &H2, 1)
        Public D2A_ISNS_AFE_EN_3MHZ_FILT_CH6_CH7 As New stRegisterList("d2a_isns_afe_en_3mhz_filt_ch6_ch7", &H40, &H3, 1)
        ''' <summary>
        ''' Word 0x80 is fully assigned. This field takes bits 0–3, then VIN_UVP_EN bit 4,
        ''' TRIM_CLOCK_EN bit 5, GPR_RW_1 bits 6–7 and GPR_RW_2 bits 8–9. The force user-loaded and
        ''' force trim-loaded bits are 10 and 11. PREVENT_NVM_READ, TEST_IN_PROGRESS, SCAN_MODE_EN
        ''' and SOFT_RESET take bits 12 to 15.
        ''' </summary>
        Public GPR_RW_0 As New stRegisterList("gpr_rw_0", &H80, &H0, 4)
        ''' <summary>
        ''' Word 0x88 is fully assigned: GPR_RW_6 bits 0–3, D2P_ATB_V1V_SEL bit 4, this field bits
        ''' 5–6, ANALOG_TB_EN bit 7, GPR_RW_7 bits 8–9 and ANALOG_TB_SEL bits 10–15.
        ''' </summary>
        Public ANALOG_MUX_SEL As New stRegisterList("analog_mux_sel", &H88, &H5, 2)
        Public ANALOG_TB_EN As New stRegisterList("analog_tb_en", &H88, &H7, 1)
        Public ANALOG_TB_SEL As New stRegisterList("analog_tb_sel", &H88, &HA, 6)
        ''' <summary>
        ''' The four test-control bytes fill two words in order: A and B are the low and high bytes
        ''' of 0x8A, and C and D the low and high bytes of 0x8C.
        ''' </summary>
        Public ANALOG_TEST_CTRL_A As New stRegisterList("analog_test_ctrl_a", &H8A, &H0, 8)
        Public ANALOG_TEST_CTRL_B As New stRegisterList("analog_test_ctrl_b", &H8A, &H8, 8)
        Public ANALOG_TEST_CTRL_C As New stRegisterList("analog_test_ctrl_c", &H8C, &H0, 8)
        Public ANALOG_TEST_CTRL_D As New stRegisterList("analog_test_ctrl_d", &H8C, &H8, 8)
        Public CNFG_DEVICE_SPEC As New stRegisterList("cnfg_device_spec", &H18, &H0, 8)
        ''' <summary>
        ''' Config word 0x0 is fully assigned. Bits 0–3 are cnfg_nvm_id_en, bits 4–7 are
        ''' cnfg_nvm_prog_max, bits 8–13 are cnfg_gpr_0, bit 14 is cnfg_mfr_en_hp, and bit 15 is
        ''' cnfg_mfr_en_torritix. Word 0x2 holds cnfg_reserved in the lower byte and cnfg_gpr_1 in the
        ''' upper byte.
        ''' </summary>
        Public CNFG_GPR_0 As New stRegisterList("cnfg_gpr_0", &H0, &H8, 6)
        Public CNFG_GPR_1 As New stRegisterList("cnfg_gpr_1", &H2, &H8, 8)
        Public CNFG_MFR_EN_TORRITIX As New stRegisterList("cnfg_mfr_en_torritix", &H0, &HF, 1)
        Public CNFG_MFR_EN_HP As New stRegisterList("cnfg_mfr_en_hp", &H0, &HE, 1)
        Public CNFG_NVM_ID_EN As New stRegisterList("cnfg_nvm_id_en", &H0, &H0, 4)
        Public CNFG_NVM_PROG_MAX As New stRegisterList("cnfg_nvm_prog_max", &H0, &H4, 4)
        ''' <summary>
        ''' Each of the three password fields takes a whole word: cnfg at 0x1E, trim at 0x1C and
        ''' user at 0x58. A matching TRY_PASSWORD word sits in the read/write region at 0x98, 0x9A
        ''' and 0x9C, and a matching set flag sits in word 0x60 at bits 2, 1 and 3.
        ''' </summary>
        Public CNFG_PASSWORD As New stRegisterList("cnfg_password", &H1E, &H0, 16)
        Public CNFG_RESERVED As New stRegisterList("cnfg_reserved", &H2, &H0, 8)
        ''' <summary>
        ''' Word 0x86 is fully assigned: this field bits 0–3, GPR_RW_5 bits 4–5, IMON_DAC_DIRECT bit
        ''' 6 and IMON_DAC_DIRECT_VALUE bits 7–15.
        ''' </summary>
        Public DFT_MODE As New stRegisterList("dft_mode", &H86, &H0, 4)
        ''' <summary>
        ''' Word 0x8E is fully assigned: DTB_ENABLE bit 0, DTB_DATA_SEL bits 1–7, GPR_RW_8 bits 8–13
        ''' and this field bits 14–15.
        ''' </summary>
        Public DTB_CLK_SEL As New stRegisterList("dtb_clk_sel", &H8E, &HE, 2)
        Public DTB_DATA_SEL As New stRegisterList("dtb_data_sel", &H8E, &H1, 7)
        Public DTB_ENABLE As New stRegisterList("dtb_enable", &H8E, &H0, 1)
        ''' <summary>
        ''' This is bit 11 of word 0x2E, whose upper byte holds eight single-bit flags. The low byte
        ''' belongs to SVID_TIMEOUT_VALUE.
        ''' </summary>
        Public MPOL_INTERFACE_MODE As New stRegisterList("mpol_interface_mode", &H2E, &HB, 1)
        Public INTEL_MPOL_MODE As New stRegisterList("intel_mpol_mode", &H22, &H8, 1)
        Public COMP_PWR_DN_DISABLE As New stRegisterList("comp_pwr_dn_disable", &H22, &H9, 1)
        ''' <summary>
        ''' Word 0x84 is fully assigned. MISC_ADC_FREEZE is bit 0, MADC_TEST_BYPASS bit 1,
        ''' MISC_ADC_SEL bits 2–7 and GPR_RW_4 bits 8–10. FORCE_INITIAL_MEASURE, FORCE_INITIAL_MUX,
        ''' FORCE_OVP_UVPB, this bit and FORCE_VBOOT take bits 11 to 15.
        ''' </summary>
        Public FORCE_COMP_EN As New stRegisterList("force_comp_en", &H84, &HE, 1)
        Public FORCE_INITIAL_MEASURE As New stRegisterList("force_initial_measure", &H84, &HB, 1)
        Public FORCE_INITIAL_MUX As New stRegisterList("force_initial_mux", &H84, &HC, 1)
        ''' <summary>
        ''' The two force bits sit at bits 11 and 10 of word 0x80. The read-only trim-loaded and
        ''' user-loaded flags they are named after sit at bits 14 and 13 of word 0x60.
        ''' </summary>
        Public FORCE_NVM_TRIM_LOADED As New stRegisterList("force_nvm_trim_loaded", &H80, &HB, 1)
        Public FORCE_NVM_USER_LOADED As New stRegisterList("force_nvm_user_loaded", &H80, &HA, 1)
        Public FORCE_OVP_UVPB As New stRegisterList("force_ovp_uvpb", &H84, &HD, 1)
        Public FORCE_VBOOT As New stRegisterList("force_vboot", &H84, &HF, 1)
        ''' <summary>
        ''' FPGA_RO is the high byte of read-only word 0x70. Its selector FPGA_RO_SEL sits in bits
        ''' 0–2 of word 0x96, so it has 8 possible values.
        ''' </summary>
        Public FPGA_RO As New stRegisterList("fpga_ro", &H70, &H8, 8)
        ''' <summary>
        ''' Word 0x96 is fully assigned. This field takes bits 0–2, L0_SELECT_PHASE bits 3–5,
        ''' L1_SELECT_PHASE bits 6–7, GPR_RW_11 bits 8–9 and PX_SELECT bits 10–12. The
        ''' forever-override, address-lock and IR trim lock bits are 13, 14 and 15.
        ''' </summary>
        Public FPGA_RO_SEL As New stRegisterList("fpga_ro_sel", &H96, &H0, 3)
        Public GPR_RW_1 As New stRegisterList("gpr_rw_1", &H80, &H6, 2)
        ''' <summary>
        ''' The GPR_RW indices are not contiguous in address. Fields 0, 1 and 2 are in word 0x80, 3
        ''' in 0x82, 4 in 0x84, 5 in 0x86, 6 and 7 in 0x88, 8 in 0x8E, and 11 in 0x96. No 9 or 10 is
        ''' declared.
        ''' </summary>
        Public GPR_RW_11 As New stRegisterList("gpr_rw_11", &H96, &H8, 2)
        Public GPR_RW_2 As New stRegisterList("gpr_rw_2", &H80, &H8, 2)
        Public GPR_RW_4 As New stRegisterList("gpr_rw_4", &H84, &H8, 3)
        Public GPR_RW_5 As New stRegisterList("gpr_rw_5", &H86, &H4, 2)
        Public GPR_RW_6 As New stRegisterList("gpr_rw_6", &H88, &H0, 4)
        Public GPR_RW_7 As New stRegisterList("gpr_rw_7", &H88, &H8, 2)
        Public GPR_RW_8 As New stRegisterList("gpr_rw_8", &H8E, &H8, 6)
        ''' <summary>
        ''' GPR_TRIM_0 to 5 take the 2-bit gaps (bits 0–1 or 8–9) that the gain-trim fields leave in
        ''' words 0x10 to 0x16. GPR_TRIM_6 is also there. GPR_TRIM_7 and 8 sit in word 0x1A instead.
        ''' </summary>
        Public GPR_TRIM_0 As New stRegisterList("gpr_trim_0", &H10, &H8, 2)
        Public GPR_TRIM_1 As New stRegisterList("gpr_trim_1", &H12, &H0, 2)
        Public GPR_TRIM_2 As New stRegisterList("gpr_trim_2", &H12, &H8, 2)
        Public GPR_TRIM_3 As New stRegisterList("gpr_trim_3", &H14, &H0, 2)
        Public GPR_TRIM_4 As New stRegisterList("gpr_trim_4", &H14, &H8, 2)
        Public GPR_TRIM_5 As New stRegisterList("gpr_trim_5", &H16, &H0, 2)
        ''' <summary>
        ''' The GPR_USR bits are scattered over the user region: 0 at 0x22 bit 11, 1 at 0x2A bits
        ''' 0–1, 2 at 0x2C bit 8, 3 at 0x30 bit 8, 5 at 0x3E bit 0, 6 at 0x40 bit 12 and 9 at 0x46
        ''' bit 9.
        ''' </summary>
        Public GPR_USR_0 As New stRegisterList("gpr_usr_0", &H22, &HB, 1)
        Public GPR_USR_1 As New stRegisterList("gpr_usr_1", &H2A, &H0, 2)
        Public GPR_USR_2 As New stRegisterList("gpr_usr_2", &H2C, &H8, 1)
        Public GPR_USR_3 As New stRegisterList("gpr_usr_3", &H30, &H8, 1)
        Public GPR_USR_5 As New stRegisterList("gpr_usr_5", &H3E, &H0, 1)
        Public GPR_USR_6 As New stRegisterList("gpr_usr_6", &H40, &HC, 1)
        Public GPR_USR_9 As New stRegisterList("gpr_usr_9", &H46, &H9, 1)
        Public GPR_USR_IGP7 As New stRegisterList("gpr_usr_igp7", &H46, &H0, 1)
        Public IMON_DAC_DIRECT As New stRegisterList("imon_dac_direct", &H86, &H6, 1)
        ''' <summary>
        ''' Word 0x82 is fully assigned. The two SVID pull-up enables take bits 0–1, then
        ''' VCC_LPS_DISABLE bit 2, OSC_TRIM_EN bit 3, REF_CLOCK_EN bit 4, TEST_RST_IS_NULL bit 5,
        ''' this bit 6, PHASE_GATE bit 7 and GPR_RW_3 bits 8–15.
        ''' </summary>
        Public IS_INPUT_NULL As New stRegisterList("is_input_null", &H82, &H6, 1)
        Public MADC_TEST_BYPASS As New stRegisterList("madc_test_bypass", &H84, &H1, 1)
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", &H84, &H0, 1)
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", &HC, &H0, 8)
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", &H84, &H2, 6)
        ''' <summary>
        ''' NVM_COMMAND takes the whole of word 0x94. POWER_DOWNS_0 takes word 0x90, and word 0x92
        ''' holds POWER_DOWNS_2 in its low byte.
        ''' </summary>
        Public NVM_COMMAND As New stRegisterList("nvm_command", &H94, &H0, 16)
        Public NVM_PTR_TRIM As New stRegisterList("nvm_ptr_trim", &H62, &H8, 3)
        ''' <summary>
        ''' This fills the high byte of word 0x92, above POWER_DOWNS_2.
        ''' </summary>
        Public NVM_TEST_SLP_MR As New stRegisterList("nvm_test_slp_MR", &H92, &H8, 8)
        Public OSC_TRIM_EN As New stRegisterList("osc_trim_en", &H82, &H3, 1)
        ''' <summary>
        ''' The read-only pass flag sits at bit 0 of word 0x60. The related enable is at word 0x82
        ''' bit 3 and the 8-bit trim value in the low byte of word 0xA.
        ''' </summary>
        Public OSC_TRIM_PASS As New stRegisterList("osc_trim_pass", &H60, &H0, 1)
        Public ENABLE_POC_FLAG As New stRegisterList("enable_poc_flag", &H44, &H1, 1)
        Public PHASE_FAULT As New stRegisterList("phase_fault", &H6C, &H0, 8)
        Public POWER_DOWNS_0 As New stRegisterList("power_downs_0", &H90, &H0, 16)
        Public POWER_DOWNS_2 As New stRegisterList("power_downs_2", &H92, &H0, 8)
        Public PREVENT_NVM_READ As New stRegisterList("prevent_nvm_read", &H80, &HC, 1)
        ''' <summary>
        ''' Word 0xFC holds SILICON_VER in the low byte and this field in the high byte.
        ''' </summary>
        Public PRODUCT_ID As New stRegisterList("product_id", &HFC, &H8, 8)
        Public PS3_SLOW_CLK_DISABLE As New stRegisterList("ps3_slow_clk_disable", &H30, &H9, 1)
        Public PX_SELECT As New stRegisterList("px_select", &H96, &HA, 3)
        Public REF_CLOCK_EN As New stRegisterList("ref_clock_en", &H82, &H4, 1)
        ''' <summary>
        ''' The three bits 4–6 of word 0x60 give raw values 0 to 7, read as (word &gt;&gt; 4) And 7.
        ''' </summary>
        Public RO_SALERT As New stRegisterList("ro_salert", &H60, &H4, 3)
        ''' <summary>
        ''' This sits at bit 8 of trim word 0x8. The similarly named TEST_RST_IS_NULL and
        ''' IS_INPUT_NULL are bits 5 and 6 of read/write word 0x82.
        ''' </summary>
        Public RST_IS_NULL As New stRegisterList("rst_is_null", &H8, &H8, 1)
        Public SCAN_MODE_EN As New stRegisterList("scan_mode_en", &H80, &HE, 1)
        Public SILICON_VER As New stRegisterList("silicon_ver", &HFC, &H0, 8)
        Public SOFT_RESET As New stRegisterList("soft_reset", &H80, &HF, 1)
        Public TEST_IN_PROGRESS As New stRegisterList("test_in_progress", &H80, &HD, 1)
        Public TEST_RST_IS_NULL As New stRegisterList("test_rst_is_null", &H82, &H5, 1)
        Public TRIM_CLOCK_EN As New stRegisterList("trim_clock_en", &H80, &H5, 1)
        Public TRIM_PASSWORD As New stRegisterList("trim_password", &H1C, &H0, 16)
        Public TRIM_PREC_RES As New stRegisterList("trim_prec_res", &HA, &H8, 8)
        ''' <summary>
        ''' The 10-bit value fills bits 6–15 of word 0x6E, so raw = word &gt;&gt; 6, from 0 to 1023.
        ''' </summary>
        Public VAUX_SUPPLY As New stRegisterList("vaux_supply", &H6E, &H6, 10)
        Public VCC_UV_EN As New stRegisterList("vcc_uv_en", &H22, &H2, 1)
        Public VCC_LPS_DISABLE As New stRegisterList("vcc_lps_disable", &H82, &H2, 1)


        '****************************************************



        Public GLOBAL_FAULT_EN As New stRegisterList("global_fault_en", &H22, &HA, 1)
        Public VAUX_UV_EN As New stRegisterList("vaux_uv_en", &H22, &H1, 1)
        ''' <summary>
        ''' Word 0x2A is fully assigned. GPR_USR_1 takes bits 0–1, the write and read protect mode
        ''' bits are 2 and 3, the write and read protect sections take bits 4–5 and 6–7, and this
        ''' bit is 8. DELAY_OCP is bit 9, INPUT_CURRENT_SCALE bits 10–11, the VRHOT warn disable bit
        ''' 12 and VRHOT_MODE bits 13–15.
        ''' </summary>
        Public EN_IOUT_OC_ON_CAT_FAULT As New stRegisterList("en_iout_oc_on_cat_fault", &H2A, &H8, 1)
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", &H22, &H0, 1)
        ''' <summary>
        ''' Bits 3–4 of word 0x22 allow four threshold codes, 0 to 3.
        ''' </summary>
        Public FIXED_OVP_THRESH As New stRegisterList("fixed_ovp_thresh", &H22, &H3, 2)
        ''' <summary>
        ''' The three bits 13–15 give codes 0 to 7, read as word &gt;&gt; 13.
        ''' </summary>
        Public VRHOT_MODE As New stRegisterList("vrhot_mode", &H2A, &HD, 3)
        Public VAUX_OR_TSENSE2_SEL As New stRegisterList("vaux_or_tsense2_sel", &H3E, &H8, 1)
        Public IIN_OC_WARN_ON_VRHOT_DISABLE As New stRegisterList("iin_oc_warn_on_vrhot_disable", &H2A, &HC, 1)
        ''' <summary>
        ''' Word 0x42 holds VAUX_UV_HTH in the low byte and this field in the high byte.
        ''' </summary>
        Public VAUX_UV_LTH As New stRegisterList("vaux_uv_lth", &H42, &H8, 8)
        Public VAUX_UV_HTH As New stRegisterList("vaux_uv_hth", &H42, &H0, 8)
        Public VIN_UVP_EN As New stRegisterList("vin_uvp_en", &H80, &H4, 1)
        ''' <summary>
        ''' FPGA_RW_n sits in word 0x9E + 2 × (n div 2): the low byte for even n and the high byte
        ''' for odd n. For example, n = 3 gives word 0xA0, high byte, and n = 10 gives word 0xA8,
        ''' low byte. The declaration order below lists 10 right after 1.
        ''' </summary>
        Public FPGA_RW_0 As New stRegisterList("fpga_rw_0", &H9E, &H0, 8)
        Public FPGA_RW_1 As New stRegisterList("fpga_rw_1", &H9E, &H8, 8)
        Public FPGA_RW_10 As New stRegisterList("fpga_rw_10", &HA8, &H0, 8)
        Public FPGA_RW_2 As New stRegisterList("fpga_rw_2", &HA0, &H0, 8)
        Public FPGA_RW_3 As New stRegisterList("fpga_rw_3", &HA0, &H8, 8)
        Public FPGA_RW_4 As New stRegisterList("fpga_rw_4", &HA2, &H0, 8)
        Public FPGA_RW_5 As New stRegisterList("fpga_rw_5", &HA2, &H8, 8)
        Public FPGA_RW_6 As New stRegisterList("fpga_rw_6", &HA4, &H0, 8)
        Public FPGA_RW_7 As New stRegisterList("fpga_rw_7", &HA4, &H8, 8)
        Public FPGA_RW_8 As New stRegisterList("fpga_rw_8", &HA6, &H0, 8)
        Public FPGA_RW_9 As New stRegisterList("fpga_rw_9", &HA6, &H8, 8)
        ''' <summary>
        ''' This fills the high byte of word 0x82, above the eight single-bit controls.
        ''' </summary>
        Public GPR_RW_3 As New stRegisterList("gpr_rw_3", &H82, &H8, 8)
        ''' <summary>
        ''' This user-region word at 0x3C is a different field from the read-only GPR_RO_CUSTOMER at
        ''' 0xFA.
        ''' </summary>
        Public GPR_CUSTOMER As New stRegisterList("gpr_customer", &H3C, &H0, 16)
        ''' <summary>
        ''' Word 0x20 is fully assigned: I2C_USE_ADDR_OFFSET bit 0, this 7-bit address bits 1–7,
        ''' I2C_ADD_DATA_DELAY bit 8 and PMB_DEVICE_ADDR bits 9–15. The address sits one bit up, so
        ''' address 0x40 with the offset bit clear gives a low byte of 0x80.
        ''' </summary>
        Public I2C_DEVICE_ADDR As New stRegisterList("i2c_device_addr", &H20, &H1, 7)
        Public I2C_USE_ADDR_OFFSET As New stRegisterList("i2c_use_addr_offset", &H20, &H0, 1)
        ''' <summary>
        ''' The same shift applies one byte higher: bits 9–15 hold the address, so PMBus address
        ''' 0x40 with bit 8 clear gives a high byte of 0x80.
        ''' </summary>
        Public PMB_DEVICE_ADDR As New stRegisterList("pmb_device_addr", &H20, &H9, 7)
        Public I2C_ADD_DATA_DELAY As New stRegisterList("i2c_add_data_delay", &H20, &H8, 1)
        ''' <summary>
        ''' Word 0x3A is fully assigned. PMB_TIMEOUT_DISABLE is bit 0, this bit 1 and PMB_PEC_MODE
        ''' bits 2–3. The two SVID all-call addresses take bits 4–5 and 6–7, and the two local
        ''' addresses bits 8–11 and 12–15.
        ''' </summary>
        Public PMB_SALERT_DISABLE As New stRegisterList("pmb_salert_disable", &H3A, &H1, 1)
        Public PMB_TIMEOUT_DISABLE As New stRegisterList("pmb_timeout_disable", &H3A, &H0, 1)
        Public I2C_HIGH_SPEED_MODE As New stRegisterList("i2c_high_speed_mode", &H3E, &H1, 1)
        ''' <summary>
        ''' This sits at bit 14 of word 0x96, between the forever-override bit 13 and IR_TRIM_LOCK
        ''' bit 15.
        ''' </summary>
        Public I2C_PMB_ADDR_LOCK As New stRegisterList("i2c_pmb_addr_lock", &H96, &HE, 1)
        Public PMB_PEC_MODE As New stRegisterList("pmb_pec_mode", &H3A, &H2, 2)
        ''' <summary>
        ''' The four MFR words are consecutive by address: ID 0x32, DATE 0x34, MODEL 0x36, REVISION
        ''' 0x38. This is not the order they are declared in here.
        ''' </summary>
        Public PMB_MFR_DATE As New stRegisterList("pmb_mfr_date", &H34, &H0, 16)
        Public PMB_MFR_ID As New stRegisterList("pmb_mfr_id", &H32, &H0, 16)
        Public PMB_MFR_MODEL As New stRegisterList("pmb_mfr_model", &H36, &H0, 16)
        Public PMB_MFR_REVISION As New stRegisterList("pmb_mfr_revision", &H38, &H0, 16)
        ''' <summary>
        ''' The two user-data words sit at 0x54 and 0x56 in the common user region. The
        ''' L0_/L1_CMD_USER_DATA fields are separate words at 0x760/0x762 and 0xB60/0xB62.
        ''' </summary>
        Public PMB_USER_DATA_00 As New stRegisterList("pmb_user_data_00", &H54, &H0, 16)
        Public PMB_USER_DATA_01 As New stRegisterList("pmb_user_data_01", &H56, &H0, 16)
        ''' <summary>
        ''' This is bit 8 of word 0x4A, one of the single bits around user gain phases 7 and 8.
        ''' </summary>
        Public D2A_IMON_VDAC_PD As New stRegisterList("d2a_imon_vdac_pd", &H4A, &H8, 1)
        ''' <summary>
        ''' These 9 bits fill bits 7–15 of word 0x86, so raw = word &gt;&gt; 7, from 0 to 511.
        ''' IMON_DAC_DIRECT is the single bit right below, at bit 6.
        ''' </summary>
        Public IMON_DAC_DIRECT_VALUE As New stRegisterList("imon_dac_direct_value", &H86, &H7, 9)
        ''' <summary>
        ''' The two bits 10–11 of word 0x2A allow four scale codes, 0 to 3.
        ''' </summary>
        Public INPUT_CURRENT_SCALE As New stRegisterList("input_current_scale", &H2A, &HA, 2)
        ''' <summary>
        ''' Word 0x30 is fully assigned. This threshold takes the low byte, GPR_USR_3 bit 8,
        ''' PS3_SLOW_CLK_DISABLE bit 9 and PS3_ISENSE_SHUTDOWN_DISABLE bit 10. The PS4 ack, LSADC
        ''' shutdown, DVID-or-decay, enable and sleep bits take bits 11 to 15.
        ''' </summary>
        Public PIN_ALERT_THRESH As New stRegisterList("pin_alert_thresh", &H30, &H0, 8)
        Public SEL_IIN_TOTAL_SOURCE As New stRegisterList("sel_iin_total_source", &H3E, &H3, 1)
        Public SVID_PIN_METHOD_SEL As New stRegisterList("svid_pin_method_sel", &H2C, &HA, 1)
        ''' <summary>
        ''' This is an 8-bit user setting in the low byte of word 0x24. The read-only
        ''' TOTAL_INPUT_POWER is a separate 13-bit field in word 0x72.
        ''' </summary>
        Public TOTAL_INPUT_POWER_MAX As New stRegisterList("total_input_power_max", &H24, &H0, 8)
        ''' <summary>
        ''' Each SVID address pair splits word 0x3A by loop: loop 1 uses all-call bits 4–5 and local
        ''' bits 8–11, and loop 2 uses bits 6–7 and 12–15. For example, local address 5 contributes
        ''' 0x0500 for loop 1 and 0x5000 for loop 2.
        ''' </summary>
        Public SVID_ALLCALL_ADDR_1 As New stRegisterList("svid_allcall_addr_1", &H3A, &H4, 2)
        Public SVID_LOCAL_ADDR_1 As New stRegisterList("svid_local_addr_1", &H3A, &H8, 4)
        ''' <summary>
        ''' This is bit 14 of word 0x2E, in the upper byte of single-bit flags.
        ''' </summary>
        Public VR125_LOOP_2_ADDR_ACTIVE As New stRegisterList("vr125_loop_2_addr_active", &H2E, &HE, 1)
        Public SVID_ALLCALL_ADDR_2 As New stRegisterList("svid_allcall_addr_2", &H3A, &H6, 2)
        Public SVID_LOCAL_ADDR_2 As New stRegisterList("svid_local_addr_2", &H3A, &HC, 4)
        ''' <summary>
        ''' Word 0x2C is fully assigned. This bit is 0, the glitch eater takes bits 1–2, delay skew
        ''' 3–4, filter corner 5–6 and TCO delay mode 7. GPR_USR_2 is bit 8, SVID_BW bit 9 and the
        ''' PIN method bit 10. The clock, data and alert half-drive enables are bits 11–13, and the
        ''' pad output mode takes bits 14–15.
        ''' </summary>
        Public SVID_HYSTERESIS_EN As New stRegisterList("svid_hysteresis_en", &H2C, &H0, 1)
        Public PS3_ISENSE_SHUTDOWN_DISABLE As New stRegisterList("ps3_isense_shutdown_disable", &H30, &HA, 1)
        Public SVID_DISABLE_PS_IN_DVID As New stRegisterList("svid_disable_ps_in_dvid", &H2E, &HA, 1)
        ''' <summary>
        ''' The PS4 bits occupy bits 11 to 15 of word 0x30 in this order: ack 11, LSADC shutdown 12,
        ''' DVID-or-decay 13, enable 14, sleep 15.
        ''' </summary>
        Public PS4_ENABLE As New stRegisterList("ps4_enable", &H30, &HE, 1)
        Public SVID_POWER_STATE_READ_MODE As New stRegisterList("svid_power_state_read_mode", &H2E, &H9, 1)
        Public PS4_ACK_RESPONSE As New stRegisterList("ps4_ack_response", &H30, &HB, 1)
        Public PS4_ALLOW_LSADC_SHUTDOWN As New stRegisterList("ps4_allow_lsadc_shutdown", &H30, &HC, 1)
        Public PS4_ALLOW_SLEEP_MODE As New stRegisterList("ps4_allow_sleep_mode", &H30, &HF, 1)
        Public PS4_DVID_OR_DECAY As New stRegisterList("ps4_dvid_or_decay", &H30, &HD, 1)
        Public SVID_BW As New stRegisterList("svid_bw", &H2C, &H9, 1)
        ''' <summary>
        ''' The timeout fills the low byte of word 0x2E, from 0 to 255. The upper byte is eight
        ''' single-bit flags, bits 8 to 15.
        ''' </summary>
        Public SVID_TIMEOUT_VALUE As New stRegisterList("svid_timeout_value", &H2E, &H0, 8)
        Public IMVP8_MODE As New stRegisterList("imvp8_mode", &H2E, &HC, 1)
        Public VR125_MODE_NVM As New stRegisterList("vr125_mode_nvm", &H2E, &HF, 1)
        Public VR13_MODE As New stRegisterList("vr13_mode", &H2E, &HD, 1)
        Public SVID_ALERT_HALF_DRV_EN As New stRegisterList("svid_alert_half_drv_en", &H2C, &HD, 1)
        Public SVID_ALERT_PULLUP_EN As New stRegisterList("svid_alert_pullup_en", &H82, &H1, 1)
        Public SVID_AUTO_ALERT As New stRegisterList("svid_auto_alert", &H2E, &H8, 1)
        Public SVID_CLK_DATA_PULLUP_EN As New stRegisterList("svid_clk_data_pullup_en", &H82, &H0, 1)
        Public SVID_CLK_HALF_DRV_EN As New stRegisterList("svid_clk_half_drv_en", &H2C, &HB, 1)
        Public SVID_DATA_HALF_DRV_EN As New stRegisterList("svid_data_half_drv_en", &H2C, &HC, 1)
        ''' <summary>
        ''' This is bit 7 of word 0x82, the top of its low byte of single-bit controls.
        ''' </summary>
        Public PHASE_GATE As New stRegisterList("phase_gate", &H82, &H7, 1)
        ''' <summary>
        ''' L0 gets 3 bits (bits 3–5, values 0–7) and L1 only 2 bits (bits 6–7, values 0–3) in word
        ''' 0x96.
        ''' </summary>
        Public L0_SELECT_PHASE As New stRegisterList("L0_select_phase", &H96, &H3, 3)
        Public L1_SELECT_PHASE As New stRegisterList("L1_select_phase", &H96, &H6, 2)
        ''' <summary>
        ''' User gain for phase n sits in word 0x44 + 2 × ((n − 1) div 2), and the matching
        ''' PHn_CURRENT_OFFSET in word 0x4C + 2 × ((n − 1) div 2). Both are at bit 2 for odd n and
        ''' bit 10 for even n. For example, phase 6 gives 0x48 bit 10 and 0x50 bit 10.
        ''' </summary>
        Public ISNS_USER_GAIN_PHASE_1 As New stRegisterList("isns_user_gain_phase_1", &H44, &H2, 6)
        Public PH1_CURRENT_OFFSET As New stRegisterList("ph1_current_offset", &H4C, &H2, 6)
        Public ISNS_USER_GAIN_PHASE_2 As New stRegisterList("isns_user_gain_phase_2", &H44, &HA, 6)
        Public PH2_CURRENT_OFFSET As New stRegisterList("ph2_current_offset", &H4C, &HA, 6)
        Public ISNS_USER_GAIN_PHASE_3 As New stRegisterList("isns_user_gain_phase_3", &H46, &H2, 6)
        Public PH3_CURRENT_OFFSET As New stRegisterList("ph3_current_offset", &H4E, &H2, 6)
        Public ISNS_USER_GAIN_PHASE_4 As New stRegisterList("isns_user_gain_phase_4", &H46, &HA, 6)
        Public PH4_CURRENT_OFFSET As New stRegisterList("ph4_current_offset", &H4E, &HA, 6)
        Public ISNS_USER_GAIN_PHASE_5 As New stRegisterList("isns_user_gain_phase_5", &H48, &H2, 6)
        Public PH5_CURRENT_OFFSET As New stRegisterList("ph5_current_offset", &H50, &H2, 6)
        Public ISNS_USER_GAIN_PHASE_6 As New stRegisterList("isns_user_gain_phase_6", &H48, &HA, 6)
        Public PH6_CURRENT_OFFSET As New stRegisterList("ph6_current_offset", &H50, &HA, 6)
        Public ISNS_USER_GAIN_PHASE_7 As New stRegisterList("isns_user_gain_phase_7", &H4A, &H2, 6)
        Public PH7_CURRENT_OFFSET As New stRegisterList("ph7_current_offset", &H52, &H2, 6)
        Public ISNS_USER_GAIN_PHASE_8 As New stRegisterList("isns_user_gain_phase_8", &H4A, &HA, 6)
        Public PH8_CURRENT_OFFSET As New stRegisterList("ph8_current_offset", &H52, &HA, 6)
        ''' <summary>
        ''' The four SVID timing fields fill bits 1–7 of word 0x2C: glitch eater 1–2, skew 3–4,
        ''' filter corner 5–6 and TCO mode 7.
        ''' </summary>
        Public SVID_DELAY_SKEW As New stRegisterList("svid_delay_skew", &H2C, &H3, 2)
        Public SVID_FILTER_CORNER As New stRegisterList("svid_filter_corner", &H2C, &H5, 2)
        Public SVID_GLITCH_EATER_DEL As New stRegisterList("svid_glitch_eater_del", &H2C, &H1, 2)
        Public SVID_TCO_DELAY_MODE As New stRegisterList("svid_tco_delay_mode", &H2C, &H7, 1)
        ''' <summary>
        ''' This is bit 4 of word 0x88, between GPR_RW_6 and ANALOG_MUX_SEL.
        ''' </summary>
        Public D2P_ATB_V1V_SEL As New stRegisterList("d2p_atb_v1v_sel", &H88, &H4, 1)
        ''' <summary>
        ''' The single-bit LVT thresholds fill the bits that the 6-bit gain fields leave free in
        ''' words 0x44 to 0x4A. Those are bits 0, 1, 8 and 9: here 0x48 bit 8, with bit 9 the
        ''' ID/FAULT1 threshold.
        ''' </summary>
        Public D2P_FAULT2_VSEN3_LVT_THRESH As New stRegisterList("d2p_fault2_vsen3_lvt_thresh", &H48, &H8, 1)
        Public D2P_ID_FAULT1_GPIO_LVT_THRESH As New stRegisterList("d2p_id_fault1_gpio_lvt_thresh", &H48, &H9, 1)
        ''' <summary>
        ''' The output-enable bit OE_B is bit 0 of word 0x40 and the GPIO value bit 1.
        ''' </summary>
        Public D2P_ID_GPIO As New stRegisterList("d2p_id_gpio", &H40, &H1, 1)
        Public D2P_ID_GPIO_OE_B As New stRegisterList("d2p_id_gpio_oe_b", &H40, &H0, 1)
        Public D2P_PSI1_VINSEN_2_LVT_THRESH As New stRegisterList("d2p_psi1_vinsen_2_lvt_thresh", &H4A, &H9, 1)
        Public D2P_PSI2_TSEN_2_LVT_THRESH As New stRegisterList("d2p_psi2_tsen_2_lvt_thresh", &H4A, &H0, 1)
        Public D2P_PWM_LVT_THRESH As New stRegisterList("d2p_pwm_lvt_thresh", &H48, &H1, 1)
        Public D2P_PWRIN_ALERT_LVT_THRESH As New stRegisterList("d2p_pwrin_alert_lvt_thresh", &H4A, &H1, 1)
        Public D2P_SMB_ALERT_LVT_THRESH As New stRegisterList("d2p_smb_alert_lvt_thresh", &H46, &H1, 1)
        Public D2P_SVID_ALL_LVT_THRESH As New stRegisterList("d2p_svid_all_lvt_thresh", &H44, &H0, 1)
        ''' <summary>
        ''' These two bits are the top of word 0x2C, so the pad mode value is word &gt;&gt; 14, from
        ''' 0 to 3.
        ''' </summary>
        Public D2P_SVID_PAD_OUTPUT_MODE As New stRegisterList("d2p_svid_pad_output_mode", &H2C, &HE, 2)
        Public D2P_VRHOT_LVT_THRESH As New stRegisterList("d2p_vrhot_lvt_thresh", &H44, &H8, 1)
        Public D2P_VRRDY_LVT_THRESH As New stRegisterList("d2p_vrrdy_lvt_thresh", &H44, &H9, 1)
        ''' <summary>
        ''' Words 0x26 and 0x28 are split into 4-bit fields. 0x26 holds loop 1's phase-1 threshold
        ''' and deltas 2–4. 0x28 holds loop 1's deltas 5–6 in bits 0–7 and loop 2's phase-1
        ''' threshold and phase-2 delta in bits 8–15.
        ''' </summary>
        Public LOOP_2_PHASE1_THRESH As New stRegisterList("loop_2_phase1_thresh", &H28, &H8, 4)
        Public LOOP_2_PHASE2_DELTA As New stRegisterList("loop_2_phase2_delta", &H28, &HC, 4)
        ''' <summary>
        ''' Loop 1's threshold and delta nibbles run upward from bit 0 of word 0x26, so nibble k is
        ''' (word &gt;&gt; (4 × k)) And &amp;HF. For example, PHASE3_DELTA is k = 2, bits 8–11.
        ''' </summary>
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", &H26, &H0, 4)
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", &H26, &H4, 4)
        Public LOOP_1_PHASE3_DELTA As New stRegisterList("loop_1_phase3_delta", &H26, &H8, 4)
        Public LOOP_1_PHASE4_DELTA As New stRegisterList("loop_1_phase4_delta", &H26, &HC, 4)
        Public LOOP_1_PHASE5_DELTA As New stRegisterList("loop_1_phase5_delta", &H28, &H0, 4)
        Public LOOP_1_PHASE6_DELTA As New stRegisterList("loop_1_phase6_delta", &H28, &H4, 4)
        ''' <summary>
        ''' The ATS enables count down as the bit number goes up: loop 1 at bit 7, loop 2 at bit 6,
        ''' loop 3 at bit 5 of word 0x3E.
        ''' </summary>
        Public PWM_EN_ATS_LOOP_1 As New stRegisterList("pwm_en_ats_loop_1", &H3E, &H7, 1)
        Public PWM_EN_ATS_LOOP_2 As New stRegisterList("pwm_en_ats_loop_2", &H3E, &H6, 1)
        Public PWM_EN_ATS_LOOP_3 As New stRegisterList("pwm_en_ats_loop_3", &H3E, &H5, 1)
        ''' <summary>
        ''' The tri-state boost enables take bits 9 to 13 of word 0x3E: MOD8 at 9, MOD7 at 10, MOD6
        ''' at 11, MOD5 at 12 and MOD14 at 13. The 2-bit one-shot delay takes bits 14–15.
        ''' </summary>
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD14 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod14", &H3E, &HD, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD5 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod5", &H3E, &HC, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD6 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod6", &H3E, &HB, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD7 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod7", &H3E, &HA, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD8 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod8", &H3E, &H9, 1)
        Public D2P_PWM_TRI_STATE_1SHOT_DEL As New stRegisterList("d2p_pwm_tri_state_1shot_del", &H3E, &HE, 2)
        ''' <summary>
        ''' The three try-password words are consecutive in the read/write region: cnfg 0x98, trim
        ''' 0x9A, user 0x9C.
        ''' </summary>
        Public CNFG_TRY_PASSWORD As New stRegisterList("cnfg_try_password", &H98, &H0, 16)
        ''' <summary>
        ''' The protect fields fill bits 2–7 of word 0x2A. The write and read mode bits are 2 and 3,
        ''' and the write and read section fields take 4–5 and 6–7, so each section field has four
        ''' codes.
        ''' </summary>
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", &H2A, &H3, 1)
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", &H2A, &H6, 2)
        Public TRIM_TRY_PASSWORD As New stRegisterList("trim_try_password", &H9A, &H0, 16)
        Public USER_PASSWORD As New stRegisterList("user_password", &H58, &H0, 16)
        Public USER_TRY_PASSWORD As New stRegisterList("user_try_password", &H9C, &H0, 16)
        ''' <summary>
        ''' This is bit 13 of word 0x96, below the address-lock bit 14 and IR_TRIM_LOCK bit 15.
        ''' </summary>
        Public WRITE_PROTECT_FOREVER_OVERRIDE As New stRegisterList("write_protect_forever_override", &H96, &HD, 1)
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", &H2A, &H2, 1)
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", &H2A, &H4, 2)
        ''' <summary>
        ''' The EN controls sit in the upper bits of word 0x40. Source select is bit 9, sequencing
        ''' bits 10–11 and delay time bits 13–15, with GPR_USR_6 at bit 12 between them.
        ''' </summary>
        Public EN_SOURCE_SEL As New stRegisterList("EN_source_sel", &H40, &H9, 1)
        Public EN_SEQUENCING As New stRegisterList("EN_sequencing", &H40, &HA, 2)
        Public EN_DELAY_TIME As New stRegisterList("EN_delay_time", &H40, &HD, 3)
        ''' <summary>
        ''' This is bit 8 of word 0x24, between TOTAL_INPUT_POWER_MAX in the low byte and loop 2's
        ''' PS1 bit at 9.
        ''' </summary>
        Public LOOP_1_READ_IOUT_SCALE As New stRegisterList("loop_1_read_iout_scale", &H24, &H8, 1)
        ''' <summary>
        ''' Bits 5–7 of word 0x22 give codes 0 to 7, read as (word &gt;&gt; 5) And 7.
        ''' </summary>
        Public IMON_MAX_CODE As New stRegisterList("imon_max_code", &H22, &H5, 3)
        Public SEL_MINMAX_IOUT_BW As New stRegisterList("sel_minmax_iout_bw", &H3E, &H2, 1)
        ''' <summary>
        ''' This takes the top three bits of word 0x22, so the code is word &gt;&gt; 13.
        ''' </summary>
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", &H22, &HD, 3)
        ''' <summary>
        ''' This is the top bit of word 0x96, so the word reads as 0x8000 or more when the lock is
        ''' set.
        ''' </summary>
        Public IR_TRIM_LOCK As New stRegisterList("ir_trim_lock", &H96, &HF, 1)
        ''' <summary>
        ''' The L0 trim words are laid out as follows. 0x400 holds the 5mV/10mV BCT trims, low and
        ''' high byte. 0x402 holds the 5mV/10mV AFE offset trims. 0x404 splits into GPR_LOOP_TRIM_0
        ''' bits 0–5, this field bits 6–7, GPR_LOOP_TRIM_1 bits 8–10 and VADC offset bits 11–15.
        ''' </summary>
        Public L0_D2A_AFE_COARSE_VID_TRIM As New stRegisterList("L0_d2a_afe_coarse_vid_trim", &H404, &H6, 2)
        Public L0_D2A_AFE_OS_10MV_TRIM As New stRegisterList("L0_d2a_afe_os_10mv_trim", &H402, &H8, 8)
        Public L0_D2A_AFE_OS_5MV_TRIM As New stRegisterList("L0_d2a_afe_os_5mv_trim", &H402, &H0, 8)
        Public L0_D2A_BCT_BG_10MV_TRIM As New stRegisterList("L0_d2a_bct_bg_10mv_trim", &H400, &H8, 8)
        Public L0_D2A_BCT_BG_5MV_TRIM As New stRegisterList("L0_d2a_bct_bg_5mv_trim", &H400, &H0, 8)
        ''' <summary>
        ''' This 13-bit value fills bits 3–15 of word 0x468, so raw = word &gt;&gt; 3, from 0 to
        ''' 8191. It mirrors the shape of TOTAL_INPUT_POWER.
        ''' </summary>
        Public L0_OUTPUT_CURRENT As New stRegisterList("L0_output_current", &H468, &H3, 13)
        ''' <summary>
        ''' In word 0x460, bits 0–5 are not assigned, L0_PS_MODE takes bits 6–7 and this setting the
        ''' high byte.
        ''' </summary>
        Public L0_SVID_SETTING As New stRegisterList("L0_svid_setting", &H460, &H8, 8)
        Public L0_VADC_OFFSET_TRIM As New stRegisterList("L0_vadc_offset_trim", &H404, &HB, 5)
        ''' <summary>
        ''' Word 0x466 assigns VIN_LOW bit 1, VIN_HIGH bit 2, C_COMP_OUT bit 3, SST state bits 4–7,
        ''' the UV threshold bits 9–11 and the OV threshold bits 13–15. Bits 0, 8 and 12 are not
        ''' assigned.
        ''' </summary>
        Public L0_VOUT_OV_FAULT_THRESH As New stRegisterList("L0_vout_ov_fault_thresh", &H466, &HD, 3)
        Public L0_VOUT_UV_FAULT_THRESH As New stRegisterList("L0_vout_uv_fault_thresh", &H466, &H9, 3)
        ''' <summary>
        ''' Word 0x434 is fully assigned: FC_D bits 0–3, FC_HTH bits 4–7, FC_SHAPE bits 8–10 and
        ''' FC_P bits 11–15.
        ''' </summary>
        Public L0_FC_D As New stRegisterList("L0_fc_d", &H434, &H0, 4)
        ''' <summary>
        ''' Word 0x43A is fully assigned: PB_I bits 0–2, LOADLINE_BW bits 3–7, ERR_LTH bits 8–11,
        ''' FORCE_OFF_TIME bit 12 and this field bits 13–15.
        ''' </summary>
        Public L0_FC_SLOPE_TH As New stRegisterList("L0_fc_slope_th", &H43A, &HD, 3)
        ''' <summary>
        ''' Word 0x438 is fully assigned. PWM_NEG_DLY takes bits 0–1, and the OVP and UVP comp
        ''' enables are bits 2 and 3. DIODE_BRAKE is bit 4, DB_DURATION bits 5–7, MIN_PULSE_WIDTH
        ''' bits 8–11 and this field bits 12–15.
        ''' </summary>
        Public L0_V_LIFT As New stRegisterList("L0_v_lift", &H438, &HC, 4)
        Public L0_ERR_LTH As New stRegisterList("L0_err_lth", &H43A, &H8, 4)
        Public L0_FC_P As New stRegisterList("L0_fc_p", &H434, &HB, 5)
        Public L0_FC_HTH As New stRegisterList("L0_fc_hth", &H434, &H4, 4)
        Public L0_DB_DURATION As New stRegisterList("L0_db_duration", &H438, &H5, 3)
        Public L0_DIODE_BRAKE As New stRegisterList("L0_diode_brake", &H438, &H4, 1)
        Public L0_FC_SHAPE As New stRegisterList("L0_fc_shape", &H434, &H8, 3)
        ''' <summary>
        ''' Word 0x42A is fully assigned: ICC_MAX bits 0–7, DCR_SENSE bit 8, this bit 9, the TSEN
        ''' mode bits 10–11 and LE_TH bits 12–15.
        ''' </summary>
        Public L0_SEL_SVID_OR_PMBUS As New stRegisterList("L0_sel_svid_or_pmbus", &H42A, &H9, 1)
        Public L0_VMAX_VALUE As New stRegisterList("L0_vmax_value", &H43E, &HC, 4)
        Public L0_D2A_TSEN_SEL_MODE_TSEN As New stRegisterList("L0_d2a_tsen_sel_mode_tsen", &H42A, &HA, 2)
        ''' <summary>
        ''' Word 0x428 is fully assigned: this field bits 0–3, DIODE_EMU_X2 bit 4, DIODE_EMU_THRESH
        ''' bits 5–7, DIODE_EMU_PW bits 8–11 and DE_OFF_TIME_ADJ bits 12–15.
        ''' </summary>
        Public L0_TC_OFFSET As New stRegisterList("L0_tc_offset", &H428, &H0, 4)
        Public L0_DCR_SENSE As New stRegisterList("L0_dcr_sense", &H42A, &H8, 1)
        Public L0_C_COMP_OUT As New stRegisterList("L0_c_comp_out", &H466, &H3, 1)
        ''' <summary>
        ''' In word 0x480 only the high byte is used. GPR_LOOP_RW_0 takes bits 8–12, then VMAX_LOCK
        ''' bit 13, this bit 14 and CLEAR_STICKY_CODES bit 15. Bits 0–7 are not assigned.
        ''' </summary>
        Public L0_CLEAR_PHASE_FAULTS As New stRegisterList("L0_clear_phase_faults", &H480, &HE, 1)
        Public L0_CLEAR_STICKY_CODES As New stRegisterList("L0_clear_sticky_codes", &H480, &HF, 1)
        ''' <summary>
        ''' Word 0x462 holds the sticky fail code in the low byte and the non-sticky code in the
        ''' high byte.
        ''' </summary>
        Public L0_FAIL_CODE_NONSTICK As New stRegisterList("L0_fail_code_nonstick", &H462, &H8, 8)
        Public L0_FAIL_CODE_STICKY As New stRegisterList("L0_fail_code_sticky", &H462, &H0, 8)
        Public L0_GPR_LOOP_RW_0 As New stRegisterList("L0_gpr_loop_rw_0", &H480, &H8, 5)
        ''' <summary>
        ''' Word 0x482 is fully assigned: RWP_0 bits 0–1, VID_DIRECT_MODE bits 2–3, RWP_1 bits 4–6
        ''' and VID_DIRECT_VALUE bits 7–15.
        ''' </summary>
        Public L0_GPR_LOOP_RWP_0 As New stRegisterList("L0_gpr_loop_rwp_0", &H482, &H0, 2)
        Public L0_GPR_LOOP_RWP_1 As New stRegisterList("L0_gpr_loop_rwp_1", &H482, &H4, 3)
        ''' <summary>
        ''' Word 0x484 is fully assigned: PROG_PW in the low byte, this field in bits 8–14 and
        ''' FORCE_PW in bit 15.
        ''' </summary>
        Public L0_GPR_LOOP_RWP_2 As New stRegisterList("L0_gpr_loop_rwp_2", &H484, &H8, 7)
        Public L0_GPR_LOOP_TRIM_1 As New stRegisterList("L0_gpr_loop_trim_1", &H404, &H8, 3)
        Public L0_GPR_LOOP_TRIM_0 As New stRegisterList("L0_gpr_loop_trim_0", &H404, &H0, 6)
        ''' <summary>
        ''' The loop user GPR fields take 1- or 2-bit gaps: USR_0 at 0x420 bits 8–9, USR_1 and USR_2
        ''' at 0x422 bits 0–1 and 8–9, USR_3 at 0x424 bits 0–1, and USR_4 at 0x426 bit 8.
        ''' </summary>
        Public L0_GPR_LOOP_USR_0 As New stRegisterList("L0_gpr_loop_usr_0", &H420, &H8, 2)
        Public L0_GPR_LOOP_USR_1 As New stRegisterList("L0_gpr_loop_usr_1", &H422, &H0, 2)
        Public L0_GPR_LOOP_USR_2 As New stRegisterList("L0_gpr_loop_usr_2", &H422, &H8, 2)
        Public L0_GPR_LOOP_USR_3 As New stRegisterList("L0_gpr_loop_usr_3", &H424, &H0, 2)
        Public L0_GPR_LOOP_USR_4 As New stRegisterList("L0_gpr_loop_usr_4", &H426, &H8, 1)
        Public L0_PROG_PW As New stRegisterList("L0_prog_pw", &H484, &H0, 8)
        Public L0_PS_MODE As New stRegisterList("L0_ps_mode", &H460, &H6, 2)
        Public L0_SST_CURR_STATE As New stRegisterList("L0_sst_curr_state", &H466, &H4, 4)
        ''' <summary>
        ''' These 9 bits fill bits 7–15 of word 0x464, so raw = word &gt;&gt; 7, from 0 to 511. Bits
        ''' 0–6 are not assigned.
        ''' </summary>
        Public L0_VID_DECODE As New stRegisterList("L0_vid_decode", &H464, &H7, 9)
        Public L0_VID_DIRECT_MODE As New stRegisterList("L0_vid_direct_mode", &H482, &H2, 2)
        ''' <summary>
        ''' The direct VID value has the same 9-bit, bit-7 shape as L0_VID_DECODE, but in read/write
        ''' word 0x482.
        ''' </summary>
        Public L0_VID_DIRECT_VALUE As New stRegisterList("L0_vid_direct_value", &H482, &H7, 9)
        Public L0_VIN_HIGH As New stRegisterList("L0_vin_high", &H466, &H2, 1)
        Public L0_VIN_LOW As New stRegisterList("L0_vin_low", &H466, &H1, 1)
        ''' <summary>
        ''' Word 0x426 is fully assigned: CAPACITANCE bits 0–7, GPR_LOOP_USR_4 bit 8, PI_FAULT_EN
        ''' bit 9 and this field bits 10–15.
        ''' </summary>
        Public L0_INDUCTOR_NI_THRESH As New stRegisterList("L0_inductor_ni_thresh", &H426, &HA, 6)
        Public L0_DE_OFF_TIME_ADJ As New stRegisterList("L0_de_off_time_adj", &H428, &HC, 4)
        Public L0_DIODE_EMU_PW As New stRegisterList("L0_diode_emu_pw", &H428, &H8, 4)
        Public L0_DIODE_EMU_THRESH As New stRegisterList("L0_diode_emu_thresh", &H428, &H5, 3)
        Public L0_DIODE_EMU_X2 As New stRegisterList("L0_diode_emu_x2", &H428, &H4, 1)
        ''' <summary>
        ''' Word 0x42E is fully assigned: VR_SETTLED_AT_0 bit 0, DVID_SLOW_RAMP_AT_END bit 1,
        ''' body-brake delay bits 2–3, this field bits 4–7 and SVID_VOUT_MAX bits 8–15.
        ''' </summary>
        Public L0_DVID_DELAY As New stRegisterList("L0_dvid_delay", &H42E, &H4, 4)
        Public L0_DVID_BODY_BRAKE_DELAY As New stRegisterList("L0_dvid_body_brake_delay", &H42E, &H2, 2)
        Public L0_CAPACITANCE As New stRegisterList("L0_capacitance", &H426, &H0, 8)
        ''' <summary>
        ''' Word 0x432 is fully assigned. HSPB exit latency takes bits 0–3, this field bits 4–5, the
        ''' slow slew rate bits 6–7 and HSPB enter latency bits 8–10. AUTO_PS_MODE is bit 11,
        ''' PS_OVERRIDE bit 12 and PS_OVERRIDE_VAL bits 13–15.
        ''' </summary>
        Public L0_REDUCE_DVID_SPEED As New stRegisterList("L0_reduce_dvid_speed", &H432, &H4, 2)
        ''' <summary>
        ''' Word 0x430 is fully assigned: this field bits 0–3, SVID_FINE_OFFSET bits 4–7 and
        ''' SVID_VOUT_OFFSET bits 8–15.
        ''' </summary>
        Public L0_SVID_SLEW_RATE_FAST As New stRegisterList("L0_svid_slew_rate_fast", &H430, &H0, 4)
        Public L0_SVID_SLEW_RATE_SLOW As New stRegisterList("L0_svid_slew_rate_slow", &H432, &H6, 2)
        Public L0_TSEN_FAULT_EN As New stRegisterList("L0_tsen_fault_en", &H420, &HB, 1)
        Public L0_PI_FAULT_EN As New stRegisterList("L0_pi_fault_en", &H426, &H9, 1)
        Public L0_TSEN_FAULT_SHUTDOWN As New stRegisterList("L0_tsen_fault_shutdown", &H420, &HA, 1)
        ''' <summary>
        ''' Word 0x43C holds INDUCTANCE_RECIPROCAL in the low byte and this limit in the high byte.
        ''' </summary>
        Public L0_PHASE_CURRENT_LIMIT As New stRegisterList("L0_phase_current_limit", &H43C, &H8, 8)
        ''' <summary>
        ''' Word 0x43E is fully assigned: PSI_OC_EN bit 0, this limit bits 1–6 (0 to 63),
        ''' TEMPERATURE_OFFSET bits 7–11 and VMAX_VALUE bits 12–15.
        ''' </summary>
        Public L0_PSI_OC_LIMIT As New stRegisterList("L0_psi_oc_limit", &H43E, &H1, 6)
        Public L0_PSI_OC_EN As New stRegisterList("L0_psi_oc_en", &H43E, &H0, 1)
        Public L0_C_COMP_OVP_EN As New stRegisterList("L0_c_comp_ovp_en", &H438, &H2, 1)
        Public L0_C_COMP_UVP_EN As New stRegisterList("L0_c_comp_uvp_en", &H438, &H3, 1)
        ''' <summary>
        ''' Word 0x42C is fully assigned. SVID_VBOOT takes the low byte, and bits 8 to 12 are the
        ''' DVID alert mode and the alert-in-decay, on-0V, on-slew and on-startup bits. Bits 13, 14
        ''' and 15 are this step select, LOCK_VID and VR_READY_0V.
        ''' </summary>
        Public L0_SVID_VID_STEP_SEL As New stRegisterList("L0_svid_vid_step_sel", &H42C, &HD, 1)
        Public L0_DVID_SLOW_RAMP_AT_END As New stRegisterList("L0_dvid_slow_ramp_at_end", &H42E, &H1, 1)
        Public L0_VR_SETTLED_AT_0 As New stRegisterList("L0_vr_settled_at_0", &H42E, &H0, 1)
        Public L0_SVID_VR_READY_0V As New stRegisterList("L0_svid_vr_ready_0v", &H42C, &HF, 1)
        Public L0_ICC_MAX As New stRegisterList("L0_icc_max", &H42A, &H0, 8)
        Public L0_SVID_LOCK_VID As New stRegisterList("L0_svid_lock_vid", &H42C, &HE, 1)
        Public L0_SVID_VOUT_MAX As New stRegisterList("L0_svid_vout_max", &H42E, &H8, 8)
        Public L0_LOADLINE_BW As New stRegisterList("L0_loadline_bw", &H43A, &H3, 5)
        Public L0_PS_OVERRIDE As New stRegisterList("L0_ps_override", &H432, &HC, 1)
        Public L0_PS_OVERRIDE_VAL As New stRegisterList("L0_ps_override_val", &H432, &HD, 3)
        Public L0_VMAX_LOCK As New stRegisterList("L0_vmax_lock", &H480, &HD, 1)
        Public L0_DUTYC_ADJ As New stRegisterList("L0_dutyc_adj", &H420, &HC, 4)
        Public L0_IIN_FIXED_OFFSET As New stRegisterList("L0_iin_fixed_offset", &H420, &H4, 4)
        Public L0_IIN_PER_PHASE_OFFSET As New stRegisterList("L0_iin_per_phase_offset", &H420, &H0, 4)
        Public L0_SVID_VOUT_OFFSET As New stRegisterList("L0_svid_vout_offset", &H430, &H8, 8)
        Public L0_TEMPERATURE_OFFSET As New stRegisterList("L0_temperature_offset", &H43E, &H7, 5)
        Public L0_SVID_FINE_OFFSET As New stRegisterList("L0_svid_fine_offset", &H430, &H4, 4)
        Public L0_PWM_NEG_DLY As New stRegisterList("L0_pwm_neg_dly", &H438, &H0, 2)
        ''' <summary>
        ''' Word 0x436 is fully assigned: this field bits 0–2, HSPB_THRESH bits 3–7, HSPB_ERR_TH
        ''' bits 8–11 and HSPB_FREQ_TH bits 12–15.
        ''' </summary>
        Public L0_PWM_POS_DLY As New stRegisterList("L0_pwm_pos_dly", &H436, &H0, 3)
        Public L0_HSPB_EXIT_LATENCY As New stRegisterList("L0_hspb_exit_latency", &H432, &H0, 4)
        Public L0_HSPB_THRESH As New stRegisterList("L0_hspb_thresh", &H436, &H3, 5)
        Public L0_HSPB_ERR_TH As New stRegisterList("L0_hspb_err_th", &H436, &H8, 4)
        Public L0_HSPB_FREQ_TH As New stRegisterList("L0_hspb_freq_th", &H436, &HC, 4)
        Public L0_HSPB_ENTER_LATENCY As New stRegisterList("L0_hspb_enter_latency", &H432, &H8, 3)
        Public L0_INDUCTANCE_RECIPROCAL As New stRegisterList("L0_inductance_reciprocal", &H43C, &H0, 8)
        Public L0_PB_I As New stRegisterList("L0_pb_i", &H43A, &H0, 3)
        ''' <summary>
        ''' The three gain fields are 6 bits each, 0 to 63. KP and KI take bits 2–7 and 10–15 of
        ''' word 0x422. KD takes bits 2–7 of word 0x424, whose high byte holds KPOLE1 and KPOLE2 as
        ''' nibbles.
        ''' </summary>
        Public L0_KD As New stRegisterList("L0_kd", &H424, &H2, 6)
        Public L0_KI As New stRegisterList("L0_ki", &H422, &HA, 6)
        Public L0_KP As New stRegisterList("L0_kp", &H422, &H2, 6)
        Public L0_KPOLE1 As New stRegisterList("L0_kpole1", &H424, &H8, 4)
        Public L0_KPOLE2 As New stRegisterList("L0_kpole2", &H424, &HC, 4)
        Public L0_LE_TH As New stRegisterList("L0_le_th", &H42A, &HC, 4)
        Public L0_AUTO_PS_MODE As New stRegisterList("L0_auto_ps_mode", &H432, &HB, 1)
        Public L0_FORCE_OFF_TIME As New stRegisterList("L0_force_off_time", &H43A, &HC, 1)
        Public L0_FORCE_PW As New stRegisterList("L0_force_pw", &H484, &HF, 1)
        Public L0_MIN_PULSE_WIDTH As New stRegisterList("L0_min_pulse_width", &H438, &H8, 4)
        Public L0_SVID_VBOOT As New stRegisterList("L0_svid_vboot", &H42C, &H0, 8)
        Public L0_SVID_ALERT_ON_0V As New stRegisterList("L0_svid_alert_on_0v", &H42C, &HA, 1)
        Public L0_DVID_ALERT_MODE As New stRegisterList("L0_dvid_alert_mode", &H42C, &H8, 1)
        Public L0_SVID_ALERT_IN_DECAY As New stRegisterList("L0_svid_alert_in_decay", &H42C, &H9, 1)
        Public L0_SVID_ALERT_ON_SLEW_RATE As New stRegisterList("L0_svid_alert_on_slew_rate", &H42C, &HB, 1)
        Public L0_SVID_ALERT_ON_STARTUP As New stRegisterList("L0_svid_alert_on_startup", &H42C, &HC, 1)
        ''' <summary>
        ''' Every L1_ field below repeats an L0_ field with 0x400 added to the address, keeping the
        ''' same bit and width. For example, L1_KP at 0x822 matches L0_KP at 0x422, and this trim at
        ''' 0x804 matches 0x404.
        ''' </summary>
        Public L1_D2A_AFE_COARSE_VID_TRIM As New stRegisterList("L1_d2a_afe_coarse_vid_trim", &H804, &H6, 2)
        Public L1_D2A_AFE_OS_10MV_TRIM As New stRegisterList("L1_d2a_afe_os_10mv_trim", &H802, &H8, 8)
        Public L1_D2A_AFE_OS_5MV_TRIM As New stRegisterList("L1_d2a_afe_os_5mv_trim", &H802, &H0, 8)
        Public L1_D2A_BCT_BG_10MV_TRIM As New stRegisterList("L1_d2a_bct_bg_10mv_trim", &H800, &H8, 8)
        Public L1_D2A_BCT_BG_5MV_TRIM As New stRegisterList("L1_d2a_bct_bg_5mv_trim", &H800, &H0, 8)
        ''' <summary>
        ''' This mirrors L0_OUTPUT_CURRENT: 13 bits from bit 3 of word 0x868, so raw = word &gt;&gt;
        ''' 3.
        ''' </summary>
        Public L1_OUTPUT_CURRENT As New stRegisterList("L1_output_current", &H868, &H3, 13)
        Public L1_SVID_SETTING As New stRegisterList("L1_svid_setting", &H860, &H8, 8)
        Public L1_VADC_OFFSET_TRIM As New stRegisterList("L1_vadc_offset_trim", &H804, &HB, 5)
        Public L1_VOUT_OV_FAULT_THRESH As New stRegisterList("L1_vout_ov_fault_thresh", &H866, &HD, 3)
        Public L1_VOUT_UV_FAULT_THRESH As New stRegisterList("L1_vout_uv_fault_thresh", &H866, &H9, 3)
        Public L1_FC_D As New stRegisterList("L1_fc_d", &H834, &H0, 4)
        Public L1_FC_SLOPE_TH As New stRegisterList("L1_fc_slope_th", &H83A, &HD, 3)
        Public L1_V_LIFT As New stRegisterList("L1_v_lift", &H838, &HC, 4)
        Public L1_ERR_LTH As New stRegisterList("L1_err_lth", &H83A, &H8, 4)
        Public L1_FC_P As New stRegisterList("L1_fc_p", &H834, &HB, 5)
        Public L1_FC_HTH As New stRegisterList("L1_fc_hth", &H834, &H4, 4)
        ''' <summary>
        ''' Word 0x838 repeats L0's 0x438 layout, with this duration at bits 5–7 read as (word
        ''' &gt;&gt; 5) And 7.
        ''' </summary>
        Public L1_DB_DURATION As New stRegisterList("L1_db_duration", &H838, &H5, 3)
        Public L1_DIODE_BRAKE As New stRegisterList("L1_diode_brake", &H838, &H4, 1)
        Public L1_FC_SHAPE As New stRegisterList("L1_fc_shape", &H834, &H8, 3)
        Public L1_SEL_SVID_OR_PMBUS As New stRegisterList("L1_sel_svid_or_pmbus", &H82A, &H9, 1)
        Public L1_VMAX_VALUE As New stRegisterList("L1_vmax_value", &H83E, &HC, 4)
        Public L1_D2A_TSEN_SEL_MODE_TSEN As New stRegisterList("L1_d2a_tsen_sel_mode_tsen", &H82A, &HA, 2)
        Public L1_TC_OFFSET As New stRegisterList("L1_tc_offset", &H828, &H0, 4)
        Public L1_DCR_SENSE As New stRegisterList("L1_dcr_sense", &H82A, &H8, 1)
        Public L1_C_COMP_OUT As New stRegisterList("L1_c_comp_out", &H866, &H3, 1)
        Public L1_CLEAR_PHASE_FAULTS As New stRegisterList("L1_clear_phase_faults", &H880, &HE, 1)
        Public L1_CLEAR_STICKY_CODES As New stRegisterList("L1_clear_sticky_codes", &H880, &HF, 1)
        Public L1_FAIL_CODE_NONSTICK As New stRegisterList("L1_fail_code_nonstick", &H862, &H8, 8)
        Public L1_FAIL_CODE_STICKY As New stRegisterList("L1_fail_code_sticky", &H862, &H0, 8)
        Public L1_GPR_LOOP_RW_0 As New stRegisterList("L1_gpr_loop_rw_0", &H880, &H8, 5)
        Public L1_GPR_LOOP_RWP_0 As New stRegisterList("L1_gpr_loop_rwp_0", &H882, &H0, 2)
        Public L1_GPR_LOOP_RWP_1 As New stRegisterList("L1_gpr_loop_rwp_1", &H882, &H4, 3)
        Public L1_GPR_LOOP_RWP_2 As New stRegisterList("L1_gpr_loop_rwp_2", &H884, &H8, 7)
        Public L1_GPR_LOOP_TRIM_1 As New stRegisterList("L1_gpr_loop_trim_1", &H804, &H8, 3)
        Public L1_GPR_LOOP_TRIM_0 As New stRegisterList("L1_gpr_loop_trim_0", &H804, &H0, 6)
        Public L1_GPR_LOOP_USR_0 As New stRegisterList("L1_gpr_loop_usr_0", &H820, &H8, 2)
        Public L1_GPR_LOOP_USR_1 As New stRegisterList("L1_gpr_loop_usr_1", &H822, &H0, 2)
        Public L1_GPR_LOOP_USR_2 As New stRegisterList("L1_gpr_loop_usr_2", &H822, &H8, 2)
        Public L1_GPR_LOOP_USR_3 As New stRegisterList("L1_gpr_loop_usr_3", &H824, &H0, 2)
        Public L1_GPR_LOOP_USR_4 As New stRegisterList("L1_gpr_loop_usr_4", &H826, &H8, 1)
        Public L1_PROG_PW As New stRegisterList("L1_prog_pw", &H884, &H0, 8)
        Public L1_PS_MODE As New stRegisterList("L1_ps_mode", &H860, &H6, 2)
        Public L1_SST_CURR_STATE As New stRegisterList("L1_sst_curr_state", &H866, &H4, 4)
        ''' <summary>
        ''' This repeats the 9-bit shape at bit 7 of word 0x864, so raw = word &gt;&gt; 7, from 0 to
        ''' 511.
        ''' </summary>
        Public L1_VID_DECODE As New stRegisterList("L1_vid_decode", &H864, &H7, 9)
        Public L1_VID_DIRECT_MODE As New stRegisterList("L1_vid_direct_mode", &H882, &H2, 2)
        Public L1_VID_DIRECT_VALUE As New stRegisterList("L1_vid_direct_value", &H882, &H7, 9)
        Public L1_VIN_HIGH As New stRegisterList("L1_vin_high", &H866, &H2, 1)
        Public L1_VIN_LOW As New stRegisterList("L1_vin_low", &H866, &H1, 1)
        Public L1_INDUCTOR_NI_THRESH As New stRegisterList("L1_inductor_ni_thresh", &H826, &HA, 6)
        Public L1_DE_OFF_TIME_ADJ As New stRegisterList("L1_de_off_time_adj", &H828, &HC, 4)
        Public L1_DIODE_EMU_PW As New stRegisterList("L1_diode_emu_pw", &H828, &H8, 4)
        Public L1_DIODE_EMU_THRESH As New stRegisterList("L1_diode_emu_thresh", &H828, &H5, 3)
        Public L1_DIODE_EMU_X2 As New stRegisterList("L1_diode_emu_x2", &H828, &H4, 1)
        Public L1_DVID_DELAY As New stRegisterList("L1_dvid_delay", &H82E, &H4, 4)
        Public L1_DVID_BODY_BRAKE_DELAY As New stRegisterList("L1_dvid_body_brake_delay", &H82E, &H2, 2)
        Public L1_CAPACITANCE As New stRegisterList("L1_capacitance", &H826, &H0, 8)
        Public L1_REDUCE_DVID_SPEED As New stRegisterList("L1_reduce_dvid_speed", &H832, &H4, 2)
        Public L1_SVID_SLEW_RATE_FAST As New stRegisterList("L1_svid_slew_rate_fast", &H830, &H0, 4)
        Public L1_SVID_SLEW_RATE_SLOW As New stRegisterList("L1_svid_slew_rate_slow", &H832, &H6, 2)
        Public L1_TSEN_FAULT_EN As New stRegisterList("L1_tsen_fault_en", &H820, &HB, 1)
        Public L1_PI_FAULT_EN As New stRegisterList("L1_pi_fault_en", &H826, &H9, 1)
        Public L1_TSEN_FAULT_SHUTDOWN As New stRegisterList("L1_tsen_fault_shutdown", &H820, &HA, 1)
        Public L1_PHASE_CURRENT_LIMIT As New stRegisterList("L1_phase_current_limit", &H83C, &H8, 8)
        Public L1_PSI_OC_LIMIT As New stRegisterList("L1_psi_oc_limit", &H83E, &H1, 6)
        Public L1_PSI_OC_EN As New stRegisterList("L1_psi_oc_en", &H83E, &H0, 1)
        Public L1_C_COMP_OVP_EN As New stRegisterList("L1_c_comp_ovp_en", &H838, &H2, 1)
        Public L1_C_COMP_UVP_EN As New stRegisterList("L1_c_comp_uvp_en", &H838, &H3, 1)
        Public L1_SVID_VID_STEP_SEL As New stRegisterList("L1_svid_vid_step_sel", &H82C, &HD, 1)
        Public L1_DVID_SLOW_RAMP_AT_END As New stRegisterList("L1_dvid_slow_ramp_at_end", &H82E, &H1, 1)
        Public L1_VR_SETTLED_AT_0 As New stRegisterList("L1_vr_settled_at_0", &H82E, &H0, 1)
        Public L1_SVID_VR_READY_0V As New stRegisterList("L1_svid_vr_ready_0v", &H82C, &HF, 1)
        Public L1_ICC_MAX As New stRegisterList("L1_icc_max", &H82A, &H0, 8)
        Public L1_SVID_LOCK_VID As New stRegisterList("L1_svid_lock_vid", &H82C, &HE, 1)
        Public L1_SVID_VOUT_MAX As New stRegisterList("L1_svid_vout_max", &H82E, &H8, 8)
        Public L1_LOADLINE_BW As New stRegisterList("L1_loadline_bw", &H83A, &H3, 5)
        Public L1_PS_OVERRIDE As New stRegisterList("L1_ps_override", &H832, &HC, 1)
        Public L1_PS_OVERRIDE_VAL As New stRegisterList("L1_ps_override_val", &H832, &HD, 3)
        Public L1_VMAX_LOCK As New stRegisterList("L1_vmax_lock", &H880, &HD, 1)
        Public L1_DUTYC_ADJ As New stRegisterList("L1_dutyc_adj", &H820, &HC, 4)
        Public L1_IIN_FIXED_OFFSET As New stRegisterList("L1_iin_fixed_offset", &H820, &H4, 4)
        Public L1_IIN_PER_PHASE_OFFSET As New stRegisterList("L1_iin_per_phase_offset", &H820, &H0, 4)
        Public L1_SVID_VOUT_OFFSET As New stRegisterList("L1_svid_vout_offset", &H830, &H8, 8)
        Public L1_TEMPERATURE_OFFSET As New stRegisterList("L1_temperature_offset", &H83E, &H7, 5)
        Public L1_SVID_FINE_OFFSET As New stRegisterList("L1_svid_fine_offset", &H830, &H4, 4)
        Public L1_PWM_NEG_DLY As New stRegisterList("L1_pwm_neg_dly", &H838, &H0, 2)
        Public L1_PWM_POS_DLY As New stRegisterList("L1_pwm_pos_dly", &H836, &H0, 3)
        Public L1_HSPB_EXIT_LATENCY As New stRegisterList("L1_hspb_exit_latency", &H832, &H0, 4)
        Public L1_HSPB_THRESH As New stRegisterList("L1_hspb_thresh", &H836, &H3, 5)
        Public L1_HSPB_ERR_TH As New stRegisterList("L1_hspb_err_th", &H836, &H8, 4)
        Public L1_HSPB_FREQ_TH As New stRegisterList("L1_hspb_freq_th", &H836, &HC, 4)
        Public L1_HSPB_ENTER_LATENCY As New stRegisterList("L1_hspb_enter_latency", &H832, &H8, 3)
        Public L1_INDUCTANCE_RECIPROCAL As New stRegisterList("L1_inductance_reciprocal", &H83C, &H0, 8)
        Public L1_PB_I As New stRegisterList("L1_pb_i", &H83A, &H0, 3)
        ''' <summary>
        ''' L1's KD, KI and KP sit at 0x824 and 0x822 with the same bits as L0's: 2–7 and 10–15.
        ''' </summary>
        Public L1_KD As New stRegisterList("L1_kd", &H824, &H2, 6)
        Public L1_KI As New stRegisterList("L1_ki", &H822, &HA, 6)
        Public L1_KP As New stRegisterList("L1_kp", &H822, &H2, 6)
        Public L1_KPOLE1 As New stRegisterList("L1_kpole1", &H824, &H8, 4)
        Public L1_KPOLE2 As New stRegisterList("L1_kpole2", &H824, &HC, 4)
        Public L1_LE_TH As New stRegisterList("L1_le_th", &H82A, &HC, 4)
        Public L1_AUTO_PS_MODE As New stRegisterList("L1_auto_ps_mode", &H832, &HB, 1)
        Public L1_FORCE_OFF_TIME As New stRegisterList("L1_force_off_time", &H83A, &HC, 1)
        Public L1_FORCE_PW As New stRegisterList("L1_force_pw", &H884, &HF, 1)
        Public L1_MIN_PULSE_WIDTH As New stRegisterList("L1_min_pulse_width", &H838, &H8, 4)
        ''' <summary>
        ''' This is the low byte of word 0x82C, whose upper byte holds the L1 alert, step, lock and
        ''' ready bits.
        ''' </summary>
        Public L1_SVID_VBOOT As New stRegisterList("L1_svid_vboot", &H82C, &H0, 8)
        Public L1_SVID_ALERT_ON_0V As New stRegisterList("L1_svid_alert_on_0v", &H82C, &HA, 1)
        Public L1_DVID_ALERT_MODE As New stRegisterList("L1_dvid_alert_mode", &H82C, &H8, 1)
        Public L1_SVID_ALERT_IN_DECAY As New stRegisterList("L1_svid_alert_in_decay", &H82C, &H9, 1)
        Public L1_SVID_ALERT_ON_SLEW_RATE As New stRegisterList("L1_svid_alert_on_slew_rate", &H82C, &HB, 1)
        Public L1_SVID_ALERT_ON_STARTUP As New stRegisterList("L1_svid_alert_on_startup", &H82C, &HC, 1)

        ''' <summary>
        ''' Each CMD field's address is 0x600 plus twice its PMBus command code, so each command
        ''' gets its own word. For example, PAGE (0x00) maps to 0x600, WRITE_PROTECT (0x10) to 0x620
        ''' and VOUT_MODE (0x20) to 0x640. The 0x600 start is 0x200 above the L0 loop base.
        ''' </summary>
        Public L0_CMD_PAGE As New stRegisterList("L0_CMD_PAGE", &H600, &H0, 16)
        ''' <summary>
        ''' Commands declared as 8 bits sit in the upper byte of their word (bit 8, width 8) and
        ''' leave the lower byte unassigned. Word-sized commands take bits 0–15.
        ''' </summary>
        Public L0_CMD_OPERATION As New stRegisterList("L0_CMD_OPERATION", &H602, &H8, 8)
        Public L0_CMD_ON_OFF_CONFIG As New stRegisterList("L0_CMD_ON_OFF_CONFIG", &H604, &H8, 8)
        Public L0_CMD_CLEAR_FAULTS As New stRegisterList("L0_CMD_CLEAR_FAULTS", &H606, &H0, 16)
        Public L0_CMD_WRITE_PROTECT As New stRegisterList("L0_CMD_WRITE_PROTECT", &H620, &H8, 8)
        ''' <summary>
        ''' RESTORE_DEFAULT_ALL (0x12) maps to 0x624, and STORE_USER_ALL (0x15) and RESTORE_USER_ALL
        ''' (0x16) to 0x62A and 0x62C. Codes with no field declared, such as 0x13 and 0x14, leave
        ''' their words unused.
        ''' </summary>
        Public L0_CMD_RESTORE_DEFAULT_ALL As New stRegisterList("L0_CMD_RESTORE_DEFAULT_ALL", &H624, &H0, 16)
        Public L0_CMD_STORE_USER_ALL As New stRegisterList("L0_CMD_STORE_USER_ALL", &H62A, &H0, 16)
        Public L0_CMD_RESTORE_USER_ALL As New stRegisterList("L0_CMD_RESTORE_USER_ALL", &H62C, &H0, 16)
        Public L0_CMD_CAPABILITY As New stRegisterList("L0_CMD_CAPABILITY", &H632, &H0, 16)
        Public L0_CMD_SMBALERT_MASK As New stRegisterList("L0_CMD_SMBALERT_MASK", &H636, &H0, 16)
        ''' <summary>
        ''' VOUT_MODE (0x20) maps to 0x600 + 0x40 = 0x640, in the upper byte. VOUT_COMMAND (0x21)
        ''' then follows at 0x642 as a full word.
        ''' </summary>
        Public L0_CMD_VOUT_MODE As New stRegisterList("L0_CMD_VOUT_MODE", &H640, &H8, 8)
        Public L0_CMD_VOUT_COMMAND As New stRegisterList("L0_CMD_VOUT_COMMAND", &H642, &H0, 16)
        Public L0_CMD_VOUT_TRIM As New stRegisterList("L0_CMD_VOUT_TRIM", &H644, &H0, 16)
        Public L0_CMD_VOUT_MAX As New stRegisterList("L0_CMD_VOUT_MAX", &H648, &H0, 16)
        Public L0_CMD_VOUT_MARGIN_HIGH As New stRegisterList("L0_CMD_VOUT_MARGIN_HIGH", &H64A, &H0, 16)
        Public L0_CMD_VOUT_MARGIN_LOW As New stRegisterList("L0_CMD_VOUT_MARGIN_LOW", &H64C, &H0, 16)
        Public L0_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L0_CMD_VOUT_TRANSITION_RATE", &H64E, &H0, 16)
        Public L0_CMD_VOUT_DROOP As New stRegisterList("L0_CMD_VOUT_DROOP", &H650, &H0, 16)
        Public L0_CMD_FREQUENCY_SWITCH As New stRegisterList("L0_CMD_FREQUENCY_SWITCH", &H666, &H0, 16)
        Public L0_CMD_VIN_ON As New stRegisterList("L0_CMD_VIN_ON", &H66A, &H0, 16)
        Public L0_CMD_VIN_OFF As New stRegisterList("L0_CMD_VIN_OFF", &H66C, &H0, 16)
        Public L0_CMD_IOUT_CAL_GAIN As New stRegisterList("L0_CMD_IOUT_CAL_GAIN", &H670, &H0, 16)
        Public L0_CMD_IOUT_CAL_OFFSET As New stRegisterList("L0_CMD_IOUT_CAL_OFFSET", &H672, &H0, 16)
        ''' <summary>
        ''' Fault limits and their responses take adjacent codes. OV_FAULT_LIMIT (0x40) is a full
        ''' word at 0x680, and OV_FAULT_RESPONSE (0x41) the upper byte of 0x682.
        ''' </summary>
        Public L0_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("L0_CMD_VOUT_OV_FAULT_LIMIT", &H680, &H0, 16)
        Public L0_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VOUT_OV_FAULT_RESPONSE", &H682, &H8, 8)
        Public L0_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("L0_CMD_VOUT_OV_WARN_LIMIT", &H684, &H0, 16)
        Public L0_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("L0_CMD_VOUT_UV_WARN_LIMIT", &H686, &H0, 16)
        Public L0_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("L0_CMD_VOUT_UV_FAULT_LIMIT", &H688, &H0, 16)
        Public L0_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VOUT_UV_FAULT_RESPONSE", &H68A, &H8, 8)
        Public L0_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L0_CMD_IOUT_OC_FAULT_LIMIT", &H68C, &H0, 16)
        Public L0_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L0_CMD_IOUT_OC_FAULT_RESPONSE", &H68E, &H8, 8)
        ''' <summary>
        ''' IOUT_OC_WARN_LIMIT (0x4A) maps to 0x694. The words for codes 0x48 and 0x49 at 0x690 and
        ''' 0x692 have no field declared.
        ''' </summary>
        Public L0_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("L0_CMD_IOUT_OC_WARN_LIMIT", &H694, &H0, 16)
        Public L0_CMD_OT_FAULT_LIMIT As New stRegisterList("L0_CMD_OT_FAULT_LIMIT", &H69E, &H0, 16)
        Public L0_CMD_OT_FAULT_RESPONSE As New stRegisterList("L0_CMD_OT_FAULT_RESPONSE", &H6A0, &H8, 8)
        Public L0_CMD_OT_WARN_LIMIT As New stRegisterList("L0_CMD_OT_WARN_LIMIT", &H6A2, &H0, 16)
        Public L0_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L0_CMD_VIN_OV_FAULT_LIMIT", &H6AA, &H0, 16)
        Public L0_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VIN_OV_FAULT_RESPONSE", &H6AC, &H8, 8)
        Public L0_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("L0_CMD_VIN_UV_WARN_LIMIT", &H6B0, &H0, 16)
        Public L0_CMD_IIN_OC_WARN_LIMIT As New stRegisterList("L0_CMD_IIN_OC_WARN_LIMIT", &H6BA, &H0, 16)
        Public L0_CMD_POWER_GOOD_ON As New stRegisterList("L0_CMD_POWER_GOOD_ON", &H6BC, &H0, 16)
        Public L0_CMD_POWER_GOOD_OFF As New stRegisterList("L0_CMD_POWER_GOOD_OFF", &H6BE, &H0, 16)
        Public L0_CMD_TON_DELAY As New stRegisterList("L0_CMD_TON_DELAY", &H6C0, &H0, 16)
        Public L0_CMD_TON_RISE As New stRegisterList("L0_CMD_TON_RISE", &H6C2, &H0, 16)
        Public L0_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L0_CMD_TON_MAX_FAULT_LIMIT", &H6C4, &H0, 16)
        Public L0_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L0_CMD_TON_MAX_FAULT_RESPONSE", &H6C6, &H8, 8)
        Public L0_CMD_TOFF_DELAY As New stRegisterList("L0_CMD_TOFF_DELAY", &H6C8, &H0, 16)
        Public L0_CMD_TOFF_FALL As New stRegisterList("L0_CMD_TOFF_FALL", &H6CA, &H0, 16)
        ''' <summary>
        ''' STATUS_BYTE (0x78) maps to 0x6F0 and STATUS_WORD (0x79) to 0x6F2, both declared as full
        ''' 16-bit words.
        ''' </summary>
        Public L0_CMD_STATUS_BYTE As New stRegisterList("L0_CMD_STATUS_BYTE", &H6F0, &H0, 16)
        Public L0_CMD_STATUS_WORD As New stRegisterList("L0_CMD_STATUS_WORD", &H6F2, &H0, 16)
        ''' <summary>
        ''' From STATUS_VOUT onward, each status word holds a mask in its low byte and the status
        ''' value in its high byte. For example, word 0x6F4 (code 0x7A) holds STATUS_VOUT_MASK in
        ''' bits 0–7 and STATUS_VOUT in bits 8–15.
        ''' </summary>
        Public L0_CMD_STATUS_VOUT_MASK As New stRegisterList("L0_CMD_STATUS_VOUT_MASK", &H6F4, &H0, 8)
        Public L0_CMD_STATUS_VOUT As New stRegisterList("L0_CMD_STATUS_VOUT", &H6F4, &H8, 8)
        Public L0_CMD_STATUS_IOUT_MASK As New stRegisterList("L0_CMD_STATUS_IOUT_MASK", &H6F6, &H0, 8)
        Public L0_CMD_STATUS_IOUT As New stRegisterList("L0_CMD_STATUS_IOUT", &H6F6, &H8, 8)
        Public L0_CMD_STATUS_INPUT_MASK As New stRegisterList("L0_CMD_STATUS_INPUT_MASK", &H6F8, &H0, 8)
        Public L0_CMD_STATUS_INPUT As New stRegisterList("L0_CMD_STATUS_INPUT", &H6F8, &H8, 8)
        Public L0_CMD_STATUS_TEMPERATURE_MASK As New stRegisterList("L0_CMD_STATUS_TEMPERATURE_MASK", &H6FA, &H0, 8)
        Public L0_CMD_STATUS_TEMPERATURE As New stRegisterList("L0_CMD_STATUS_TEMPERATURE", &H6FA, &H8, 8)
        Public L0_CMD_STATUS_CML_MASK As New stRegisterList("L0_CMD_STATUS_CML_MASK", &H6FC, &H0, 8)
        Public L0_CMD_STATUS_CML As New stRegisterList("L0_CMD_STATUS_CML", &H6FC, &H8, 8)
        ''' <summary>
        ''' STATUS_MFR_SPECIFIC (0x80) maps to 0x700 with the same mask-low, status-high split. The
        ''' words for codes 0x7E and 0x7F have no field declared.
        ''' </summary>
        Public L0_CMD_STATUS_MFR_SPECIFIC_MASK As New stRegisterList("L0_CMD_STATUS_MFR_SPECIFIC_MASK", &H700, &H0, 8)
        Public L0_CMD_STATUS_MFR_SPECIFIC As New stRegisterList("L0_CMD_STATUS_MFR_SPECIFIC", &H700, &H8, 8)
        Public L0_CMD_READ_EIN As New stRegisterList("L0_CMD_READ_EIN", &H70C, &H0, 16)
        Public L0_CMD_READ_EOUT As New stRegisterList("L0_CMD_READ_EOUT", &H70E, &H0, 16)
        ''' <summary>
        ''' READ_VIN (0x88) maps to 0x600 + 0x110 = 0x710, and READ_VOUT (0x8B) to 0x716.
        ''' </summary>
        Public L0_CMD_READ_VIN As New stRegisterList("L0_CMD_READ_VIN", &H710, &H0, 16)
        Public L0_CMD_READ_IIN As New stRegisterList("L0_CMD_READ_IIN", &H712, &H0, 16)
        Public L0_CMD_READ_VOUT As New stRegisterList("L0_CMD_READ_VOUT", &H716, &H0, 16)
        Public L0_CMD_READ_IOUT As New stRegisterList("L0_CMD_READ_IOUT", &H718, &H0, 16)
        Public L0_CMD_READ_TEMPERATURE_1 As New stRegisterList("L0_CMD_READ_TEMPERATURE_1", &H71A, &H0, 16)
        Public L0_CMD_READ_DUTY_CYCLE As New stRegisterList("L0_CMD_READ_DUTY_CYCLE", &H728, &H0, 16)
        Public L0_CMD_READ_POUT As New stRegisterList("L0_CMD_READ_POUT", &H72C, &H0, 16)
        Public L0_CMD_READ_PIN As New stRegisterList("L0_CMD_READ_PIN", &H72E, &H0, 16)
        Public L0_CMD_PMBUS_REVISION As New stRegisterList("L0_CMD_PMBUS_REVISION", &H730, &H0, 16)
        Public L0_CMD_MFR_ID As New stRegisterList("L0_CMD_MFR_ID", &H732, &H0, 16)
        Public L0_CMD_MFR_MODEL As New stRegisterList("L0_CMD_MFR_MODEL", &H734, &H0, 16)
        Public L0_CMD_MFR_REVISION As New stRegisterList("L0_CMD_MFR_REVISION", &H736, &H0, 16)
        Public L0_CMD_MFR_DATE As New stRegisterList("L0_CMD_MFR_DATE", &H73A, &H0, 16)
        Public L0_CMD_IC_DEVICE_ID As New stRegisterList("L0_CMD_IC_DEVICE_ID", &H75A, &H0, 16)
        Public L0_CMD_IC_DEVICE_REV As New stRegisterList("L0_CMD_IC_DEVICE_REV", &H75C, &H0, 16)
        Public L0_CMD_USER_DATA_00 As New stRegisterList("L0_CMD_USER_DATA_00", &H760, &H0, 16)
        Public L0_CMD_USER_DATA_01 As New stRegisterList("L0_CMD_USER_DATA_01", &H762, &H0, 16)
        ''' <summary>
        ''' MFR_READ_REG (0xD0) maps to 0x7A0. The MFR_ fields from here up to 0x7F0 follow the same
        ''' twice-the-code rule.
        ''' </summary>
        Public L0_CMD_MFR_READ_REG As New stRegisterList("L0_CMD_MFR_READ_REG", &H7A0, &H0, 16)
        Public L0_CMD_MFR_WRITE_REG As New stRegisterList("L0_CMD_MFR_WRITE_REG", &H7A2, &H0, 16)
        Public L0_CMD_SVID_PMBUS_CONTROL As New stRegisterList("L0_CMD_SVID_PMBUS_CONTROL", &H7A4, &H8, 8)
        Public L0_CMD_READ_VOUT_TELEMETRY As New stRegisterList("L0_CMD_READ_VOUT_TELEMETRY", &H7A8, &H0, 16)
        Public L0_CMD_PMBUS_SVID_OFFSET As New stRegisterList("L0_CMD_PMBUS_SVID_OFFSET", &H7AA, &H8, 8)
        Public L0_CMD_MFR_I2C_ADDRESS As New stRegisterList("L0_CMD_MFR_I2C_ADDRESS", &H7AC, &H0, 16)
        Public L0_CMD_VOUT_LOADLINE_DROOP As New stRegisterList("L0_CMD_VOUT_LOADLINE_DROOP", &H7B0, &H8, 8)
        Public L0_CMD_LAST_SVID_CMD As New stRegisterList("L0_CMD_LAST_SVID_CMD", &H7C2, &H0, 16)
        Public L0_CMD_SECOND_LAST_SVID_CMD As New stRegisterList("L0_CMD_SECOND_LAST_SVID_CMD", &H7C4, &H0, 16)
        Public L0_CMD_IOUT_SHARE_PH_WARN_LIMIT As New stRegisterList("L0_CMD_IOUT_SHARE_PH_WARN_LIMIT", &H7C6, &H0, 16)
        Public L0_CMD_PHASE_CONFIG As New stRegisterList("L0_CMD_PHASE_CONFIG", &H7C8, &H8, 8)
        Public L0_CMD_MFR_OV_LIMIT_OFFSET As New stRegisterList("L0_CMD_MFR_OV_LIMIT_OFFSET", &H7CA, &H0, 16)
        Public L0_CMD_MFR_UV_LIMIT_OFFSET As New stRegisterList("L0_CMD_MFR_UV_LIMIT_OFFSET", &H7CC, &H0, 16)
        Public L0_CMD_MFR_VBOOT_SET As New stRegisterList("L0_CMD_MFR_VBOOT_SET", &H7CE, &H0, 16)
        Public L0_CMD_SVI_PMBUS_CONTROL As New stRegisterList("L0_CMD_SVI_PMBUS_CONTROL", &H7D0, &H8, 8)
        ''' <summary>
        ''' The eight MFR_IOUT_MAX fields take consecutive words from 0x7D2 to 0x7E0, codes 0xE9 to
        ''' 0xF0.
        ''' </summary>
        Public L0_CMD_MFR_IOUT_MAX_1 As New stRegisterList("L0_CMD_MFR_IOUT_MAX_1", &H7D2, &H0, 16)
        Public L0_CMD_MFR_IOUT_MAX_2 As New stRegisterList("L0_CMD_MFR_IOUT_MAX_2", &H7D4, &H0, 16)
        Public L0_CMD_MFR_IOUT_MAX_3 As New stRegisterList("L0_CMD_MFR_IOUT_MAX_3", &H7D6, &H0, 16)
        Public L0_CMD_MFR_IOUT_MAX_4 As New stRegisterList("L0_CMD_MFR_IOUT_MAX_4", &H7D8, &H0, 16)
        Public L0_CMD_MFR_IOUT_MAX_5 As New stRegisterList("L0_CMD_MFR_IOUT_MAX_5", &H7DA, &H0, 16)
        Public L0_CMD_MFR_IOUT_MAX_6 As New stRegisterList("L0_CMD_MFR_IOUT_MAX_6", &H7DC, &H0, 16)
        Public L0_CMD_MFR_IOUT_MAX_7 As New stRegisterList("L0_CMD_MFR_IOUT_MAX_7", &H7DE, &H0, 16)
        Public L0_CMD_MFR_IOUT_MAX_8 As New stRegisterList("L0_CMD_MFR_IOUT_MAX_8", &H7E0, &H0, 16)
        Public L0_CMD_PHASE_SHED_CONTROL As New stRegisterList("L0_CMD_PHASE_SHED_CONTROL", &H7E6, &H8, 8)
        Public L0_CMD_VOUT_PEAK As New stRegisterList("L0_CMD_VOUT_PEAK", &H7EC, &H0, 16)
        Public L0_CMD_VOUT_VALLEY As New stRegisterList("L0_CMD_VOUT_VALLEY", &H7EE, &H0, 16)
        Public L0_CMD_IOUT_PEAK As New stRegisterList("L0_CMD_IOUT_PEAK", &H7F0, &H0, 16)
        ''' <summary>
        ''' Every L1_CMD field is its L0_CMD counterpart plus 0x400. For example,
        ''' L1_CMD_VOUT_COMMAND at 0xA42 = 0x642 + 0x400, the same offset the L0/L1 loop ranges use.
        ''' </summary>
        Public L1_CMD_PAGE As New stRegisterList("L1_CMD_PAGE", &HA00, &H0, 16)
        Public L1_CMD_OPERATION As New stRegisterList("L1_CMD_OPERATION", &HA02, &H8, 8)
        Public L1_CMD_ON_OFF_CONFIG As New stRegisterList("L1_CMD_ON_OFF_CONFIG", &HA04, &H8, 8)
        Public L1_CMD_CLEAR_FAULTS As New stRegisterList("L1_CMD_CLEAR_FAULTS", &HA06, &H0, 16)
        Public L1_CMD_WRITE_PROTECT As New stRegisterList("L1_CMD_WRITE_PROTECT", &HA20, &H8, 8)
        Public L1_CMD_RESTORE_DEFAULT_ALL As New stRegisterList("L1_CMD_RESTORE_DEFAULT_ALL", &HA24, &H0, 16)
        Public L1_CMD_STORE_USER_ALL As New stRegisterList("L1_CMD_STORE_USER_ALL", &HA2A, &H0, 16)
        Public L1_CMD_RESTORE_USER_ALL As New stRegisterList("L1_CMD_RESTORE_USER_ALL", &HA2C, &H0, 16)
        Public L1_CMD_CAPABILITY As New stRegisterList("L1_CMD_CAPABILITY", &HA32, &H0, 16)
        Public L1_CMD_SMBALERT_MASK As New stRegisterList("L1_CMD_SMBALERT_MASK", &HA36, &H0, 16)
        ''' <summary>
        ''' This is the upper byte of word 0xA40, mirroring L0's 0x640.
        ''' </summary>
        Public L1_CMD_VOUT_MODE As New stRegisterList("L1_CMD_VOUT_MODE", &HA40, &H8, 8)
        Public L1_CMD_VOUT_COMMAND As New stRegisterList("L1_CMD_VOUT_COMMAND", &HA42, &H0, 16)
        Public L1_CMD_VOUT_TRIM As New stRegisterList("L1_CMD_VOUT_TRIM", &HA44, &H0, 16)
        Public L1_CMD_VOUT_MAX As New stRegisterList("L1_CMD_VOUT_MAX", &HA48, &H0, 16)
        Public L1_CMD_VOUT_MARGIN_HIGH As New stRegisterList("L1_CMD_VOUT_MARGIN_HIGH", &HA4A, &H0, 16)
        Public L1_CMD_VOUT_MARGIN_LOW As New stRegisterList("L1_CMD_VOUT_MARGIN_LOW", &HA4C, &H0, 16)
        Public L1_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L1_CMD_VOUT_TRANSITION_RATE", &HA4E, &H0, 16)
        Public L1_CMD_VOUT_DROOP As New stRegisterList("L1_CMD_VOUT_DROOP", &HA50, &H0, 16)
        Public L1_CMD_FREQUENCY_SWITCH As New stRegisterList("L1_CMD_FREQUENCY_SWITCH", &HA66, &H0, 16)
        Public L1_CMD_VIN_ON As New stRegisterList("L1_CMD_VIN_ON", &HA6A, &H0, 16)
        Public L1_CMD_VIN_OFF As New stRegisterList("L1_CMD_VIN_OFF", &HA6C, &H0, 16)
        Public L1_CMD_IOUT_CAL_GAIN As New stRegisterList("L1_CMD_IOUT_CAL_GAIN", &HA70, &H0, 16)
        Public L1_CMD_IOUT_CAL_OFFSET As New stRegisterList("L1_CMD_IOUT_CAL_OFFSET", &HA72, &H0, 16)
        ''' <summary>
        ''' 0xA80 = 0x680 + 0x400. The response at 0xA82 again takes only the upper byte.
        ''' </summary>
        Public L1_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("L1_CMD_VOUT_OV_FAULT_LIMIT", &HA80, &H0, 16)
        Public L1_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VOUT_OV_FAULT_RESPONSE", &HA82, &H8, 8)
        Public L1_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("L1_CMD_VOUT_OV_WARN_LIMIT", &HA84, &H0, 16)
        Public L1_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("L1_CMD_VOUT_UV_WARN_LIMIT", &HA86, &H0, 16)
        Public L1_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("L1_CMD_VOUT_UV_FAULT_LIMIT", &HA88, &H0, 16)
        Public L1_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VOUT_UV_FAULT_RESPONSE", &HA8A, &H8, 8)
        Public L1_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L1_CMD_IOUT_OC_FAULT_LIMIT", &HA8C, &H0, 16)
        Public L1_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L1_CMD_IOUT_OC_FAULT_RESPONSE", &HA8E, &H8, 8)
        Public L1_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("L1_CMD_IOUT_OC_WARN_LIMIT", &HA94, &H0, 16)
        Public L1_CMD_OT_FAULT_LIMIT As New stRegisterList("L1_CMD_OT_FAULT_LIMIT", &HA9E, &H0, 16)
        Public L1_CMD_OT_FAULT_RESPONSE As New stRegisterList("L1_CMD_OT_FAULT_RESPONSE", &HAA0, &H8, 8)
        Public L1_CMD_OT_WARN_LIMIT As New stRegisterList("L1_CMD_OT_WARN_LIMIT", &HAA2, &H0, 16)
        Public L1_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L1_CMD_VIN_OV_FAULT_LIMIT", &HAAA, &H0, 16)
        Public L1_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L1_CMD_VIN_OV_FAULT_RESPONSE", &HAAC, &H8, 8)
        Public L1_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("L1_CMD_VIN_UV_WARN_LIMIT", &HAB0, &H0, 16)
        Public L1_CMD_IIN_OC_WARN_LIMIT As New stRegisterList("L1_CMD_IIN_OC_WARN_LIMIT", &HABA, &H0, 16)
        Public L1_CMD_POWER_GOOD_ON As New stRegisterList("L1_CMD_POWER_GOOD_ON", &HABC, &H0, 16)
        Public L1_CMD_POWER_GOOD_OFF As New stRegisterList("L1_CMD_POWER_GOOD_OFF", &HABE, &H0, 16)
        Public L1_CMD_TON_DELAY As New stRegisterList("L1_CMD_TON_DELAY", &HAC0, &H0, 16)
        Public L1_CMD_TON_RISE As New stRegisterList("L1_CMD_TON_RISE", &HAC2, &H0, 16)
        Public L1_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L1_CMD_TON_MAX_FAULT_LIMIT", &HAC4, &H0, 16)
        Public L1_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L1_CMD_TON_MAX_FAULT_RESPONSE", &HAC6, &H8, 8)
        Public L1_CMD_TOFF_DELAY As New stRegisterList("L1_CMD_TOFF_DELAY", &HAC8, &H0, 16)
        Public L1_CMD_TOFF_FALL As New stRegisterList("L1_CMD_TOFF_FALL", &HACA, &H0, 16)
        ''' <summary>
        ''' 0xAF0 = 0x6F0 + 0x400. As in L0, STATUS_BYTE is declared as a full word.
        ''' </summary>
        Public L1_CMD_STATUS_BYTE As New stRegisterList("L1_CMD_STATUS_BYTE", &HAF0, &H0, 16)
        Public L1_CMD_STATUS_WORD As New stRegisterList("L1_CMD_STATUS_WORD", &HAF2, &H0, 16)
        ''' <summary>
        ''' Word 0xAF4 holds the mask in its low byte and STATUS_VOUT in its high byte, as L0 does
        ''' at 0x6F4.
        ''' </summary>
        Public L1_CMD_STATUS_VOUT_MASK As New stRegisterList("L1_CMD_STATUS_VOUT_MASK", &HAF4, &H0, 8)
        Public L1_CMD_STATUS_VOUT As New stRegisterList("L1_CMD_STATUS_VOUT", &HAF4, &H8, 8)
        Public L1_CMD_STATUS_IOUT_MASK As New stRegisterList("L1_CMD_STATUS_IOUT_MASK", &HAF6, &H0, 8)
        Public L1_CMD_STATUS_IOUT As New stRegisterList("L1_CMD_STATUS_IOUT", &HAF6, &H8, 8)
        Public L1_CMD_STATUS_INPUT_MASK As New stRegisterList("L1_CMD_STATUS_INPUT_MASK", &HAF8, &H0, 8)
        Public L1_CMD_STATUS_INPUT As New stRegisterList("L1_CMD_STATUS_INPUT", &HAF8, &H8, 8)
        Public L1_CMD_STATUS_TEMPERATURE_MASK As New stRegisterList("L1_CMD_STATUS_TEMPERATURE_MASK", &HAFA, &H0, 8)
        Public L1_CMD_STATUS_TEMPERATURE As New stRegisterList("L1_CMD_STATUS_TEMPERATURE", &HAFA, &H8, 8)
        Public L1_CMD_STATUS_CML_MASK As New stRegisterList("L1_CMD_STATUS_CML_MASK", &HAFC, &H0, 8)
        Public L1_CMD_STATUS_CML As New stRegisterList("L1_CMD_STATUS_CML", &HAFC, &H8, 8)
        Public L1_CMD_STATUS_MFR_SPECIFIC_MASK As New stRegisterList("L1_CMD_STATUS_MFR_SPECIFIC_MASK", &HB00, &H0, 8)
        Public L1_CMD_STATUS_MFR_SPECIFIC As New stRegisterList("L1_CMD_STATUS_MFR_SPECIFIC", &HB00, &H8, 8)
        Public L1_CMD_READ_EIN As New stRegisterList("L1_CMD_READ_EIN", &HB0C, &H0, 16)
        Public L1_CMD_READ_EOUT As New stRegisterList("L1_CMD_READ_EOUT", &HB0E, &H0, 16)
        ''' <summary>
        ''' 0xB10 = 0x710 + 0x400, L1's READ_VIN word.
        ''' </summary>
        Public L1_CMD_READ_VIN As New stRegisterList("L1_CMD_READ_VIN", &HB10, &H0, 16)
        Public L1_CMD_READ_IIN As New stRegisterList("L1_CMD_READ_IIN", &HB12, &H0, 16)
        Public L1_CMD_READ_VOUT As New stRegisterList("L1_CMD_READ_VOUT", &HB16, &H0, 16)
        Public L1_CMD_READ_IOUT As New stRegisterList("L1_CMD_READ_IOUT", &HB18, &H0, 16)
        Public L1_CMD_READ_TEMPERATURE_1 As New stRegisterList("L1_CMD_READ_TEMPERATURE_1", &HB1A, &H0, 16)
        Public L1_CMD_READ_DUTY_CYCLE As New stRegisterList("L1_CMD_READ_DUTY_CYCLE", &HB28, &H0, 16)
        Public L1_CMD_READ_POUT As New stRegisterList("L1_CMD_READ_POUT", &HB2C, &H0, 16)
        Public L1_CMD_READ_PIN As New stRegisterList("L1_CMD_READ_PIN", &HB2E, &H0, 16)
        Public L1_CMD_PMBUS_REVISION As New stRegisterList("L1_CMD_PMBUS_REVISION", &HB30, &H0, 16)
        Public L1_CMD_MFR_ID As New stRegisterList("L1_CMD_MFR_ID", &HB32, &H0, 16)
        Public L1_CMD_MFR_MODEL As New stRegisterList("L1_CMD_MFR_MODEL", &HB34, &H0, 16)
        Public L1_CMD_MFR_REVISION As New stRegisterList("L1_CMD_MFR_REVISION", &HB36, &H0, 16)
        Public L1_CMD_MFR_DATE As New stRegisterList("L1_CMD_MFR_DATE", &HB3A, &H0, 16)
        Public L1_CMD_IC_DEVICE_ID As New stRegisterList("L1_CMD_IC_DEVICE_ID", &HB5A, &H0, 16)
        Public L1_CMD_IC_DEVICE_REV As New stRegisterList("L1_CMD_IC_DEVICE_REV", &HB5C, &H0, 16)
        Public L1_CMD_USER_DATA_00 As New stRegisterList("L1_CMD_USER_DATA_00", &HB60, &H0, 16)
        Public L1_CMD_USER_DATA_01 As New stRegisterList("L1_CMD_USER_DATA_01", &HB62, &H0, 16)
        ''' <summary>
        ''' 0xBA0 = 0x7A0 + 0x400.
        ''' </summary>
        Public L1_CMD_MFR_READ_REG As New stRegisterList("L1_CMD_MFR_READ_REG", &HBA0, &H0, 16)
        Public L1_CMD_MFR_WRITE_REG As New stRegisterList("L1_CMD_MFR_WRITE_REG", &HBA2, &H0, 16)
        Public L1_CMD_SVID_PMBUS_CONTROL As New stRegisterList("L1_CMD_SVID_PMBUS_CONTROL", &HBA4, &H8, 8)
        Public L1_CMD_READ_VOUT_TELEMETRY As New stRegisterList("L1_CMD_READ_VOUT_TELEMETRY", &HBA8, &H0, 16)
        Public L1_CMD_PMBUS_SVID_OFFSET As New stRegisterList("L1_CMD_PMBUS_SVID_OFFSET", &HBAA, &H8, 8)
        Public L1_CMD_MFR_I2C_ADDRESS As New stRegisterList("L1_CMD_MFR_I2C_ADDRESS", &HBAC, &H0, 16)
        Public L1_CMD_VOUT_LOADLINE_DROOP As New stRegisterList("L1_CMD_VOUT_LOADLINE_DROOP", &HBB0, &H8, 8)
        Public L1_CMD_LAST_SVID_CMD As New stRegisterList("L1_CMD_LAST_SVID_CMD", &HBC2, &H0, 16)
        Public L1_CMD_SECOND_LAST_SVID_CMD As New stRegisterList("L1_CMD_SECOND_LAST_SVID_CMD", &HBC4, &H0, 16)
        Public L1_CMD_IOUT_SHARE_PH_WARN_LIMIT As New stRegisterList("L1_CMD_IOUT_SHARE_PH_WARN_LIMIT", &HBC6, &H0, 16)
        Public L1_CMD_PHASE_CONFIG As New stRegisterList("L1_CMD_PHASE_CONFIG", &HBC8, &H8, 8)
        Public L1_CMD_MFR_OV_LIMIT_OFFSET As New stRegisterList("L1_CMD_MFR_OV_LIMIT_OFFSET", &HBCA, &H0, 16)
        Public L1_CMD_MFR_UV_LIMIT_OFFSET As New stRegisterList("L1_CMD_MFR_UV_LIMIT_OFFSET", &HBCC, &H0, 16)
        Public L1_CMD_MFR_VBOOT_SET As New stRegisterList("L1_CMD_MFR_VBOOT_SET", &HBCE, &H0, 16)
        Public L1_CMD_SVI_PMBUS_CONTROL As New stRegisterList("L1_CMD_SVI_PMBUS_CONTROL", &HBD0, &H8, 8)
        ''' <summary>
        ''' The L1 IOUT max words run from 0xBD2 to 0xBE0, each 0x400 above L0's.
        ''' </summary>
        Public L1_CMD_MFR_IOUT_MAX_1 As New stRegisterList("L1_CMD_MFR_IOUT_MAX_1", &HBD2, &H0, 16)
        Public L1_CMD_MFR_IOUT_MAX_2 As New stRegisterList("L1_CMD_MFR_IOUT_MAX_2", &HBD4, &H0, 16)
        Public L1_CMD_MFR_IOUT_MAX_3 As New stRegisterList("L1_CMD_MFR_IOUT_MAX_3", &HBD6, &H0, 16)
        Public L1_CMD_MFR_IOUT_MAX_4 As New stRegisterList("L1_CMD_MFR_IOUT_MAX_4", &HBD8, &H0, 16)
        Public L1_CMD_MFR_IOUT_MAX_5 As New stRegisterList("L1_CMD_MFR_IOUT_MAX_5", &HBDA, &H0, 16)
        Public L1_CMD_MFR_IOUT_MAX_6 As New stRegisterList("L1_CMD_MFR_IOUT_MAX_6", &HBDC, &H0, 16)
        Public L1_CMD_MFR_IOUT_MAX_7 As New stRegisterList("L1_CMD_MFR_IOUT_MAX_7", &HBDE, &H0, 16)
        Public L1_CMD_MFR_IOUT_MAX_8 As New stRegisterList("L1_CMD_MFR_IOUT_MAX_8", &HBE0, &H0, 16)
        Public L1_CMD_PHASE_SHED_CONTROL As New stRegisterList("L1_CMD_PHASE_SHED_CONTROL", &HBE6, &H8, 8)
        Public L1_CMD_VOUT_PEAK As New stRegisterList("L1_CMD_VOUT_PEAK", &HBEC, &H0, 16)
        Public L1_CMD_VOUT_VALLEY As New stRegisterList("L1_CMD_VOUT_VALLEY", &HBEE, &H0, 16)
        ''' <summary>
        ''' Instance field initializers run in textual order, and the ConversionRegisterList
        ''' initializer below reads these fields. Any field added to that list must therefore be
        ''' declared above it. A field declared below the list would still hold its default value
        ''' when the list is built.
        ''' </summary>
        Public L1_CMD_IOUT_PEAK As New stRegisterList("L1_CMD_IOUT_PEAK", &HBF0, &H0, 16)

        '********************************************
        'conversion register list for upgrade method
        '********************************************
        Public Overrides Property ConversionRegisterList As New System.Collections.Generic.List(Of stRegisterList) From
        {
            DELAY_OCP, D2A_SWCAP_REG_FREQ_SEL, DISABLE_OUTPUT, EN_LOOP_2_FROM_PIN, LOOP_1_PHASE_ACTIVE_MAX, LOOP_1_PHASE_ACTIVE_PS1, _
            D2P_ENABLE_LVT_THRESH, LOOP_2_PHASE_ACTIVE_MAX, LOOP_2_PHASE_ACTIVE_PS1, D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, SEL_TRACKER_TEMP_SRC, POR_SLEEP_MODE_EN, D2A_ISNS_HSA_PD_INPUT1, D2A_ISNS_AFE_PD_INPUT0, D2A_ISNS_HSA_PD_INPUT2, D2A_ISNS_AFE_PD_INPUT1, D2A_ISNS_HSA_PD_INPUT3, _
            D2A_ISNS_AFE_PD_INPUT2, D2A_ISNS_HSA_PD_INPUT4, D2A_ISNS_AFE_PD_INPUT3, D2A_ISNS_HSA_PD_INPUT5, D2A_ISNS_AFE_PD_INPUT4, D2A_ISNS_HSA_PD_INPUT6, D2A_ISNS_AFE_PD_INPUT5, D2A_ISNS_HSA_PD_INPUT7, D2A_ISNS_AFE_PD_INPUT6, D2A_ISNS_HSA_PD_INPUT8, D2A_ISNS_AFE_PD_INPUT7, D2A_ISNS_AFE_EN_3MHZ_FILT, D2A_ISNS_AFE_EN_3MHZ_FILT_CH6_CH7, _
            CNFG_GPR_0, CNFG_GPR_1, CNFG_MFR_EN_TORRITIX, CNFG_MFR_EN_HP, CNFG_NVM_ID_EN, CNFG_NVM_PROG_MAX, CNFG_RESERVED, _
            MPOL_INTERFACE_MODE, INTEL_MPOL_MODE, COMP_PWR_DN_DISABLE, GPR_USR_0, GPR_USR_1, GPR_USR_2, GPR_USR_3, GPR_USR_5, GPR_USR_6, GPR_USR_9, GPR_USR_IGP7, ENABLE_POC_FLAG, PS3_SLOW_CLK_DISABLE, VCC_UV_EN, _
            GLOBAL_FAULT_EN, VAUX_UV_EN, EN_IOUT_OC_ON_CAT_FAULT, VCPU_HIGH_RELEASE_EN, FIXED_OVP_THRESH, VRHOT_MODE, VAUX_OR_TSENSE2_SEL, IIN_OC_WARN_ON_VRHOT_DISABLE, VAUX_UV_LTH, VAUX_UV_HTH, _
            GPR_CUSTOMER, I2C_DEVICE_ADDR, I2C_USE_ADDR_OFFSET, PMB_DEVICE_ADDR, I2C_ADD_DATA_DELAY, PMB_SALERT_DISABLE, _
            PMB_TIMEOUT_DISABLE, I2C_HIGH_SPEED_MODE, PMB_PEC_MODE, PMB_MFR_DATE, PMB_MFR_ID, PMB_MFR_MODEL, PMB_MFR_REVISION, _
            PMB_USER_DATA_00, PMB_USER_DATA_01, D2A_IMON_VDAC_PD, INPUT_CURRENT_SCALE, PIN_ALERT_THRESH, SEL_IIN_TOTAL_SOURCE, SVID_PIN_METHOD_SEL, _
            TOTAL_INPUT_POWER_MAX, SVID_ALLCALL_ADDR_1, SVID_LOCAL_ADDR_1, VR125_LOOP_2_ADDR_ACTIVE, SVID_ALLCALL_ADDR_2, SVID_LOCAL_ADDR_2, _
            SVID_HYSTERESIS_EN, PS3_ISENSE_SHUTDOWN_DISABLE, SVID_DISABLE_PS_IN_DVID, PS4_ENABLE, SVID_POWER_STATE_READ_MODE, PS4_ACK_RESPONSE, _
            PS4_ALLOW_LSADC_SHUTDOWN, PS4_ALLOW_SLEEP_MODE, PS4_DVID_OR_DECAY, SVID_BW, SVID_TIMEOUT_VALUE, IMVP8_MODE, VR125_MODE_NVM, VR13_MODE, _
            SVID_ALERT_HALF_DRV_EN, SVID_AUTO_ALERT, SVID_CLK_HALF_DRV_EN, SVID_DATA_HALF_DRV_EN, ISNS_USER_GAIN_PHASE_1, PH1_CURRENT_OFFSET, ISNS_USER_GAIN_PHASE_2, PH2_CURRENT_OFFSET, _
            ISNS_USER_GAIN_PHASE_3, PH3_CURRENT_OFFSET, ISNS_USER_GAIN_PHASE_4, PH4_CURRENT_OFFSET, ISNS_USER_GAIN_PHASE_5, PH5_CURRENT_OFFSET, _
            ISNS_USER_GAIN_PHASE_6, PH6_CURRENT_OFFSET, ISNS_USER_GAIN_PHASE_7, PH7_CURRENT_OFFSET, ISNS_USER_GAIN_PHASE_8, PH8_CURRENT_OFFSET, _
            SVID_DELAY_SKEW, SVID_FILTER_CORNER, SVID_GLITCH_EATER_DEL, SVID_TCO_DELAY_MODE, D2P_FAULT2_VSEN3_LVT_THRESH, _
            D2P_ID_FAULT1_GPIO_LVT_THRESH, D2P_ID_GPIO, D2P_ID_GPIO_OE_B, D2P_PSI1_VINSEN_2_LVT_THRESH, D2P_PSI2_TSEN_2_LVT_THRESH, D2P_PWM_LVT_THRESH, _
            D2P_PWRIN_ALERT_LVT_THRESH, D2P_SMB_ALERT_LVT_THRESH, D2P_SVID_ALL_LVT_THRESH, D2P_SVID_PAD_OUTPUT_MODE, D2P_VRHOT_LVT_THRESH, _
            D2P_VRRDY_LVT_THRESH, LOOP_2_PHASE1_THRESH, LOOP_2_PHASE2_DELTA, LOOP_1_PHASE1_THRESH, LOOP_1_PHASE2_DELTA, LOOP_1_PHASE3_DELTA, _
            LOOP_1_PHASE4_DELTA, LOOP_1_PHASE5_DELTA, LOOP_1_PHASE6_DELTA, PWM_EN_ATS_LOOP_1, PWM_EN_ATS_LOOP_2, PWM_EN_ATS_LOOP_3, _
            D2P_PWM_EN_TRI_STATE_BOOST_MOD14, D2P_PWM_EN_TRI_STATE_BOOST_MOD5, D2P_PWM_EN_TRI_STATE_BOOST_MOD6, D2P_PWM_EN_TRI_STATE_BOOST_MOD7, _
            D2P_PWM_EN_TRI_STATE_BOOST_MOD8, D2P_PWM_TRI_STATE_1SHOT_DEL, _
            READ_PROTECT_MODE, READ_PROTECT_SECTION, USER_PASSWORD, WRITE_PROTECT_MODE, WRITE_PROTECT_SECTION, _
            EN_SOURCE_SEL, EN_SEQUENCING, EN_DELAY_TIME, LOOP_1_READ_IOUT_SCALE, _
            IMON_MAX_CODE, SEL_MINMAX_IOUT_BW, TELEMETRY_BW, _
            L0_FC_D, L0_FC_SLOPE_TH, L0_V_LIFT, L0_ERR_LTH, L0_FC_P, L0_FC_HTH, L0_DB_DURATION, L0_DIODE_BRAKE, _
            L0_FC_SHAPE, L0_SEL_SVID_OR_PMBUS, L0_VMAX_VALUE, L0_D2A_TSEN_SEL_MODE_TSEN, L0_TC_OFFSET, L0_DCR_SENSE, _
            L0_GPR_LOOP_USR_0, L0_GPR_LOOP_USR_1, L0_GPR_LOOP_USR_2, L0_GPR_LOOP_USR_3, L0_GPR_LOOP_USR_4, L0_INDUCTOR_NI_THRESH, _
            L0_DE_OFF_TIME_ADJ, L0_DIODE_EMU_PW, L0_DIODE_EMU_THRESH, L0_DIODE_EMU_X2, L0_DVID_DELAY, L0_DVID_BODY_BRAKE_DELAY, _
            L0_CAPACITANCE, L0_REDUCE_DVID_SPEED, L0_SVID_SLEW_RATE_FAST, L0_SVID_SLEW_RATE_SLOW, L0_TSEN_FAULT_EN, L0_PI_FAULT_EN, L0_TSEN_FAULT_SHUTDOWN, _
            L0_PHASE_CURRENT_LIMIT, L0_PSI_OC_LIMIT, L0_PSI_OC_EN, L0_C_COMP_OVP_EN, L0_C_COMP_UVP_EN, L0_SVID_VID_STEP_SEL, _
            L0_DVID_SLOW_RAMP_AT_END, L0_VR_SETTLED_AT_0, L0_SVID_VR_READY_0V, L0_ICC_MAX, L0_SVID_LOCK_VID, L0_SVID_VOUT_MAX, _
            L0_LOADLINE_BW, L0_PS_OVERRIDE, L0_PS_OVERRIDE_VAL, L0_DUTYC_ADJ, L0_IIN_FIXED_OFFSET, L0_IIN_PER_PHASE_OFFSET, L0_SVID_VOUT_OFFSET, _
            L0_TEMPERATURE_OFFSET, L0_SVID_FINE_OFFSET, L0_PWM_NEG_DLY, L0_PWM_POS_DLY, L0_HSPB_EXIT_LATENCY, L0_HSPB_THRESH, _
            L0_HSPB_ERR_TH, L0_HSPB_FREQ_TH, L0_HSPB_ENTER_LATENCY, L0_INDUCTANCE_RECIPROCAL, _
            L0_PB_I, L0_KD, L0_KI, L0_KP, L0_KPOLE1, L0_KPOLE2, L0_LE_TH, L0_AUTO_PS_MODE, L0_FORCE_OFF_TIME, L0_MIN_PULSE_WIDTH, _
            L0_SVID_VBOOT, L0_SVID_ALERT_ON_0V, L0_DVID_ALERT_MODE, L0_SVID_ALERT_IN_DECAY, L0_SVID_ALERT_ON_SLEW_RATE, L0_SVID_ALERT_ON_STARTUP, _
            L1_FC_D, L1_FC_SLOPE_TH, L1_V_LIFT, L1_ERR_LTH, L1_FC_P, L1_FC_HTH, L1_DB_DURATION, L1_DIODE_BRAKE, _
            L1_FC_SHAPE, L1_SEL_SVID_OR_PMBUS, L1_VMAX_VALUE, L1_D2A_TSEN_SEL_MODE_TSEN, L1_TC_OFFSET, L1_DCR_SENSE, _
            L1_GPR_LOOP_USR_0, L1_GPR_LOOP_USR_1, L1_GPR_LOOP_USR_2, L1_GPR_LOOP_USR_3, L1_GPR_LOOP_USR_4, L1_INDUCTOR_NI_THRESH, _
            L1_DE_OFF_TIME_ADJ, L1_DIODE_EMU_PW, L1_DIODE_EMU_THRESH, L1_DIODE_EMU_X2, L1_DVID_DELAY, L1_DVID_BODY_BRAKE_DELAY, _
            L1_CAPACITANCE, L1_REDUCE_DVID_SPEED, L1_SVID_SLEW_RATE_FAST, L1_SVID_SLEW_RATE_SLOW, L1_TSEN_FAULT_EN, L1_PI_FAULT_EN, L1_TSEN_FAULT_SHUTDOWN, _
            L1_PHASE_CURRENT_LIMIT, L1_PSI_OC_LIMIT, L1_PSI_OC_EN, L1_C_COMP_OVP_EN, L1_C_COMP_UVP_EN, L1_SVID_VID_STEP_SEL, _
            L1_DVID_SLOW_RAMP_AT_END, L1_VR_SETTLED_AT_0, L1_SVID_VR_READY_0V, L1_ICC_MAX, L1_SVID_LOCK_VID, L1_SVID_VOUT_MAX, _
            L1_LOADLINE_BW, L1_PS_OVERRIDE, L1_PS_OVERRIDE_VAL, L1_DUTYC_ADJ, L1_IIN_FIXED_OFFSET, L1_IIN_PER_PHASE_OFFSET, L1_SVID_VOUT_OFFSET, _
            L1_TEMPERATURE_OFFSET, L1_SVID_FINE_OFFSET, L1_PWM_NEG_DLY, L1_PWM_POS_DLY, L1_HSPB_EXIT_LATENCY, L1_HSPB_THRESH, _
            L1_HSPB_ERR_TH, L1_HSPB_FREQ_TH, L1_HSPB_ENTER_LATENCY, L1_INDUCTANCE_RECIPROCAL, _
            L1_PB_I, L1_KD, L1_KI, L1_KP, L1_KPOLE1, L1_KPOLE2, L1_LE_TH, L1_AUTO_PS_MODE, L1_FORCE_OFF_TIME, L1_MIN_PULSE_WIDTH, _
            L1_SVID_VBOOT, L1_SVID_ALERT_ON_0V, L1_DVID_ALERT_MODE, L1_SVID_ALERT_IN_DECAY, L1_SVID_ALERT_ON_SLEW_RATE, L1_SVID_ALERT_ON_STARTUP, _
            L0_CMD_PAGE, L0_CMD_OPERATION, L0_CMD_ON_OFF_CONFIG, L0_CMD_CLEAR_FAULTS, L0_CMD_WRITE_PROTECT, L0_CMD_RESTORE_DEFAULT_ALL, L0_CMD_STORE_USER_ALL, L0_CMD_RESTORE_USER_ALL, L0_CMD_CAPABILITY, L0_CMD_SMBALERT_MASK, L0_CMD_VOUT_MODE, L0_CMD_VOUT_COMMAND, L0_CMD_VOUT_TRIM, L0_CMD_VOUT_MAX, L0_CMD_VOUT_MARGIN_HIGH, L0_CMD_VOUT_MARGIN_LOW, _
            L0_CMD_VOUT_TRANSITION_RATE, L0_CMD_VOUT_DROOP, L0_CMD_FREQUENCY_SWITCH, L0_CMD_VIN_ON, L0_CMD_VIN_OFF, L0_CMD_IOUT_CAL_GAIN, L0_CMD_IOUT_CAL_OFFSET, _
            L0_CMD_VOUT_OV_FAULT_LIMIT, L0_CMD_VOUT_OV_FAULT_RESPONSE, L0_CMD_VOUT_OV_WARN_LIMIT, L0_CMD_VOUT_UV_WARN_LIMIT, L0_CMD_VOUT_UV_FAULT_LIMIT, _
            L0_CMD_VOUT_UV_FAULT_RESPONSE, L0_CMD_IOUT_OC_FAULT_LIMIT, L0_CMD_IOUT_OC_FAULT_RESPONSE, L0_CMD_IOUT_OC_WARN_LIMIT, L0_CMD_OT_FAULT_LIMIT, _
            L0_CMD_OT_FAULT_RESPONSE, L0_CMD_OT_WARN_LIMIT, L0_CMD_VIN_OV_FAULT_LIMIT, L0_CMD_VIN_OV_FAULT_RESPONSE, L0_CMD_VIN_UV_WARN_LIMIT, _
            L0_CMD_IIN_OC_WARN_LIMIT, L0_CMD_POWER_GOOD_ON, L0_CMD_POWER_GOOD_OFF, L0_CMD_TON_DELAY, L0_CMD_TON_RISE, L0_CMD_TON_MAX_FAULT_LIMIT, _
            L0_CMD_TON_MAX_FAULT_RESPONSE, L0_CMD_TOFF_DELAY, L0_CMD_TOFF_FALL, L0_CMD_STATUS_BYTE, L0_CMD_STATUS_WORD, _
            L0_CMD_STATUS_VOUT_MASK, L0_CMD_STATUS_VOUT, L0_CMD_STATUS_IOUT_MASK, L0_CMD_STATUS_IOUT, L0_CMD_STATUS_INPUT_MASK, L0_CMD_STATUS_INPUT, _
            L0_CMD_STATUS_TEMPERATURE_MASK, L0_CMD_STATUS_TEMPERATURE, L0_CMD_STATUS_CML_MASK, L0_CMD_STATUS_CML, L0_CMD_STATUS_MFR_SPECIFIC_MASK, _
            L0_CMD_STATUS_MFR_SPECIFIC, L0_CMD_READ_EIN, L0_CMD_READ_EOUT, L0_CMD_READ_VIN, L0_CMD_READ_IIN, L0_CMD_READ_VOUT, L0_CMD_READ_IOUT, L0_CMD_READ_TEMPERATURE_1, L0_CMD_READ_DUTY_CYCLE, _
            L0_CMD_READ_POUT, L0_CMD_READ_PIN, L0_CMD_PMBUS_REVISION, L0_CMD_MFR_ID, L0_CMD_MFR_MODEL, L0_CMD_MFR_REVISION, _
            L0_CMD_MFR_DATE, L0_CMD_IC_DEVICE_ID, L0_CMD_IC_DEVICE_REV, L0_CMD_USER_DATA_00, L0_CMD_USER_DATA_01, L0_CMD_MFR_READ_REG, L0_CMD_MFR_WRITE_REG, _
            L0_CMD_SVID_PMBUS_CONTROL, L0_CMD_READ_VOUT_TELEMETRY, L0_CMD_PMBUS_SVID_OFFSET, L0_CMD_MFR_I2C_ADDRESS, L0_CMD_VOUT_LOADLINE_DROOP, _
            L0_CMD_LAST_SVID_CMD, L0_CMD_SECOND_LAST_SVID_CMD, L0_CMD_IOUT_SHARE_PH_WARN_LIMIT, L0_CMD_PHASE_CONFIG, L0_CMD_MFR_OV_LIMIT_OFFSET, _
            L0_CMD_MFR_UV_LIMIT_OFFSET, L0_CMD_MFR_VBOOT_SET, L0_CMD_SVI_PMBUS_CONTROL, L0_CMD_MFR_IOUT_MAX_1, L0_CMD_MFR_IOUT_MAX_2, _
            L0_CMD_MFR_IOUT_MAX_3, L0_CMD_MFR_IOUT_MAX_4, L0_CMD_MFR_IOUT_MAX_5, L0_CMD_MFR_IOUT_MAX_6, L0_CMD_MFR_IOUT_MAX_7, L0_CMD_MFR_IOUT_MAX_8, L0_CMD_PHASE_SHED_CONTROL, L0_CMD_VOUT_PEAK, _
            L0_CMD_VOUT_VALLEY, L0_CMD_IOUT_PEAK, L1_CMD_PAGE, L1_CMD_OPERATION, L1_CMD_ON_OFF_CONFIG, L1_CMD_CLEAR_FAULTS, L1_CMD_WRITE_PROTECT, L1_CMD_RESTORE_DEFAULT_ALL, L1_CMD_STORE_USER_ALL, L1_CMD_RESTORE_USER_ALL, L1_CMD_CAPABILITY, L1_CMD_SMBALERT_MASK, L1_CMD_VOUT_MODE, L1_CMD_VOUT_COMMAND, L1_CMD_VOUT_TRIM, L1_CMD_VOUT_MAX, L1_CMD_VOUT_MARGIN_HIGH, L1_CMD_VOUT_MARGIN_LOW, _
            L1_CMD_VOUT_TRANSITION_RATE, L1_CMD_VOUT_DROOP, L1_CMD_FREQUENCY_SWITCH, L1_CMD_VIN_ON, L1_CMD_VIN_OFF, L1_CMD_IOUT_CAL_GAIN, L1_CMD_IOUT_CAL_OFFSET, _
            L1_CMD_VOUT_OV_FAULT_LIMIT, L1_CMD_VOUT_OV_FAULT_RESPONSE, L1_CMD_VOUT_OV_WARN_LIMIT, L1_CMD_VOUT_UV_WARN_LIMIT, L1_CMD_VOUT_UV_FAULT_LIMIT, _
            L1_CMD_VOUT_UV_FAULT_RESPONSE, L1_CMD_IOUT_OC_FAULT_LIMIT, L1_CMD_IOUT_OC_FAULT_RESPONSE, L1_CMD_IOUT_OC_WARN_LIMIT, L1_CMD_OT_FAULT_LIMIT, _
            L1_CMD_OT_FAULT_RESPONSE, L1_CMD_OT_WARN_LIMIT, L1_CMD_VIN_OV_FAULT_LIMIT, L1_CMD_VIN_OV_FAULT_RESPONSE, L1_CMD_VIN_UV_WARN_LIMIT, _
            L1_CMD_IIN_OC_WARN_LIMIT, L1_CMD_POWER_GOOD_ON, L1_CMD_POWER_GOOD_OFF, L1_CMD_TON_DELAY, L1_CMD_TON_RISE, L1_CMD_TON_MAX_FAULT_LIMIT, _
            L1_CMD_TON_MAX_FAULT_RESPONSE, L1_CMD_TOFF_DELAY, L1_CMD_TOFF_FALL, L1_CMD_STATUS_BYTE, L1_CMD_STATUS_WORD, _
            L1_CMD_STATUS_VOUT_MASK, L1_CMD_STATUS_VOUT, L1_CMD_STATUS_IOUT_MASK, L1_CMD_STATUS_IOUT, L1_CMD_STATUS_INPUT_MASK, L1_CMD_STATUS_INPUT, _
            L1_CMD_STATUS_TEMPERATURE_MASK, L1_CMD_STATUS_TEMPERATURE, L1_CMD_STATUS_CML_MASK, L1_CMD_STATUS_CML, L1_CMD_STATUS_MFR_SPECIFIC_MASK, _
            L1_CMD_STATUS_MFR_SPECIFIC, L1_CMD_READ_EIN, L1_CMD_READ_EOUT, L1_CMD_READ_VIN, L1_CMD_READ_IIN, L1_CMD_READ_VOUT, L1_CMD_READ_IOUT, L1_CMD_READ_TEMPERATURE_1, L1_CMD_READ_DUTY_CYCLE, _
            L1_CMD_READ_POUT, L1_CMD_READ_PIN, L1_CMD_PMBUS_REVISION, L1_CMD_MFR_ID, L1_CMD_MFR_MODEL, L1_CMD_MFR_REVISION, _
            L1_CMD_MFR_DATE, L1_CMD_IC_DEVICE_ID, L1_CMD_IC_DEVICE_REV, L1_CMD_USER_DATA_00, L1_CMD_USER_DATA_01, L1_CMD_MFR_READ_REG, L1_CMD_MFR_WRITE_REG, _
            L1_CMD_SVID_PMBUS_CONTROL, L1_CMD_READ_VOUT_TELEMETRY, L1_CMD_PMBUS_SVID_OFFSET, L1_CMD_MFR_I2C_ADDRESS, L1_CMD_VOUT_LOADLINE_DROOP, _
            L1_CMD_LAST_SVID_CMD, L1_CMD_SECOND_LAST_SVID_CMD, L1_CMD_IOUT_SHARE_PH_WARN_LIMIT, L1_CMD_PHASE_CONFIG, L1_CMD_MFR_OV_LIMIT_OFFSET, _
            L1_CMD_MFR_UV_LIMIT_OFFSET, L1_CMD_MFR_VBOOT_SET, L1_CMD_SVI_PMBUS_CONTROL, L1_CMD_MFR_IOUT_MAX_1, L1_CMD_MFR_IOUT_MAX_2, _
            L1_CMD_MFR_IOUT_MAX_3, L1_CMD_MFR_IOUT_MAX_4, L1_CMD_MFR_IOUT_MAX_5, L1_CMD_MFR_IOUT_MAX_6, L1_CMD_MFR_IOUT_MAX_7, L1_CMD_MFR_IOUT_MAX_8, L1_CMD_PHASE_SHED_CONTROL, L1_CMD_VOUT_PEAK, _
            L1_CMD_VOUT_VALLEY, L1_CMD_IOUT_PEAK _
        }

    End Class
End Module
