''' <summary>
''' Declares one shared table of named register entries, each built from a lower-case name string
''' and three integers, plus integer bounds that split the numbers 0 through 246 into four adjoining
''' ranges. The module field creates a single M2RegisterClass when the module's shared fields are
''' initialized; that instance's field initializers then build every entry in textual order, and no
''' other code runs. Every member is a public, writable field, so any caller can swap an entry or a
''' bound at run time. The four range lengths are computed once from the bounds during construction
''' and do not follow later edits to the bounds.
''' </summary>
Module M2RegisterList
    ''' <summary>
    ''' Being a Module member, this field is Shared, so every caller that names M2 reaches the same
    ''' instance and the same entry objects. Assigning a new M2RegisterClass here builds a full
    ''' fresh set of entries; code still holding references to the old entries keeps the old
    ''' objects.
    ''' </summary>
    Public M2 As New M2RegisterClass
    ''' <summary>
    ''' Entries are instance fields, so each New M2RegisterClass constructs its own stRegisterList
    ''' objects. Entries are grouped by name, not sorted by their second argument, so entries
    ''' sharing a second argument are scattered through the list and must be searched for by number.
    ''' </summary>
    Class M2RegisterClass
        ''' <summary>
        ''' These two entries share second argument 151 with third/fourth pairs (0,4) and (4,4).
        ''' Reading the third argument as a start and the fourth as a width, they cover 0–3 and 4–7
        ''' with no overlap. Across the list, each third argument lies in 0..7 and third plus fourth
        ''' never exceeds 8, so that arithmetic stays inside 0..7. Before adding or widening an
        ''' entry, list every entry with the same second argument and confirm the new span does not
        ''' overlap theirs.
        ''' </summary>
        Public ADC_LOOP_1_VBOOT_OUT As New stRegisterList("adc_loop_1_vboot_out", 151, 0, 4)
        Public ADC_LOOP_1_VMAX_OUT As New stRegisterList("adc_loop_1_vmax_out", 151, 4, 4)
        ''' <summary>
        ''' Shares 76 with MISC_ADC_OFFSET (0,4) and PACK_SIZE (6,2), giving spans 0–3, 4–5 and 6–7,
        ''' which together cover 0 through 7.
        ''' </summary>
        Public ADC2_RFLAG As New stRegisterList("adc2_rflag", 76, 4, 2)
        ''' <summary>
        ''' BYTE1/BYTE2 pairs sit at consecutive second arguments, each (0,8): here 81 and 82, with
        ''' MAIN_SUPPLY at 79/80, AUX2 at 83/84, V33 at 85/86, then IIN, VCPU and OUTPUT_CURRENT for
        ''' both loops filling 87 through 98. Which half is more significant is not fixed by these
        ''' declarations.
        ''' </summary>
        Public AUX1_SUPPLY_V12_BYTE1 As New stRegisterList("aux1_supply_v12_byte1", 81, 0, 8)
        Public AUX1_SUPPLY_V12_BYTE2 As New stRegisterList("aux1_supply_v12_byte2", 82, 0, 8)
        Public AUX2_SUPPLY_V12_BYTE1 As New stRegisterList("aux2_supply_v12_byte1", 83, 0, 8)
        Public AUX2_SUPPLY_V12_BYTE2 As New stRegisterList("aux2_supply_v12_byte2", 84, 0, 8)
        ''' <summary>
        ''' Shares 6 with SEVEN_PHASE (0,1) and VADC_OFFSET (4,4), so the three spans 0, 1–3 and 4–7
        ''' cover 0 through 7 exactly.
        ''' </summary>
        Public BG_TS As New stRegisterList("bg_ts", 6, 1, 3)
        ''' <summary>
        ''' Shares 4 with REG_IS_ADC_GAIN (2,6): spans 0–1 and 2–7.
        ''' </summary>
        Public BGAP_DECODE As New stRegisterList("bgap_decode", 4, 0, 2)
        ''' <summary>
        ''' Shares 122 with PEC_SUPPORT (0,1) and SALERT_SUPPORT (3,1), giving 0, 1–2 and 3; nothing
        ''' in this class claims 4–7 of 122.
        ''' </summary>
        Public BUS_SPEED As New stRegisterList("bus_speed", 122, 1, 2)
        ''' <summary>
        ''' Shares 3 with IS_TRIM_EN (0,1) and SECOND_TSEN_EN (1,1), so 0, 1 and 2–7 cover 3
        ''' completely.
        ''' </summary>
        Public CAL_VOLT_TRIM As New stRegisterList("cal_volt_trim", 3, 2, 6)
        ''' <summary>
        ''' CHIP_ADDR_1 (1,7) and CHIP_ENABLE (0,1) share 77, a seven-wide span above a one-wide
        ''' span. CHIP_ADDR_2 repeats the seven-wide shape at 78 beside NVM_PTR_PASS (0,1).
        ''' I2C_ADDRESS and I2C_ENABLE at 212 follow the same shape.
        ''' </summary>
        Public CHIP_ADDR_1 As New stRegisterList("chip_addr_1", 77, 1, 7)
        Public CHIP_ADDR_2 As New stRegisterList("chip_addr_2", 78, 1, 7)
        Public CHIP_ENABLE As New stRegisterList("chip_enable", 77, 0, 1)
        Public DTB_OUT As New stRegisterList("dtb_out", 120, 0, 8)
        Public I1 As New stRegisterList("i1", 68, 0, 8)
        Public I2 As New stRegisterList("i2", 69, 0, 8)
        Public I3 As New stRegisterList("i3", 70, 0, 8)
        Public I4 As New stRegisterList("i4", 71, 0, 8)
        Public I5 As New stRegisterList("i5", 72, 0, 8)
        Public I6 As New stRegisterList("i6", 73, 0, 8)
        Public I7 As New stRegisterList("i7", 74, 0, 8)
        Public I8 As New stRegisterList("i8", 75, 0, 8)
        ''' <summary>
        ''' The only entry at 5, and full width, so 5 has no shared spans.
        ''' </summary>
        Public IS_ADC_OFFSET As New stRegisterList("is_adc_offset", 5, 0, 8)
        Public IS_TRIM_EN As New stRegisterList("is_trim_en", 3, 0, 1)
        Public K_VREF As New stRegisterList("k_vref", 139, 0, 8)
        ''' <summary>
        ''' Five entries share 117: L1_P_ACTIVE_TARGET (0,3), L2_P_ACTIVE_TARGET (3,2),
        ''' LOOP_1_GAMER_VOLTAGE_9 (5,1), LOOP_1_VID_DECODE_8 (6,1) and LOOP_2_VID_DECODE_8 (7,1).
        ''' Their spans 0–2, 3–4, 5, 6 and 7 cover all eight positions, so 117 has no room left.
        ''' </summary>
        Public L1_P_ACTIVE_TARGET As New stRegisterList("l1_p_active_target", 117, 0, 3)
        Public L2_P_ACTIVE_TARGET As New stRegisterList("l2_p_active_target", 117, 3, 2)
        Public LOOP_1_AFE_TRIM_PASS As New stRegisterList("loop_1_afe_trim_pass", 115, 1, 1)
        ''' <summary>
        ''' Each loop's status entries are consecutive: loop 1 has STATUS_WORD_U at 101,
        ''' STATUS_WORD_L at 102 and CML_STATUS_BYTE at 103; loop 2 repeats this at 104, 105 and
        ''' 106. REF1 and REF2 follow at 107 and 108.
        ''' </summary>
        Public LOOP_1_CML_STATUS_BYTE As New stRegisterList("loop_1_cml_status_byte", 103, 0, 8)
        ''' <summary>
        ''' CURR_ZONE is at 123 and 124 and TEMP_ZONE at 125 and 126, loop 1 first in each pair.
        ''' </summary>
        Public LOOP_1_CURR_ZONE As New stRegisterList("loop_1_curr_zone", 123, 0, 8)
        Public LOOP_1_EFFICANCY_BYTE1 As New stRegisterList("loop_1_efficancy_byte1", 135, 0, 8)
        Public LOOP_1_EFFICANCY_BYTE2 As New stRegisterList("loop_1_efficancy_byte2", 136, 0, 8)
        ''' <summary>
        ''' NONSTICK codes are at 110 and 111, while the STICKY codes are far away at 66 and 67,
        ''' right after the SVID entries at 64 and 65.
        ''' </summary>
        Public LOOP_1_FAIL_CODE_NONSTICK As New stRegisterList("loop_1_fail_code_nonstick", 110, 0, 8)
        Public LOOP_1_FAIL_CODE_STICKY As New stRegisterList("loop_1_fail_code_sticky", 66, 0, 8)
        ''' <summary>
        ''' Shares 113 with NVM_STATE (0,4), LOOP_1_GAMER_TYPE (5,1) and LOOP_1_LL_SCALE (6,2),
        ''' giving 0–3, 4, 5 and 6–7, a complete cover.
        ''' </summary>
        Public LOOP_1_GAMER_MODE As New stRegisterList("loop_1_gamer_mode", 113, 4, 1)
        Public LOOP_1_GAMER_TYPE As New stRegisterList("loop_1_gamer_type", 113, 5, 1)
        Public LOOP_1_GAMER_VOLTAGE As New stRegisterList("loop_1_gamer_voltage", 112, 0, 8)
        ''' <summary>
        ''' This one-wide entry sits at 117, apart from the eight-wide LOOP_1_GAMER_VOLTAGE at 112,
        ''' so code combining the two must read two entries with different second arguments. Loop 2
        ''' splits the same way: 114 for the eight-wide part and 115 start 0 for the single one.
        ''' </summary>
        Public LOOP_1_GAMER_VOLTAGE_9 As New stRegisterList("loop_1_gamer_voltage_9", 117, 5, 1)
        Public LOOP_1_IIN_BYTE1 As New stRegisterList("loop_1_iin_byte1", 87, 0, 8)
        Public LOOP_1_IIN_BYTE2 As New stRegisterList("loop_1_iin_byte2", 88, 0, 8)
        Public LOOP_1_INPUT_POWER_BYTE1 As New stRegisterList("loop_1_input_power_byte1", 127, 0, 8)
        Public LOOP_1_INPUT_POWER_BYTE2 As New stRegisterList("loop_1_input_power_byte2", 128, 0, 8)
        ''' <summary>
        ''' Shares 142 with LOOP_2_IS_TRIM_PASS (6,1) and RETRY_COUNTER (3,3); spans 3–5, 6 and 7
        ''' are claimed, leaving 0–2 unclaimed by this class.
        ''' </summary>
        Public LOOP_1_IS_TRIM_PASS As New stRegisterList("loop_1_is_trim_pass", 142, 7, 1)
        Public LOOP_1_LL_SCALE As New stRegisterList("loop_1_ll_scale", 113, 6, 2)
        Public LOOP_1_OUTPUT_CURRENT_BYTE1 As New stRegisterList("loop_1_output_current_byte1", 95, 0, 8)
        Public LOOP_1_OUTPUT_CURRENT_BYTE2 As New stRegisterList("loop_1_output_current_byte2", 96, 0, 8)
        Public LOOP_1_OUTPUT_POWER_BYTE1 As New stRegisterList("loop_1_output_power_byte1", 131, 0, 8)
        Public LOOP_1_OUTPUT_POWER_BYTE2 As New stRegisterList("loop_1_output_power_byte2", 132, 0, 8)
        ''' <summary>
        ''' LOOP_1_PS_MODE and LOOP_2_PS_MODE split 109 into 0–3 and 4–7; SS_STATE does the same at
        ''' 116.
        ''' </summary>
        Public LOOP_1_PS_MODE As New stRegisterList("loop_1_ps_mode", 109, 0, 4)
        Public LOOP_1_SS_STATE As New stRegisterList("loop_1_ss_state", 116, 0, 4)
        Public LOOP_1_STATUS_WORD_L As New stRegisterList("loop_1_status_word_l", 102, 0, 8)
        Public LOOP_1_STATUS_WORD_U As New stRegisterList("loop_1_status_word_u", 101, 0, 8)
        Public LOOP_1_SVID As New stRegisterList("loop_1_svid", 64, 0, 8)
        Public LOOP_1_TEMP_ZONE As New stRegisterList("loop_1_temp_zone", 125, 0, 8)
        ''' <summary>
        ''' V_ERROR is at 143 and 144, followed by SILICON_VER at 145, the three SVID_DATA_IN
        ''' entries at 146–148 and the spares at 149, 150 and 152; 151 is taken by the two
        ''' ADC_LOOP_1 entries.
        ''' </summary>
        Public LOOP_1_V_ERROR As New stRegisterList("loop_1_v_error", 143, 0, 8)
        Public LOOP_1_VCPU_BYTE1 As New stRegisterList("loop_1_vcpu_byte1", 91, 0, 8)
        Public LOOP_1_VCPU_BYTE2 As New stRegisterList("loop_1_vcpu_byte2", 92, 0, 8)
        ''' <summary>
        ''' VID_DECODE entries are eight-wide at 118 and 119; their one-wide _8 companions live at
        ''' 117, positions 6 and 7.
        ''' </summary>
        Public LOOP_1_VID_DECODE As New stRegisterList("loop_1_vid_decode", 118, 0, 8)
        Public LOOP_1_VID_DECODE_8 As New stRegisterList("loop_1_vid_decode_8", 117, 6, 1)
        ''' <summary>
        ''' LOOP_1_VID_TRIM (0,2) and LOOP_2_VID_TRIM (2,6) split 2 completely, just as the two NVM
        ''' AFE_TRIM entries split 1 into 0–5 and 6–7.
        ''' </summary>
        Public LOOP_1_VID_TRIM As New stRegisterList("loop_1_vid_trim", 2, 0, 2)
        ''' <summary>
        ''' Seven entries share 115: LOOP_2_GAMER_VOLTAGE_9 (0,1), the two AFE_TRIM_PASS entries
        ''' (1,1) and (2,1), OSC_TRIM_PASS (3,1), LOOP_2_GAMER_MODE (4,1), LOOP_2_GAMER_TYPE (5,1)
        ''' and LOOP_2_LL_SCALE (6,2). They cover 0 through 7 exactly.
        ''' </summary>
        Public LOOP_2_AFE_TRIM_PASS As New stRegisterList("loop_2_afe_trim_pass", 115, 2, 1)
        Public LOOP_2_CML_STATUS_BYTE As New stRegisterList("loop_2_cml_status_byte", 106, 0, 8)
        Public LOOP_2_CURR_ZONE As New stRegisterList("loop_2_curr_zone", 124, 0, 8)
        Public LOOP_2_EFFICANCY_BYTE1 As New stRegisterList("loop_2_efficancy_byte1", 137, 0, 8)
        Public LOOP_2_EFFICANCY_BYTE2 As New stRegisterList("loop_2_efficancy_byte2", 138, 0, 8)
        Public LOOP_2_FAIL_CODE_NONSTICK As New stRegisterList("loop_2_fail_code_nonstick", 111, 0, 8)
        Public LOOP_2_FAIL_CODE_STICKY As New stRegisterList("loop_2_fail_code_sticky", 67, 0, 8)
        Public LOOP_2_GAMER_MODE As New stRegisterList("loop_2_gamer_mode", 115, 4, 1)
        Public LOOP_2_GAMER_TYPE As New stRegisterList("loop_2_gamer_type", 115, 5, 1)
        Public LOOP_2_GAMER_VOLTAGE As New stRegisterList("loop_2_gamer_voltage", 114, 0, 8)
        Public LOOP_2_GAMER_VOLTAGE_9 As New stRegisterList("loop_2_gamer_voltage_9", 115, 0, 1)
        Public LOOP_2_IIN_BYTE1 As New stRegisterList("loop_2_iin_byte1", 89, 0, 8)
        Public LOOP_2_IIN_BYTE2 As New stRegisterList("loop_2_iin_byte2", 90, 0, 8)
        Public LOOP_2_INPUT_POWER_BYTE1 As New stRegisterList("loop_2_input_power_byte1", 129, 0, 8)
        Public LOOP_2_INPUT_POWER_BYTE2 As New stRegisterList("loop_2_input_power_byte2", 130, 0, 8)
        Public LOOP_2_IS_TRIM_PASS As New stRegisterList("loop_2_is_trim_pass", 142, 6, 1)
        Public LOOP_2_LL_SCALE As New stRegisterList("loop_2_ll_scale", 115, 6, 2)
        Public LOOP_2_OUTPUT_CURRENT_BYTE1 As New stRegisterList("loop_2_output_current_byte1", 97, 0, 8)
        Public LOOP_2_OUTPUT_CURRENT_BYTE2 As New stRegisterList("loop_2_output_current_byte2", 98, 0, 8)
        Public LOOP_2_OUTPUT_POWER_BYTE1 As New stRegisterList("loop_2_output_power_byte1", 133, 0, 8)
        Public LOOP_2_OUTPUT_POWER_BYTE2 As New stRegisterList("loop_2_output_power_byte2", 134, 0, 8)
        Public LOOP_2_PS_MODE As New stRegisterList("loop_2_ps_mode", 109, 4, 4)
        Public LOOP_2_SS_STATE As New stRegisterList("loop_2_ss_state", 116, 4, 4)
        Public LOOP_2_STATUS_WORD_L As New stRegisterList("loop_2_status_word_l", 105, 0, 8)
        Public LOOP_2_STATUS_WORD_U As New stRegisterList("loop_2_status_word_u", 104, 0, 8)
        Public LOOP_2_SVID As New stRegisterList("loop_2_svid", 65, 0, 8)
        Public LOOP_2_TEMP_ZONE As New stRegisterList("loop_2_temp_zone", 126, 0, 8)
        Public LOOP_2_V_ERROR As New stRegisterList("loop_2_v_error", 144, 0, 8)
        Public LOOP_2_VCPU_BYTE1 As New stRegisterList("loop_2_vcpu_byte1", 93, 0, 8)
        Public LOOP_2_VCPU_BYTE2 As New stRegisterList("loop_2_vcpu_byte2", 94, 0, 8)
        Public LOOP_2_VID_DECODE As New stRegisterList("loop_2_vid_decode", 119, 0, 8)
        Public LOOP_2_VID_DECODE_8 As New stRegisterList("loop_2_vid_decode_8", 117, 7, 1)
        Public LOOP_2_VID_TRIM As New stRegisterList("loop_2_vid_trim", 2, 2, 6)
        Public MAIN_SUPPLY_V12_BYTE1 As New stRegisterList("main_supply_v12_byte1", 79, 0, 8)
        Public MAIN_SUPPLY_V12_BYTE2 As New stRegisterList("main_supply_v12_byte2", 80, 0, 8)
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", 76, 0, 4)
        ''' <summary>
        ''' Every entry whose second argument is 0 through 6 appears in this first block, matching
        ''' MtpTrimStart to MtpTrimEnd. The block's other entries use 64 through 152, the read-only
        ''' bounds.
        ''' </summary>
        Public NVM_LOOP_1_AFE_TRIM As New stRegisterList("nvm_loop_1_afe_trim", 1, 0, 6)
        Public NVM_LOOP_2_AFE_TRIM As New stRegisterList("nvm_loop_2_afe_trim", 1, 6, 2)
        ''' <summary>
        ''' Shares 0 with POPULATED_CHECK_NVM (1,1); spans 1 and 2–7 are claimed and 0 is left
        ''' unclaimed.
        ''' </summary>
        Public NVM_OSC_TRIM As New stRegisterList("nvm_osc_trim", 0, 2, 6)
        Public NVM_PTR_PASS As New stRegisterList("nvm_ptr_pass", 78, 0, 1)
        Public NVM_STATE As New stRegisterList("nvm_state", 113, 0, 4)
        Public OSC_TRIM_PASS As New stRegisterList("osc_trim_pass", 115, 3, 1)
        Public PACK_SIZE As New stRegisterList("pack_size", 76, 6, 2)
        Public PEC_SUPPORT As New stRegisterList("pec_support", 122, 0, 1)
        Public PIN_VALUE As New stRegisterList("pin_value", 121, 0, 8)
        ''' <summary>
        ''' A matching one-wide entry, POPULATED_CHECK_NON_NVM, sits at 174 start 0, inside the
        ''' read-write bounds rather than the trim bounds.
        ''' </summary>
        Public POPULATED_CHECK_NVM As New stRegisterList("populated_check_nvm", 0, 1, 1)
        Public PRODUCT_ID As New stRegisterList("product_id", 140, 0, 8)
        Public REF1 As New stRegisterList("ref1", 107, 0, 8)
        Public REF2 As New stRegisterList("ref2", 108, 0, 8)
        Public REG_IS_ADC_GAIN As New stRegisterList("reg_is_adc_gain", 4, 2, 6)
        Public RETRY_COUNTER As New stRegisterList("retry_counter", 142, 3, 3)
        Public RO_SPARE1 As New stRegisterList("ro_spare1", 149, 0, 8)
        Public RO_SPARE2 As New stRegisterList("ro_spare2", 150, 0, 8)
        Public RO_SPARE4 As New stRegisterList("ro_spare4", 152, 0, 8)
        ''' <summary>
        ''' The six supply flags share 141 with starts ordered opposite to the digit in their names:
        ''' S3, S2, S1 HIGH at 2, 3, 4 and S3, S2, S1 LOW at 5, 6, 7. Positions 0–1 are unclaimed.
        ''' </summary>
        Public S1_V12_HIGH As New stRegisterList("s1_v12_high", 141, 4, 1)
        Public S1_V12_LOW As New stRegisterList("s1_v12_low", 141, 7, 1)
        Public S2_V12_HIGH As New stRegisterList("s2_v12_high", 141, 3, 1)
        Public S2_V12_LOW As New stRegisterList("s2_v12_low", 141, 6, 1)
        Public S3_V12_HIGH As New stRegisterList("s3_v12_high", 141, 2, 1)
        Public S3_V12_LOW As New stRegisterList("s3_v12_low", 141, 5, 1)
        Public SALERT_SUPPORT As New stRegisterList("salert_support", 122, 3, 1)
        Public SECOND_TSEN_EN As New stRegisterList("second_tsen_en", 3, 1, 1)
        Public SEVEN_PHASE As New stRegisterList("seven_phase", 6, 0, 1)
        Public SILICON_VER As New stRegisterList("silicon_ver", 145, 0, 8)
        Public SVID_DATA_IN_BYTE_1 As New stRegisterList("svid_data_in_byte_1", 146, 0, 8)
        Public SVID_DATA_IN_BYTE_2 As New stRegisterList("svid_data_in_byte_2", 147, 0, 8)
        Public SVID_DATA_IN_BYTE_3 As New stRegisterList("svid_data_in_byte_3", 148, 0, 8)
        Public TEMP_BYTE1 As New stRegisterList("temp_byte1", 99, 0, 8)
        Public TEMP2_BYTE1 As New stRegisterList("temp2_byte1", 100, 0, 8)
        Public V33_BYTE1 As New stRegisterList("v33_byte1", 85, 0, 8)
        Public V33_BYTE2 As New stRegisterList("v33_byte2", 86, 0, 8)
        Public VADC_OFFSET As New stRegisterList("vadc_offset", 6, 4, 4)
        ''' <summary>
        ''' From here on, entries use second arguments in 8 through 246, mixing the user bounds
        ''' (7–63) and read-write bounds (153–246). This one, at 187, is alone there with span 1–7.
        ''' </summary>
        Public CHIP_ADDR_OFFSET As New stRegisterList("chip_addr_offset", 187, 1, 7)
        ''' <summary>
        ''' Shares 9 with GPR_7 (0,1), DISABLE_VCPU_LOW_ON_STARTUP (1,1), REGRATE_147 (2,1) and
        ''' AUTO_ALERT (3,1), so 9 is fully covered.
        ''' </summary>
        Public LOCAL_PMBUS_ADDR As New stRegisterList("local_pmbus_addr", 9, 4, 4)
        Public ENABLE_PMBUS_ADDRESS As New stRegisterList("enable_pmbus_address", 57, 6, 1)
        Public POPULATED_CHECK_NON_NVM As New stRegisterList("populated_check_non_nvm", 174, 0, 1)
        Public ADDR_16_MODE As New stRegisterList("addr_16_mode", 216, 6, 1)
        Public ADDRESS_LOCK As New stRegisterList("address_lock", 193, 7, 1)
        Public AFE_MUX_FREEZE As New stRegisterList("afe_mux_freeze", 163, 6, 1)
        Public AFE_MUX_SEL As New stRegisterList("afe_mux_sel", 163, 7, 1)
        ''' <summary>
        ''' Shares 59 with DISABLE_VCPU_HIGH_WITH_NO_V12 (1,1), FILTER_CORNER (2,2),
        ''' GLITCH_EATER_DEL (4,2) and DEL_SKEW (6,2), a complete cover of 0 through 7.
        ''' </summary>
        Public ALERT_EARLY_CLEAR_ENABLE As New stRegisterList("alert_early_clear_enable", 59, 0, 1)
        Public ALL_TIME_CALC As New stRegisterList("all_time_calc", 207, 0, 1)
        ''' <summary>
        ''' 56 is fully split among eight one-wide entries: VGD_INVERT 0, PSI_OCP_MODE 1,
        ''' PHASE_DOUBLE_CONFIGURATION 2, this one 3, the CI_MODE pair 4 and 5, and the SR_SLOW pair
        ''' 6 and 7.
        ''' </summary>
        Public AMD_AUTO_MODE As New stRegisterList("amd_auto_mode", 56, 3, 1)
        ''' <summary>
        ''' ANALOG_TB_EN (0,1), ANALOG_MUX_SEL (1,2) and ANALOG_TB_SEL (3,5) together cover 166.
        ''' </summary>
        Public ANALOG_MUX_SEL As New stRegisterList("analog_mux_sel", 166, 1, 2)
        Public ANALOG_TB_EN As New stRegisterList("analog_tb_en", 166, 0, 1)
        Public ANALOG_TB_SEL As New stRegisterList("analog_tb_sel", 166, 3, 5)
        Public ANALOG_TEST_CTRL As New stRegisterList("analog_test_ctrl", 169, 0, 8)
        Public ANALOG_TEST_CTRL2 As New stRegisterList("analog_test_ctrl2", 197, 0, 8)
        ''' <summary>
        ''' 163 is split into 0–1 and 2–3 by the two ATB selects, then 4 and 5 by LOOP_I_ADC_FREEZE
        ''' and LOOP_I_ADC_SEL, and 6 and 7 by the AFE_MUX pair.
        ''' </summary>
        Public ATB_AFEADC_SEL As New stRegisterList("atb_afeadc_sel", 163, 0, 2)
        Public ATB_ISENSEADC_SEL As New stRegisterList("atb_isenseadc_sel", 163, 2, 2)
        Public ATTEN_VBAL As New stRegisterList("atten_vbal", 176, 0, 1)
        Public AUTO_ALERT As New stRegisterList("auto_alert", 9, 3, 1)
        ''' <summary>
        ''' 173 holds eight one-wide enables: V12_HIGH_EN 0, VCPU_LOW_EN 1, OC_EN 2, V12_LOW_EN 3,
        ''' V3_LOW_EN 4, VCPU_HIGH_EN 5, CFP_EN 6, OTP_EN 7.
        ''' </summary>
        Public CFP_EN As New stRegisterList("cfp_en", 173, 6, 1)
        Public DECAY_ALERT_MODE As New stRegisterList("decay_alert_mode", 216, 5, 1)
        Public DEL_SKEW As New stRegisterList("del_skew", 59, 6, 2)
        ''' <summary>
        ''' DFT_MODE_1/DFT_VALUE split 164 into 0–1 and 2–7; DFT_MODE_2/DFT_OD split 165 the same
        ''' way.
        ''' </summary>
        Public DFT_MODE_1 As New stRegisterList("dft_mode_1", 164, 0, 2)
        Public DFT_MODE_2 As New stRegisterList("dft_mode_2", 165, 0, 2)
        Public DFT_OD As New stRegisterList("dft_od", 165, 2, 6)
        Public DFT_VALUE As New stRegisterList("dft_value", 164, 2, 6)
        ''' <summary>
        ''' At 167 only 0 (VGD_TRISTATE) and 7 (this entry) are claimed; 168 is split into 0 and 1–7
        ''' by the DIGITAL_TB pair.
        ''' </summary>
        Public DIG_TB_EN As New stRegisterList("dig_tb_en", 167, 7, 1)
        Public DIGITAL_TB_MODE As New stRegisterList("digital_tb_mode", 168, 0, 1)
        Public DIGITAL_TB_SEL As New stRegisterList("digital_tb_sel", 168, 1, 7)
        Public DISABLE_VCPU_LOW_ON_STARTUP As New stRegisterList("disable_vcpu_low_on_startup", 9, 1, 1)
        Public DVID_ALERT_MODE As New stRegisterList("dvid_alert_mode", 16, 5, 1)
        Public EN_CS_ISINK As New stRegisterList("en_cs_isink", 174, 5, 1)
        Public FILTER_CORNER As New stRegisterList("filter_corner", 59, 2, 2)
        ''' <summary>
        ''' Shares 155 with OSC_TRIM_EN (1,1) and REG_LOOP_2_IS_TRIM (2,6), a complete cover.
        ''' </summary>
        Public GET_VADC_OFFSET As New stRegisterList("get_vadc_offset", 155, 0, 1)
        Public GLITCH_EATER_DEL As New stRegisterList("glitch_eater_del", 59, 4, 2)
        ''' <summary>
        ''' Shares 207 with ALL_TIME_CALC (0,1) and ONE_TIME_CALC (1,1); 2–3 are unclaimed.
        ''' </summary>
        Public GPIO As New stRegisterList("gpio", 207, 4, 4)
        ''' <summary>
        ''' GPR_9 and GPR_10 take span 5–6 at 53 and 54; GPR_7 is one-wide at 9, while GPR_11, GPR_2
        ''' and GPR_1 are full width at 51, 62 and 63.
        ''' </summary>
        Public GPR_10 As New stRegisterList("gpr_10", 54, 5, 2)
        Public GPR_11 As New stRegisterList("gpr_11", 51, 0, 8)
        Public GPR_7 As New stRegisterList("gpr_7", 9, 0, 1)
        Public GPR_9 As New stRegisterList("gpr_9", 53, 5, 2)
        ''' <summary>
        ''' Shares 206 with GPU_LOOP_2_DVID_SPEED (5,2) and GPU_START_DVID (7,1); 0–2 are unclaimed.
        ''' </summary>
        Public GPU_LOOP_1_DVID_SPEED As New stRegisterList("gpu_loop_1_dvid_speed", 206, 3, 2)
        Public GPU_LOOP_2_DVID_SPEED As New stRegisterList("gpu_loop_2_dvid_speed", 206, 5, 2)
        Public HSADC_EXT_CLK As New stRegisterList("hsadc_ext_clk", 174, 1, 1)
        Public HYST_ENABLE As New stRegisterList("hyst_enable", 216, 4, 1)
        Public I2C_ADDRESS As New stRegisterList("i2c_address", 212, 1, 7)
        Public I2C_ENABLE As New stRegisterList("i2c_enable", 212, 0, 1)
        ''' <summary>
        ''' IBADJ entries take all of 170 and 171; 172 is then split by ICLKADC_AFE (0,3),
        ''' ICLKADC_ISENSE (3,3) and the two RESET_MUX entries at 6 and 7.
        ''' </summary>
        Public IBADJ_AFE As New stRegisterList("ibadj_afe", 170, 0, 8)
        Public IBADJ_ISENSE As New stRegisterList("ibadj_isense", 171, 0, 8)
        Public ICLKADC_AFE As New stRegisterList("iclkadc_afe", 172, 0, 3)
        Public ICLKADC_ISENSE As New stRegisterList("iclkadc_isense", 172, 3, 3)
        ''' <summary>
        ''' 195 carries seven one-wide entries at 0 and 2 through 7; position 1 is unclaimed.
        ''' </summary>
        Public ICT_NVM_WRITE_IND_EN As New stRegisterList("ict_nvm_write_ind_en", 195, 2, 1)
        ''' <summary>
        ''' INTEL_OFFSET_1 and _2 are full width at 179 and 180, but INTEL_REPLAY_OFFSET is six-wide
        ''' from 2 at 218, like PHASE_I_FREEZE_THRESH at 217.
        ''' </summary>
        Public INTEL_OFFSET_1 As New stRegisterList("intel_offset_1", 179, 0, 8)
        Public INTEL_OFFSET_2 As New stRegisterList("intel_offset_2", 180, 0, 8)
        Public INTEL_REPLAY_OFFSET As New stRegisterList("intel_replay_offset", 218, 2, 6)
        ''' <summary>
        ''' 162 is split into INV_1P8_PAD 0, INV_ADC_PW_SAVE_PAD 1, MISC_ADC_FREEZE 2 and
        ''' MISC_ADC_SEL 3–7.
        ''' </summary>
        Public INV_1P8_PAD As New stRegisterList("inv_1p8_pad", 162, 0, 1)
        Public INV_ADC_PW_SAVE_PAD As New stRegisterList("inv_adc_pw_save_pad", 162, 1, 1)
        Public IR_LOCK As New stRegisterList("ir_lock", 194, 7, 1)
        Public IS_ADC_CAL As New stRegisterList("is_adc_cal", 156, 1, 1)
        Public K_VREF_TEST As New stRegisterList("k_vref_test", 216, 3, 1)
        Public LEAVE_NVM_CLOCK_EN As New stRegisterList("leave_nvm_clock_en", 195, 4, 1)
        Public LOOP_1_AFE_TRIM_EN As New stRegisterList("loop_1_afe_trim_en", 154, 0, 1)
        ''' <summary>
        ''' 177 is fully split into eight one-wide clears, alternating loop 1 and loop 2:
        ''' MFR_STATUS_CLEAR at 0/1, TEMP_STATUS_CLEAR at 2/3, STATUS_CLEAR at 4/5 and
        ''' CLEAR_STICKY_CODES at 6/7.
        ''' </summary>
        Public LOOP_1_CLEAR_STICKY_CODES As New stRegisterList("loop_1_clear_sticky_codes", 177, 6, 1)
        ''' <summary>
        ''' Loop 1 splits 185 into CONFIG_CHIP_ENABLE 0–1, MARGIN_EN 2–3 and MARGIN_IGNORE_FAULT
        ''' 4–5; loop 2 mirrors it at 186. In both, 6–7 are unclaimed.
        ''' </summary>
        Public LOOP_1_CONFIG_CHIP_ENABLE As New stRegisterList("loop_1_config_chip_enable", 185, 0, 2)
        Public LOOP_1_DITHER_EN As New stRegisterList("loop_1_dither_en", 190, 0, 1)
        Public LOOP_1_EN_10M_AAF As New stRegisterList("loop_1_en_10m_aaf", 174, 6, 1)
        ''' <summary>
        ''' ICC_MAX uses 11 and 12 and VBOOT uses 13 and 14, loop 1 first in each pair.
        ''' </summary>
        Public LOOP_1_ICC_MAX As New stRegisterList("loop_1_icc_max", 11, 0, 8)
        ''' <summary>
        ''' LOCK_VID (6,1) and VR_READY_0V (7,1) are the only entries at 181; loop 2 mirrors them at
        ''' 182.
        ''' </summary>
        Public LOOP_1_LOCK_VID As New stRegisterList("loop_1_lock_vid", 181, 6, 1)
        ''' <summary>
        ''' 208 holds loop 1's VID_OVERRIDE 1, PS_OVERRIDE 2, PS_GAMER_OVERRIDE 3, MANUAL_GAMER_PS
        ''' 4–5 and MANUAL_PS 6–7, leaving 0 unclaimed. MANUAL_VID fills 209, and loop 2 repeats the
        ''' layout at 210 and 211.
        ''' </summary>
        Public LOOP_1_MANUAL_GAMER_PS As New stRegisterList("loop_1_manual_gamer_ps", 208, 4, 2)
        Public LOOP_1_MANUAL_PS As New stRegisterList("loop_1_manual_ps", 208, 6, 2)
        Public LOOP_1_MARGIN_EN As New stRegisterList("loop_1_margin_en", 185, 2, 2)
        Public LOOP_1_MARGIN_IGNORE_FAULT As New stRegisterList("loop_1_margin_ignore_fault", 185, 4, 2)
        ''' <summary>
        ''' Mask entries run 229–233 for loop 1 and 234–238 for loop 2, in the same order:
        ''' STATUS_WORD_HIGH_BYTE, STATUS_WORD_LOW_BYTE, TEMP, MFR, CML.
        ''' </summary>
        Public LOOP_1_MASK_CML_STATUS As New stRegisterList("loop_1_mask_cml_status", 233, 0, 8)
        Public LOOP_1_MASK_MFR_STATUS As New stRegisterList("loop_1_mask_mfr_status", 232, 0, 8)
        Public LOOP_1_MASK_STATUS_WORD_HIGH_BYTE As New stRegisterList("loop_1_mask_status_word_high_byte", 229, 0, 8)
        Public LOOP_1_MASK_STATUS_WORD_LOW_BYTE As New stRegisterList("loop_1_mask_status_word_low_byte", 230, 0, 8)
        Public LOOP_1_MASK_TEMP_STATUS As New stRegisterList("loop_1_mask_temp_status", 231, 0, 8)
        Public LOOP_1_MFR_STATUS_CLEAR As New stRegisterList("loop_1_mfr_status_clear", 177, 0, 1)
        Public LOOP_1_P_ACTIVE_REGISTER As New stRegisterList("loop_1_p_active_register", 190, 2, 3)
        ''' <summary>
        ''' For each loop the four margin entries run HIGH_LOW, HIGH_HIGH, LOW_LOW, LOW_HIGH:
        ''' 219–222 for loop 1 and 223–226 for loop 2. The LOW_BYTE name always takes the smaller
        ''' second argument of its pair.
        ''' </summary>
        Public LOOP_1_PMBUS_MARGIN_HIGH_HIGH_BYTE As New stRegisterList("loop_1_pmbus_margin_high_high_byte", 220, 0, 8)
        Public LOOP_1_PMBUS_MARGIN_HIGH_LOW_BYTE As New stRegisterList("loop_1_pmbus_margin_high_low_byte", 219, 0, 8)
        Public LOOP_1_PMBUS_MARGIN_LOW_HIGH_BYTE As New stRegisterList("loop_1_pmbus_margin_low_high_byte", 222, 0, 8)
        Public LOOP_1_PMBUS_MARGIN_LOW_LOW_BYTE As New stRegisterList("loop_1_pmbus_margin_low_low_byte", 221, 0, 8)
        Public LOOP_1_PS_GAMER_OVERRIDE As New stRegisterList("loop_1_ps_gamer_override", 208, 3, 1)
        Public LOOP_1_PS_OVERRIDE As New stRegisterList("loop_1_ps_override", 208, 2, 1)
        Public LOOP_1_SAMPLE_VALUE As New stRegisterList("loop_1_sample_value", 191, 0, 4)
        Public LOOP_1_STATUS_CLEAR As New stRegisterList("loop_1_status_clear", 177, 4, 1)
        ''' <summary>
        ''' 8 is split by loop number in reverse: LOOP_2_SVID_LOCAL_ADDR at 0–3 and this loop 1
        ''' entry at 4–7.
        ''' </summary>
        Public LOOP_1_SVID_LOCAL_ADDR As New stRegisterList("loop_1_svid_local_addr", 8, 4, 4)
        ''' <summary>
        ''' TEMP_OFFSET uses span 2–7 at 214 and 215; 0–1 of each are unclaimed.
        ''' </summary>
        Public LOOP_1_TEMP_OFFSET As New stRegisterList("loop_1_temp_offset", 214, 2, 6)
        Public LOOP_1_TEMP_STATUS_CLEAR As New stRegisterList("loop_1_temp_status_clear", 177, 2, 1)
        Public LOOP_1_VID_DIRECT As New stRegisterList("loop_1_vid_direct", 159, 1, 1)
        ''' <summary>
        ''' EXP (3,5) and MODE (0,3) cover 227 fully; loop 2 mirrors this at 228.
        ''' </summary>
        Public LOOP_1_VOUT_MODE_EXP As New stRegisterList("loop_1_vout_mode_exp", 227, 3, 5)
        Public LOOP_1_VOUT_MODE_MODE As New stRegisterList("loop_1_vout_mode_mode", 227, 0, 3)
        ''' <summary>
        ''' The name string here is mixed case, "loop_1_VoutMax", not the lower-cased field name,
        ''' and loop 2 matches that at 184; keep it exact if anything matches entries by string.
        ''' </summary>
        Public LOOP_1_VOUTMAX As New stRegisterList("loop_1_VoutMax", 183, 0, 8)
        Public LOOP_1_VR_READY_0V As New stRegisterList("loop_1_vr_ready_0v", 181, 7, 1)
        Public LOOP_2_AFE_TRIM_EN As New stRegisterList("loop_2_afe_trim_en", 154, 1, 1)
        Public LOOP_2_CLEAR_STICKY_CODES As New stRegisterList("loop_2_clear_sticky_codes", 177, 7, 1)
        Public LOOP_2_CONFIG_CHIP_ENABLE As New stRegisterList("loop_2_config_chip_enable", 186, 0, 2)
        Public LOOP_2_DITHER_EN As New stRegisterList("loop_2_dither_en", 190, 1, 1)
        Public LOOP_2_EN_10M_AAF As New stRegisterList("loop_2_en_10m_aaf", 174, 7, 1)
        Public LOOP_2_ICC_MAX As New stRegisterList("loop_2_icc_max", 12, 0, 8)
        Public LOOP_2_LOCK_VID As New stRegisterList("loop_2_lock_vid", 182, 6, 1)
        Public LOOP_2_MANUAL_GAMER_PS As New stRegisterList("loop_2_manual_gamer_ps", 210, 4, 2)
        Public LOOP_2_MANUAL_PS As New stRegisterList("loop_2_manual_ps", 210, 6, 2)
        Public LOOP_2_MARGIN_EN As New stRegisterList("loop_2_margin_en", 186, 2, 2)
        Public LOOP_2_MARGIN_IGNORE_FAULT As New stRegisterList("loop_2_margin_ignore_fault", 186, 4, 2)
        Public LOOP_2_MASK_CML_STATUS As New stRegisterList("loop_2_mask_cml_status", 238, 0, 8)
        Public LOOP_2_MASK_MFR_STATUS As New stRegisterList("loop_2_mask_mfr_status", 237, 0, 8)
        Public LOOP_2_MASK_STATUS_WORD_HIGH_BYTE As New stRegisterList("loop_2_mask_status_word_high_byte", 234, 0, 8)
        Public LOOP_2_MASK_STATUS_WORD_LOW_BYTE As New stRegisterList("loop_2_mask_status_word_low_byte", 235, 0, 8)
        Public LOOP_2_MASK_TEMP_STATUS As New stRegisterList("loop_2_mask_temp_status", 236, 0, 8)
        Public LOOP_2_MFR_STATUS_CLEAR As New stRegisterList("loop_2_mfr_status_clear", 177, 1, 1)
        Public LOOP_2_MULTI_VR_VALUE_CONF As New stRegisterList("loop_2_multi_vr_value_conf", 16, 6, 1)
        Public LOOP_2_P_ACTIVE_REGISTER As New stRegisterList("loop_2_p_active_register", 190, 5, 3)
        Public LOOP_2_PMBUS_MARGIN_HIGH_HIGH_BYTE As New stRegisterList("loop_2_pmbus_margin_high_high_byte", 224, 0, 8)
        Public LOOP_2_PMBUS_MARGIN_HIGH_LOW_BYTE As New stRegisterList("loop_2_pmbus_margin_high_low_byte", 223, 0, 8)
        Public LOOP_2_PMBUS_MARGIN_LOW_HIGH_BYTE As New stRegisterList("loop_2_pmbus_margin_low_high_byte", 226, 0, 8)
        Public LOOP_2_PMBUS_MARGIN_LOW_LOW_BYTE As New stRegisterList("loop_2_pmbus_margin_low_low_byte", 225, 0, 8)
        Public LOOP_2_PS_GAMER_OVERRIDE As New stRegisterList("loop_2_ps_gamer_override", 210, 3, 1)
        Public LOOP_2_PS_OVERRIDE As New stRegisterList("loop_2_ps_override", 210, 2, 1)
        Public LOOP_2_PWM_GEN_CLOCK_EN As New stRegisterList("loop_2_pwm_gen_clock_en", 195, 3, 1)
        Public LOOP_2_SAMPLE_VALUE As New stRegisterList("loop_2_sample_value", 191, 4, 4)
        Public LOOP_2_SST_CLOCK_EN As New stRegisterList("loop_2_sst_clock_en", 195, 7, 1)
        Public LOOP_2_STATUS_CLEAR As New stRegisterList("loop_2_status_clear", 177, 5, 1)
        Public LOOP_2_SVID_LOCAL_ADDR As New stRegisterList("loop_2_svid_local_addr", 8, 0, 4)
        Public LOOP_2_TEMP_OFFSET As New stRegisterList("loop_2_temp_offset", 215, 2, 6)
        Public LOOP_2_TEMP_STATUS_CLEAR As New stRegisterList("loop_2_temp_status_clear", 177, 3, 1)
        Public LOOP_2_VID_DIRECT As New stRegisterList("loop_2_vid_direct", 159, 2, 1)
        Public LOOP_2_VOUT_MODE_EXP As New stRegisterList("loop_2_vout_mode_exp", 228, 3, 5)
        Public LOOP_2_VOUT_MODE_MODE As New stRegisterList("loop_2_vout_mode_mode", 228, 0, 3)
        Public LOOP_2_VOUTMAX As New stRegisterList("loop_2_VoutMax", 184, 0, 8)
        Public LOOP_2_VR_READY_0V As New stRegisterList("loop_2_vr_ready_0v", 182, 7, 1)
        Public LOOP_I_ADC_FREEZE As New stRegisterList("loop_i_adc_freeze", 163, 4, 1)
        Public LOOP_I_ADC_SEL As New stRegisterList("loop_i_adc_sel", 163, 5, 1)
        Public LSADC_EXT_CLK As New stRegisterList("lsadc_ext_clk", 174, 2, 1)
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", 162, 2, 1)
        ''' <summary>
        ''' 174 is fully split into eight one-wide entries, including POPULATED_CHECK_NON_NVM at 0
        ''' and the two EN_10M_AAF entries at 6 and 7.
        ''' </summary>
        Public MISC_ADC_GAIN_CORRECT As New stRegisterList("misc_adc_gain_correct", 174, 3, 1)
        Public MISC_ADC_OFFSET_CORRECT As New stRegisterList("misc_adc_offset_correct", 174, 4, 1)
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", 162, 3, 5)
        Public NVM_CLOCK_EN As New stRegisterList("nvm_clock_en", 195, 5, 1)
        Public NVM_CRC As New stRegisterList("nvm_crc", 61, 0, 8)
        ''' <summary>
        ''' 153, the first read-write value, holds NVM_WS 1, NVM_W 2, NVM_R 3, NVM_PTP 4, NVM_PTR 5,
        ''' NVM_TMODE 6 and NVM_I 7; 0 is unclaimed.
        ''' </summary>
        Public NVM_I As New stRegisterList("nvm_i", 153, 7, 1)
        Public NVM_PTP As New stRegisterList("nvm_ptp", 153, 4, 1)
        Public NVM_PTR As New stRegisterList("nvm_ptr", 153, 5, 1)
        Public NVM_R As New stRegisterList("nvm_r", 153, 3, 1)
        Public NVM_TMODE As New stRegisterList("nvm_tmode", 153, 6, 1)
        Public NVM_W As New stRegisterList("nvm_w", 153, 2, 1)
        Public NVM_WS As New stRegisterList("nvm_ws", 153, 1, 1)
        Public OC_EN As New stRegisterList("oc_en", 173, 2, 1)
        Public ONE_TIME_CALC As New stRegisterList("one_time_calc", 207, 1, 1)
        Public OSC_TRIM_EN As New stRegisterList("osc_trim_en", 155, 1, 1)
        Public OTP_EN As New stRegisterList("otp_en", 173, 7, 1)
        ''' <summary>
        ''' Phase gains pack two per second argument from 21 to 24: the odd-numbered phase at start
        ''' 0, the even-numbered one at start 4, each four wide.
        ''' </summary>
        Public PH1_GAIN As New stRegisterList("ph1_gain", 21, 0, 4)
        Public PH2_GAIN As New stRegisterList("ph2_gain", 21, 4, 4)
        Public PH3_GAIN As New stRegisterList("ph3_gain", 22, 0, 4)
        Public PH4_GAIN As New stRegisterList("ph4_gain", 22, 4, 4)
        Public PH5_GAIN As New stRegisterList("ph5_gain", 23, 0, 4)
        Public PH6_GAIN As New stRegisterList("ph6_gain", 23, 4, 4)
        Public PH7_GAIN As New stRegisterList("ph7_gain", 24, 0, 4)
        Public PH8_GAIN As New stRegisterList("ph8_gain", 24, 4, 4)
        Public PHASE_DOUBLE_CONFIGURATION As New stRegisterList("phase_double_configuration", 56, 2, 1)
        Public PHASE_I_FREEZE_THRESH As New stRegisterList("phase_i_freeze_thresh", 217, 2, 6)
        ''' <summary>
        ''' 159 is fully split into eight one-wide entries from REDUCE_CLOCK_DTB at 0 to PID_BYPASS
        ''' at 7.
        ''' </summary>
        Public PID_BYPASS As New stRegisterList("pid_bypass", 159, 7, 1)
        Public PIN_VDEC_BYPASS As New stRegisterList("pin_vdec_bypass", 159, 3, 1)
        Public PIN_VDEC_TRANS_BYPASS As New stRegisterList("pin_vdec_trans_bypass", 159, 4, 1)
        Public PROG_PW As New stRegisterList("prog_pw", 158, 0, 8)
        Public PWM_BYPASS As New stRegisterList("pwm_bypass", 159, 6, 1)
        Public PWM_TRISTATE As New stRegisterList("pwm_tristate", 161, 0, 8)
        Public PWM_VALUE As New stRegisterList("pwm_value", 160, 0, 8)
        ''' <summary>
        ''' PWR_DN1 takes all of 175; PWR_DN2 takes 1–7 at 176 beside ATTEN_VBAL at 0.
        ''' </summary>
        Public PWR_DN1 As New stRegisterList("pwr_dn1", 175, 0, 8)
        Public PWR_DN2 As New stRegisterList("pwr_dn2", 176, 1, 7)
        Public REDUCE_CLOCK_DTB As New stRegisterList("reduce_clock_dtb", 159, 0, 1)
        ''' <summary>
        ''' 156 is covered by TEST_IS_TRIM 0, IS_ADC_CAL 1 and this entry 2–7; 154 has the same
        ''' shape with the two AFE_TRIM_EN entries and REG_LOOP_1_IS_TRIM.
        ''' </summary>
        Public REG_IS_ADC_CTR_VALUE As New stRegisterList("reg_is_adc_ctr_value", 156, 2, 6)
        Public REG_LOOP_1_IS_TRIM As New stRegisterList("reg_loop_1_is_trim", 154, 2, 6)
        Public REG_LOOP_2_IS_TRIM As New stRegisterList("reg_loop_2_is_trim", 155, 2, 6)
        Public REGRATE_147 As New stRegisterList("regrate_147", 9, 2, 1)
        Public RESET_MUX_AFE_ As New stRegisterList("reset_mux_afe_", 172, 6, 1)
        Public RESET_MUX_ISENSE_ As New stRegisterList("reset_mux_isense_", 172, 7, 1)
        ''' <summary>
        ''' The eight RW_SPARE entries take 239 through 246; 246 equals MtpReadWriteEnd, the largest
        ''' second argument in the class.
        ''' </summary>
        Public RW_SPARE1 As New stRegisterList("rw_spare1", 239, 0, 8)
        Public RW_SPARE2 As New stRegisterList("rw_spare2", 240, 0, 8)
        Public RW_SPARE3 As New stRegisterList("rw_spare3", 241, 0, 8)
        Public RW_SPARE4 As New stRegisterList("rw_spare4", 242, 0, 8)
        Public RW_SPARE5 As New stRegisterList("rw_spare5", 243, 0, 8)
        Public RW_SPARE6 As New stRegisterList("rw_spare6", 244, 0, 8)
        Public RW_SPARE7 As New stRegisterList("rw_spare7", 245, 0, 8)
        Public RW_SPARE8 As New stRegisterList("rw_spare8", 246, 0, 8)
        Public SCAN_MODE_REG As New stRegisterList("scan_mode_reg", 195, 0, 1)
        Public SLOW_END_DVID_ENABLE As New stRegisterList("slow_end_dvid_enable", 216, 7, 1)
        Public SOFT_RESET As New stRegisterList("soft_reset", 196, 7, 1)
        Public TAKE_ADDR_FROM_NVM As New stRegisterList("take_addr_from_nvm", 17, 4, 1)
        Public TCO_DELAY_MODE As New stRegisterList("tco_delay_mode", 58, 0, 1)
        Public TEST_IS_TRIM As New stRegisterList("test_is_trim", 156, 0, 1)
        Public TIMEOUT_VALUE As New stRegisterList("timeout_value", 178, 0, 8)
        Public TRIM_CLOCK_EN As New stRegisterList("trim_clock_en", 195, 6, 1)
        Public V12_CLEAR_REGISTER_ENABLE As New stRegisterList("v12_clear_register_enable", 16, 7, 1)
        Public V12_HIGH_EN As New stRegisterList("v12_high_en", 173, 0, 1)
        Public V12_LOW_EN As New stRegisterList("v12_low_en", 173, 3, 1)
        Public V3_LOW_EN As New stRegisterList("v3_low_en", 173, 4, 1)
        Public VCPU_HIGH_EN As New stRegisterList("vcpu_high_en", 173, 5, 1)
        Public VCPU_LOW_EN As New stRegisterList("vcpu_low_en", 173, 1, 1)
        Public VGD_TRISTATE As New stRegisterList("vgd_tristate", 167, 0, 1)
        Public VGD_VALUE As New stRegisterList("vgd_value", 159, 5, 1)
        Public VID_PROGRAM As New stRegisterList("vid_program", 157, 0, 8)
        ''' <summary>
        ''' Shares 10 with LOOPS_CONFIGURATION (3,5), covering 10 completely.
        ''' </summary>
        Public DEVICE_PERSONALITIES As New stRegisterList("device_personalities", 10, 0, 3)
        ''' <summary>
        ''' Shares 27 with LOOP_1_LL_REG (1,7) for a full cover of 27.
        ''' </summary>
        Public PWM_EN_ATS As New stRegisterList("pwm_en_ats", 27, 0, 1)
        ''' <summary>
        ''' Shares 58 with TCO_DELAY_MODE (0,1) and LOOP_1_CURRENT_OFFSET (3,5), covering 58 fully.
        ''' </summary>
        Public ALERT_AT_STARTUP As New stRegisterList("alert_at_startup", 58, 1, 2)
        Public ENABLE_OVP_ON_CHIP_DISABLE As New stRegisterList("enable_ovp_on_chip_disable", 16, 4, 1)
        Public LOOP_1_PHASE_FAULT_ENABLE As New stRegisterList("loop_1_phase_fault_enable", 57, 4, 1)
        Public LOOP_2_PHASE_FAULT_ENABLE As New stRegisterList("loop_2_phase_fault_enable", 57, 5, 1)
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", 57, 2, 1)
        Public DISABLE_VCPU_HIGH_WITH_NO_V12 As New stRegisterList("disable_vcpu_high_with_no_v12", 59, 1, 1)
        ''' <summary>
        ''' 15 and 16 are fully used by phase-rail entries and flags: 15 holds NVM_ALL_SUPPLY_ONLY
        ''' 0, this entry 1, then PHASE_2–4 RAIL at 2–3, 4–5 and 6–7. 16 holds PHASE_5 and PHASE_6
        ''' RAIL at 0–1 and 2–3, then four one-wide flags at 4 through 7.
        ''' </summary>
        Public NVM_REDUCE_MODE_FAULT_EN As New stRegisterList("nvm_reduce_mode_fault_en", 15, 1, 1)
        Public INDIVIDUAL_MODE As New stRegisterList("individual_mode", 57, 3, 1)
        ''' <summary>
        ''' OCP_THR takes 3–7 at 40 and 41, sharing each with an ASSIST_ERR_DEAD_ZONE at 0–2. 42 is
        ''' covered by INPUT_OVP_EN 0, OCP_MODE 1–2 and OTP_THRESH 3–7.
        ''' </summary>
        Public LOOP_1_OCP_THR As New stRegisterList("loop_1_ocp_thr", 40, 3, 5)
        Public LOOP_2_OCP_THR As New stRegisterList("loop_2_ocp_thr", 41, 3, 5)
        Public OCP_MODE As New stRegisterList("ocp_mode", 42, 1, 2)
        Public OTP_THRESH As New stRegisterList("otp_thresh", 42, 3, 5)
        ''' <summary>
        ''' Shares 25 with the two PBAL_EN entries at 0 and 1, covering 25.
        ''' </summary>
        Public TEMP_MAX As New stRegisterList("temp_max", 25, 2, 6)
        Public INPUT_OVP_EN As New stRegisterList("input_ovp_en", 42, 0, 1)
        Public GPR_1 As New stRegisterList("gpr_1", 63, 0, 8)
        Public GPR_2 As New stRegisterList("gpr_2", 62, 0, 8)
        ''' <summary>
        ''' Shares 60 with LOOP_2_CURRENT_OFFSET (3,5), while LOOP_1_CURRENT_OFFSET sits at 58 with
        ''' the same span.
        ''' </summary>
        Public ICC_SCALE As New stRegisterList("icc_scale", 60, 0, 3)
        Public LOOP_1_CI_MODE As New stRegisterList("loop_1_ci_mode", 56, 4, 1)
        Public LOOP_2_CI_MODE As New stRegisterList("loop_2_ci_mode", 56, 5, 1)
        Public LOOP_1_LL_EN As New stRegisterList("loop_1_ll_en", 55, 0, 1)
        ''' <summary>
        ''' The two LL_REG entries differ in shape: loop 1 is seven wide from 1 at 27, loop 2 is
        ''' eight wide from 0 at 28. When editing one, do not copy the other's numbers.
        ''' </summary>
        Public LOOP_1_LL_REG As New stRegisterList("loop_1_ll_reg", 27, 1, 7)
        ''' <summary>
        ''' REG_LL_SCALING puts loop 2 at 2–3 and loop 1 at 6–7 of 213; 0–1 and 4–5 are unclaimed.
        ''' </summary>
        Public LOOP_1_REG_LL_SCALING As New stRegisterList("loop_1_reg_ll_scaling", 213, 6, 2)
        Public LOOP_2_LL_EN As New stRegisterList("loop_2_ll_en", 55, 1, 1)
        Public LOOP_2_LL_REG As New stRegisterList("loop_2_ll_reg", 28, 0, 8)
        Public LOOP_2_REG_LL_SCALING As New stRegisterList("loop_2_reg_ll_scaling", 213, 2, 2)
        Public LOOPS_CONFIGURATION As New stRegisterList("loops_configuration", 10, 3, 5)
        ''' <summary>
        ''' KPOLE1/KPOLE2 split 33 for loop 1 and 37 for loop 2 into 0–3 and 4–7.
        ''' </summary>
        Public LOOP_1_KPOLE1 As New stRegisterList("loop_1_kpole1", 33, 0, 4)
        Public LOOP_1_KPOLE2 As New stRegisterList("loop_1_kpole2", 33, 4, 4)
        Public LOOP_2_KPOLE1 As New stRegisterList("loop_2_kpole1", 37, 0, 4)
        Public LOOP_2_KPOLE2 As New stRegisterList("loop_2_kpole2", 37, 4, 4)
        ''' <summary>
        ''' FIXED_OFFSET splits 38 and PER_PHASE_OFFSET splits 39, loop 1 at 0–3 and loop 2 at 4–7.
        ''' </summary>
        Public LOOP_1_IIN_FIXED_OFFSET As New stRegisterList("loop_1_iin_fixed_offset", 38, 0, 4)
        Public LOOP_1_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_1_iin_per_phase_offset", 39, 0, 4)
        Public LOOP_2_IIN_FIXED_OFFSET As New stRegisterList("loop_2_iin_fixed_offset", 38, 4, 4)
        Public LOOP_2_IIN_PER_PHASE_OFFSET As New stRegisterList("loop_2_iin_per_phase_offset", 39, 4, 4)
        Public LOOP_1_CURRENT_OFFSET As New stRegisterList("loop_1_current_offset", 58, 3, 5)
        Public LOOP_2_CURRENT_OFFSET As New stRegisterList("loop_2_current_offset", 60, 3, 5)
        ''' <summary>
        ''' The two FINE_VID_OFFSET entries fill 29, loop 1 at 0–3.
        ''' </summary>
        Public LOOP_1_FINE_VID_OFFSET As New stRegisterList("loop_1_fine_vid_offset", 29, 0, 4)
        Public LOOP_2_FINE_VID_OFFSET As New stRegisterList("loop_2_fine_vid_offset", 29, 4, 4)
        ''' <summary>
        ''' 53 is fully split into P_ACTIVE_PSI 0, AUTO_PS_MODE 1, BANG_OFF_ERR_TURNOFF 2–4, GPR_9
        ''' 5–6 and this entry 7. 54 repeats the layout for loop 2 with GPR_10.
        ''' </summary>
        Public LOOP_1_HSPB_TH As New stRegisterList("loop_1_hspb_th", 53, 7, 1)
        ''' <summary>
        ''' PB_THRESH (0,3) and PHASE_CURRENT_THRESH (3,5) split 19 for loop 1 and 20 for loop 2.
        ''' </summary>
        Public LOOP_1_PB_THRESH As New stRegisterList("loop_1_pb_thresh", 19, 0, 3)
        Public LOOP_1_PBAL_EN As New stRegisterList("loop_1_pbal_en", 25, 0, 1)
        Public LOOP_2_HSPB_TH As New stRegisterList("loop_2_hspb_th", 54, 7, 1)
        Public LOOP_2_PB_THRESH As New stRegisterList("loop_2_pb_thresh", 20, 0, 3)
        Public LOOP_2_PBAL_EN As New stRegisterList("loop_2_pbal_en", 25, 1, 1)
        Public LOOP_1_PHASE_CURRENT_THRESH As New stRegisterList("loop_1_phase_current_thresh", 19, 3, 5)
        Public LOOP_2_PHASE_CURRENT_THRESH As New stRegisterList("loop_2_phase_current_thresh", 20, 3, 5)
        ''' <summary>
        ''' Each gain is six wide from 2, with a two-wide entry below it: KP with FEATHER_VALUE, KI
        ''' with KILL_SLOPE_VALUE and KD with SR_FAST. Loop 1 uses 30–32 and loop 2 uses 34–36 in
        ''' reverse order of names, KD highest in both.
        ''' </summary>
        Public LOOP_1_KD As New stRegisterList("loop_1_kd", 32, 2, 6)
        Public LOOP_1_KI As New stRegisterList("loop_1_ki", 31, 2, 6)
        Public LOOP_1_KP As New stRegisterList("loop_1_kp", 30, 2, 6)
        Public LOOP_2_KD As New stRegisterList("loop_2_kd", 36, 2, 6)
        Public LOOP_2_KI As New stRegisterList("loop_2_ki", 35, 2, 6)
        Public LOOP_2_KP As New stRegisterList("loop_2_kp", 34, 2, 6)
        Public LOOP_1_AUTO_PS_MODE As New stRegisterList("loop_1_auto_ps_mode", 53, 1, 1)
        ''' <summary>
        ''' DE_THRESH (0,3) and PULSE_WIDTH_DE (3,5) fill 43 for loop 1 and 44 for loop 2.
        ''' </summary>
        Public LOOP_1_DE_THRESH As New stRegisterList("loop_1_de_thresh", 43, 0, 3)
        Public LOOP_1_P_ACTIVE_PSI As New stRegisterList("loop_1_p_active_psi", 53, 0, 1)
        Public LOOP_1_PULSE_WIDTH_DE As New stRegisterList("loop_1_pulse_width_de", 43, 3, 5)
        Public LOOP_2_AUTO_PS_MODE As New stRegisterList("loop_2_auto_ps_mode", 54, 1, 1)
        Public LOOP_2_DE_THRESH As New stRegisterList("loop_2_de_thresh", 44, 0, 3)
        Public LOOP_2_P_ACTIVE_PSI As New stRegisterList("loop_2_p_active_psi", 54, 0, 1)
        Public LOOP_2_PULSE_WIDTH_DE As New stRegisterList("loop_2_pulse_width_de", 44, 3, 5)
        Public PSI_OCP_MODE As New stRegisterList("psi_ocp_mode", 56, 1, 1)
        Public LOOP_1_SR_FAST As New stRegisterList("loop_1_sr_fast", 32, 0, 2)
        Public LOOP_1_SR_SLOW As New stRegisterList("loop_1_sr_slow", 56, 6, 1)
        Public LOOP_2_SR_FAST As New stRegisterList("loop_2_sr_fast", 36, 0, 2)
        Public LOOP_2_SR_SLOW As New stRegisterList("loop_2_sr_slow", 56, 7, 1)
        Public SW_PERIOD As New stRegisterList("sw_period", 26, 0, 8)
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", 57, 7, 1)
        Public LOOP_1_ASSIST_ERR_DEAD_ZONE As New stRegisterList("loop_1_assist_err_dead_zone", 40, 0, 3)
        ''' <summary>
        ''' From 45 to 52, skipping 51, each second argument is split in two halves, loop 1 at 0–3
        ''' and loop 2 at 4–7: DVID_DELAY 45, ASSIST_ERR_GAIN 46, ASSIST_SLOPE 47, SLOPE_IGNOR_VALUE
        ''' 48, SPEEDUP_SPEED 49, BANG_OFF_ERR_THRESHOLD 50, ASSIST_REF_ADJ 52.
        ''' </summary>
        Public LOOP_1_ASSIST_SLOPE As New stRegisterList("loop_1_assist_slope", 47, 0, 4)
        Public LOOP_1_SLOPE_IGNOR_VALUE As New stRegisterList("loop_1_slope_ignor_value", 48, 0, 4)
        Public LOOP_2_ASSIST_ERR_DEAD_ZONE As New stRegisterList("loop_2_assist_err_dead_zone", 41, 0, 3)
        Public LOOP_2_ASSIST_SLOPE As New stRegisterList("loop_2_assist_slope", 47, 4, 4)
        Public LOOP_2_SLOPE_IGNOR_VALUE As New stRegisterList("loop_2_slope_ignor_value", 48, 4, 4)
        ''' <summary>
        ''' The two LARGE_ERROR_THRESH entries split 18 into 0–3 and 4–7.
        ''' </summary>
        Public LARGE_ERROR_THRESH1 As New stRegisterList("large_error_thresh1", 18, 0, 4)
        Public LARGE_ERROR_THRESH2 As New stRegisterList("large_error_thresh2", 18, 4, 4)
        Public LOOP_1_ASSIST_ERR_GAIN As New stRegisterList("loop_1_assist_err_gain", 46, 0, 4)
        Public LOOP_1_ASSIST_REF_ADJ As New stRegisterList("loop_1_assist_ref_adj", 52, 0, 4)
        Public LOOP_1_FEATHER_VALUE As New stRegisterList("loop_1_feather_value", 30, 0, 2)
        ''' <summary>
        ''' Shares 55 with the two LL_EN entries at 0 and 1 and LOOP_2_SPEEDUP_MAX at 5–7, a
        ''' complete cover.
        ''' </summary>
        Public LOOP_1_SPEEDUP_MAX As New stRegisterList("loop_1_speedup_max", 55, 2, 3)
        Public LOOP_1_SPEEDUP_SPEED As New stRegisterList("loop_1_speedup_speed", 49, 0, 4)
        Public LOOP_2_ASSIST_ERR_GAIN As New stRegisterList("loop_2_assist_err_gain", 46, 4, 4)
        Public LOOP_2_ASSIST_REF_ADJ As New stRegisterList("loop_2_assist_ref_adj", 52, 4, 4)
        Public LOOP_2_FEATHER_VALUE As New stRegisterList("loop_2_feather_value", 34, 0, 2)
        Public LOOP_2_SPEEDUP_MAX As New stRegisterList("loop_2_speedup_max", 55, 5, 3)
        Public LOOP_2_SPEEDUP_SPEED As New stRegisterList("loop_2_speedup_speed", 49, 4, 4)
        Public LOOP_1_KILL_SLOPE_VALUE As New stRegisterList("loop_1_kill_slope_value", 31, 0, 2)
        Public LOOP_2_KILL_SLOPE_VALUE As New stRegisterList("loop_2_kill_slope_value", 35, 0, 2)
        Public LOOP_1_BANG_OFF_ERR_THRESHOLD As New stRegisterList("loop_1_bang_off_err_threshold", 50, 0, 4)
        Public LOOP_1_BANG_OFF_ERR_TURNOFF As New stRegisterList("loop_1_bang_off_err_turnoff", 53, 2, 3)
        Public LOOP_2_BANG_OFF_ERR_THRESHOLD As New stRegisterList("loop_2_bang_off_err_threshold", 50, 4, 4)
        Public LOOP_2_BANG_OFF_ERR_TURNOFF As New stRegisterList("loop_2_bang_off_err_turnoff", 54, 2, 3)
        Public LOOP_1_BODY_DIODE_ENABLE As New stRegisterList("loop_1_body_diode_enable", 57, 0, 1)
        Public LOOP_2_BODY_DIODE_ENABLE As New stRegisterList("loop_2_body_diode_enable", 57, 1, 1)
        ''' <summary>
        ''' 17 is covered by VGD_MIN 0–3, TAKE_ADDR_FROM_NVM 4 and R_VGD 5–7.
        ''' </summary>
        Public R_VGD As New stRegisterList("r_vgd", 17, 5, 3)
        Public VGD_INVERT As New stRegisterList("vgd_invert", 56, 0, 1)
        Public VGD_MIN As New stRegisterList("vgd_min", 17, 0, 4)
        ''' <summary>
        ''' GAMER_MAX_LOCK at 192, ADDRESS_LOCK at 193, IR_LOCK at 194 and SOFT_RESET at 196 each
        ''' take only position 7 of their value.
        ''' </summary>
        Public GAMER_MAX_LOCK As New stRegisterList("gamer_max_lock", 192, 7, 1)
        Public LOOP_1_VBOOT As New stRegisterList("loop_1_vboot", 13, 0, 8)
        ''' <summary>
        ''' VMAX takes 4–7 at 188 for loop 1 and 189 for loop 2; 0–3 of both are unclaimed.
        ''' </summary>
        Public LOOP_1_VMAX As New stRegisterList("loop_1_vmax", 188, 4, 4)
        Public LOOP_2_VBOOT As New stRegisterList("loop_2_vboot", 14, 0, 8)
        Public LOOP_2_VMAX As New stRegisterList("loop_2_vmax", 189, 4, 4)
        Public LOOP_1_DVID_DELAY As New stRegisterList("loop_1_dvid_delay", 45, 0, 4)
        Public LOOP_2_DVID_DELAY As New stRegisterList("loop_2_dvid_delay", 45, 4, 4)
        Public LOOP_1_MANUAL_VID As New stRegisterList("loop_1_manual_vid", 209, 0, 8)
        Public LOOP_1_VID_OVERRIDE As New stRegisterList("loop_1_vid_override", 208, 1, 1)
        Public LOOP_2_MANUAL_VID As New stRegisterList("loop_2_manual_vid", 211, 0, 8)
        Public LOOP_2_VID_OVERRIDE As New stRegisterList("loop_2_vid_override", 210, 1, 1)
        Public NVM_ALL_SUPPLY_ONLY As New stRegisterList("nvm_all_supply_only", 15, 0, 1)
        Public NVM_PHASE_2_RAIL As New stRegisterList("nvm_phase_2_rail", 15, 2, 2)
        Public NVM_PHASE_3_RAIL As New stRegisterList("nvm_phase_3_rail", 15, 4, 2)
        Public NVM_PHASE_4_RAIL As New stRegisterList("nvm_phase_4_rail", 15, 6, 2)
        Public NVM_PHASE_5_RAIL As New stRegisterList("nvm_phase_5_rail", 16, 0, 2)
        Public NVM_PHASE_6_RAIL As New stRegisterList("nvm_phase_6_rail", 16, 2, 2)
        ''' <summary>
        ''' Eight full-width VID values follow in sequence: MAIN_VID_VALUE_0–3 at 198–201 and
        ''' SECOND_LOOP_VID_VALUE_0–3 at 202–205.
        ''' </summary>
        Public GPU_START_DVID As New stRegisterList("gpu_start_dvid", 206, 7, 1)
        Public MAIN_VID_VALUE_0 As New stRegisterList("main_vid_value_0", 198, 0, 8)
        Public MAIN_VID_VALUE_1 As New stRegisterList("main_vid_value_1", 199, 0, 8)
        Public MAIN_VID_VALUE_2 As New stRegisterList("main_vid_value_2", 200, 0, 8)
        Public MAIN_VID_VALUE_3 As New stRegisterList("main_vid_value_3", 201, 0, 8)
        Public SECOND_LOOP_VID_VALUE_0 As New stRegisterList("second_loop_vid_value_0", 202, 0, 8)
        Public SECOND_LOOP_VID_VALUE_1 As New stRegisterList("second_loop_vid_value_1", 203, 0, 8)
        Public SECOND_LOOP_VID_VALUE_2 As New stRegisterList("second_loop_vid_value_2", 204, 0, 8)
        Public SECOND_LOOP_VID_VALUE_3 As New stRegisterList("second_loop_vid_value_3", 205, 0, 8)
        ''' <summary>
        ''' The four Start/End pairs are inclusive and adjoin with no gap or overlap: 0–6, 7–63,
        ''' 64–152, 153–246, each End plus 1 equal to the next Start. Changing one bound without
        ''' moving its neighbour opens a gap or an overlap.
        ''' </summary>
        Public MtpTrimStart As Integer = 0
        Public MtpTrimEnd As Integer = 6
        Public MtpUserStart As Integer = 7
        Public MtpUserEnd As Integer = 63
        ''' <summary>
        ''' Every second argument in the first entry block other than 0–6 lies between this Start
        ''' and MtpReadOnlyEnd.
        ''' </summary>
        Public MtpReadOnlyStart As Integer = 64
        Public MtpReadOnlyEnd As Integer = 152
        ''' <summary>
        ''' NVM_WS through NVM_I at 153 are the lowest entries in this range; RW_SPARE8 at 246 is
        ''' the highest.
        ''' </summary>
        Public MtpReadWriteStart As Integer = 153
        Public MtpReadWriteEnd As Integer = 246

        ''' <summary>
        ''' The length fields must stay below the bounds they read: field initializers run in
        ''' declaration order, so a length moved above its bounds would read 0. This one uses
        ''' MtpTrimEnd alone, giving 6 + 1 = 7, which equals the span only while MtpTrimStart is 0.
        ''' </summary>
        Public MtpTrimLength As Integer = MtpTrimEnd + 1
        ''' <summary>
        ''' 63 − 7 + 1 = 57 values; the +1 makes the inclusive count, without it 7..63 would come
        ''' out one short.
        ''' </summary>
        Public MtpUserLength As Integer = MtpUserEnd - MtpUserStart + 1
        ''' <summary>
        ''' 152 − 64 + 1 = 89 values, the same inclusive count as the user range.
        ''' </summary>
        Public MtpReadOnlyLength As Integer = MtpReadOnlyEnd - MtpReadOnlyStart + 1
        ''' <summary>
        ''' 246 − 153 + 1 = 94 values; the four lengths add to 7 + 57 + 89 + 94 = 247, the count of
        ''' 0 through 246.
        ''' </summary>
        Public MtpReadWriteLength As Integer = MtpReadWriteEnd - MtpReadWriteStart + 1
    End Class

End Module
