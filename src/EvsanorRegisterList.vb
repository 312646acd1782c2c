''' <summary>
''' Holds one shared map of a device's 16-bit register words: the address ranges of a common block
''' and of two per-loop blocks, plus one stRegisterList entry per named bit field. Each entry gets a
''' name string, an even word address and two numbers. In every entry those two numbers add up to 16
''' or less, so they fit one word as a start bit and a width. The L1_ entries repeat the L0_ entries
''' 400 hexadecimal higher. Nothing here touches hardware, so callers pick entries from the Evsanor
''' instance and must tell duplicates apart by address, since some name strings occur twice.
''' </summary>
Module EvsanorRegisterList

    ''' <summary>
    ''' This is the single instance through which the map is reached. Module members are implicitly
    ''' Shared, so this object and every entry inside it are built once, on first use of the module.
    ''' The field is Public and not ReadOnly, so assigning a new EvsanorRegisterClass here replaces
    ''' every entry and range for all callers at once.
    ''' </summary>
    Public Evsanor As New EvsanorRegisterClass

    '...................................................................................................
    Public Class EvsanorRegisterClass

        ''' <summary>
        ''' Each Start is even and each End is odd: End is the even address of the last word in the
        ''' range, plus 1. A range therefore holds (End − Start + 1) / 2 words. Example: ComCnfg 0
        ''' to 3 covers the words at 0 and 2, and ComUserEnd &amp;H5D closes the word at &amp;H5C.
        ''' Every common field below lies in one of these six ranges. &amp;H4 to &amp;H7, &amp;H5E
        ''' to &amp;H5F and &amp;HAA to &amp;HF5 belong to none of them. These are Public Integer
        ''' fields, not constants, and are reached through the one shared Evsanor instance, so a
        ''' change made anywhere is seen by every user of the map.
        ''' </summary>
        Public ComCnfgStart As Integer = 0
        ''' <summary>
        ''' Word 0 carries fields only in bits 4 to 11: a 4-bit field at bit 4, then two 2-bit
        ''' fields at bits 8 and 10. Word 2 carries fields only in bits 8 to 15. Bits 0 to 3 and 12
        ''' to 15 of word 0, and the whole low byte of word 2, are claimed by no entry.
        ''' </summary>
        Public ComCnfgEnd As Integer = 3

        ''' <summary>
        ''' (&amp;H1F − &amp;H8 + 1) / 2 = 12 words, &amp;H8 through &amp;H1E. The last two words
        ''' are each taken whole: &amp;H1C by TRIM_PASSWORD and &amp;H1E by CNFG_PASSWORD, so the
        ''' cnfg password sits in this range and not in ComCnfg.
        ''' </summary>
        Public ComTrimStart As Integer = &H8
        Public ComTrimEnd As Integer = &H1F

        ''' <summary>
        ''' (&amp;H5D − &amp;H20 + 1) / 2 = 31 words, &amp;H20 through &amp;H5C. &amp;H5C is taken
        ''' whole by USER_PASSWORD, and the next word, &amp;H5E, falls in the gap before ComROStart.
        ''' </summary>
        Public ComUserStart As Integer = &H20
        Public ComUserEnd As Integer = &H5D

        ''' <summary>
        ''' (&amp;H7F − &amp;H60 + 1) / 2 = 16 words. Several entries here start mid-word and end
        ''' exactly at bit 15: MUXED_VIN_IIN and VIN1_F (5 + 11), and VAUX_SUPPLY,
        ''' TOTAL_INPUT_POWER, A2D_LSA_OUTPUT_DLY and PI_IIN_DTB_OUT (6 + 10).
        ''' </summary>
        Public ComROStart As Integer = &H60
        Public ComROEnd As Integer = &H7F

        ''' <summary>
        ''' (&amp;HA9 − &amp;H80 + 1) / 2 = 21 words, &amp;H80 through &amp;HA8. The top of the
        ''' range holds the eleven 8-bit FPGA_RW entries, two per word from &amp;H9E. The exception
        ''' is &amp;HA8, whose high byte no entry claims.
        ''' </summary>
        Public ComRWStart As Integer = &H80
        Public ComRWEnd As Integer = &HA9

        ''' <summary>
        ''' (&amp;HFD − &amp;HF6 + 1) / 2 = 4 words. &amp;HF6, &amp;HF8 and &amp;HFC are each split
        ''' into a low-byte and a high-byte entry, while &amp;HFA is a single 16-bit entry.
        ''' </summary>
        Public ComUserROStart As Integer = &HF6
        Public ComUserROEnd As Integer = &HFD

        ''' <summary>
        ''' No entry uses the Loop values as addresses directly; they are offsets inside one loop
        ''' block. Each L0_ bound equals the Loop bound plus &amp;H400, and each L1_ bound equals it
        ''' plus &amp;H800. For example, LoopUserEnd &amp;H4F matches L0_UserEnd &amp;H44F and
        ''' L1_UserEnd &amp;H84F. All of these are separate literals, so changing a Loop value moves
        ''' neither the L0_/L1_ bounds nor any field.
        ''' </summary>
        Public LoopTrimStart As Integer = &H0
        Public LoopTrimEnd As Integer = &H5

        ''' <summary>
        ''' By the same rule, user is (&amp;H4F − &amp;H20 + 1) / 2 = 24 words, read-only (&amp;H6B
        ''' − &amp;H60 + 1) / 2 = 6, read-write (&amp;H85 − &amp;H80 + 1) / 2 = 3 and trim (5 − 0 +
        ''' 1) / 2 = 3. That makes 36 words per loop, spread over the &amp;H400 addresses between
        ''' one loop block and the next.
        ''' </summary>
        Public LoopUserStart As Integer = &H20
        Public LoopUserEnd As Integer = &H4F

        Public LoopROStart As Integer = &H60
        Public LoopROEnd As Integer = &H6B

        Public LoopRWStart As Integer = &H80
        Public LoopRWEnd As Integer = &H85

        ''' <summary>
        ''' Every L0_ field entry, leaving out the L0_CMD group, has its address in one of these
        ''' four ranges. For example, L0_FAIL_CODE_STICKY at &amp;H462 lies in &amp;H460 to
        ''' &amp;H46B, and L0_PROG_PW at &amp;H484 lies in &amp;H480 to &amp;H485.
        ''' </summary>
        Public L0_TrimStart As Integer = &H400
        Public L0_TrimEnd As Integer = &H405

        Public L0_UserStart As Integer = &H420
        Public L0_UserEnd As Integer = &H44F

        Public L0_ROStart As Integer = &H460
        Public L0_ROEnd As Integer = &H46B

        Public L0_RWStart As Integer = &H480
        Public L0_RWEnd As Integer = &H485

        ''' <summary>
        ''' These bounds are the L0_ bounds shifted by another &amp;H400, and every L1_ field sits
        ''' at its L0_ twin's address plus &amp;H400. The bounds and the fields agree only while
        ''' both are edited together.
        ''' </summary>
        Public L1_TrimStart As Integer = &H800
        Public L1_TrimEnd As Integer = &H805

        Public L1_UserStart As Integer = &H820
        Public L1_UserEnd As Integer = &H84F

        Public L1_ROStart As Integer = &H860
        Public L1_ROEnd As Integer = &H86B

        Public L1_RWStart As Integer = &H880
        Public L1_RWEnd As Integer = &H885

        'REGISTER_MAKERDEFINE1
        Public DELAY_OCP As New stRegisterList("delay_ocp", &H2A, &H9, 1)
        ''' <summary>
        ''' Word &amp;H24 shows how entries pack a word. Bit 0, bits 1 to 7 (this field, values 0 to
        ''' 127), bit 8, bit 9, bits 10 to 11, bit 12 and bits 13 to 15 are claimed by seven entries
        ''' scattered through the list. No bit is left, so any new field placed at &amp;H24 would
        ''' overlap an existing one.
        ''' </summary>
        Public AVS_IDLE_ENTER_DELAY As New stRegisterList("avs_idle_enter_delay", &H24, 1, 7)
        Public AVS_IOUT_BW As New stRegisterList("avs_iout_bw", &H46, 0, 2)
        ''' <summary>
        ''' Word &amp;H3A holds single flags at bits 0 and 1, a 2-bit field at 2 to 3, the 2-bit
        ''' WARN_SRC_SEL at 6 to 7, and the two 4-bit local addresses at 8 to 11 and 12 to 15 (0 to
        ''' 15 each). Bits 4 and 5 are claimed by no entry. A whole-word value for &amp;H3A
        ''' therefore carries all six fields at once.
        ''' </summary>
        Public AVS_LOCAL_ADDR_1 As New stRegisterList("avs_local_addr_1", &H3A, 8, 4)
        Public AVS_LOCAL_ADDR_2 As New stRegisterList("avs_local_addr_2", &H3A, &HC, 4)
        Public AVS_ALERT_REQ_DISABLE As New stRegisterList("avs_alert_req_disable", &H24, 0, 1)
        Public AVS_TIMEOUT_VALUE As New stRegisterList("avs_timeout_value", &H2E, 0, 8)
        Public WARN_SRC_SEL As New stRegisterList("warn_src_sel", &H3A, 6, 2)
        Public D2A_SWCAP_REG_FREQ_SEL As New stRegisterList("d2a_swcap_reg_freq_sel", &H40, 4, 1)
        ''' <summary>
        ''' Word &amp;H40 is split among nine entries declared far apart. Bits 0 to 5 are single
        ''' flags, bits 6 to 7 are this 2-bit field, and bits 9 to 11 and 13 to 15 are the two 3-bit
        ''' EN_DELAY entries. Bits 8 and 12 are the only ones no entry claims. Declaration order
        ''' does not follow address, so finding every field of a word means searching by address.
        ''' </summary>
        Public DISABLE_OUTPUT As New stRegisterList("disable_output", &H40, 6, 2)
        Public FAULT_PIN_POLARITY As New stRegisterList("fault_pin_polarity", &H58, 0, 1)
        ''' <summary>
        ''' A width of 3 allows 0 to 7, and the loop-2 counterpart's width of 2 allows 0 to 3. The
        ''' trim range has a second pair with the same widths at &amp;H18: 3 bits at bit 5 and 2
        ''' bits at bit 2. The two pairs are independent entries, so changing the width of one
        ''' leaves the other as it is.
        ''' </summary>
        Public LOOP_1_PHASE_ACTIVE_MAX As New stRegisterList("loop_1_phase_active_max", &H24, &HD, 3)
        Public LOOP_1_PHASE_ACTIVE_PS1 As New stRegisterList("loop_1_phase_active_ps1", &H24, &HC, 1)
        Public D2P_ENABLE_LVT_THRESH As New stRegisterList("d2p_enable_lvt_thresh", &H48, 0, 1)
        Public LOOP_2_PHASE_ACTIVE_MAX As New stRegisterList("loop_2_phase_active_max", &H24, &HA, 2)
        Public LOOP_2_PHASE_ACTIVE_PS1 As New stRegisterList("loop_2_phase_active_ps1", &H24, 9, 1)
        ''' <summary>
        ''' Word &amp;H46 is full: AVS_IOUT_BW at bits 0 to 1, user gains for phases 3 and 4 at 2 to
        ''' 7 and 10 to 15, and flags at bits 8 and 9. &amp;H44, &amp;H48 and &amp;H4A use the same
        ''' frame of two 6-bit gains at bits 2 and 10, with other small entries in some of the gaps.
        ''' </summary>
        Public D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH As New stRegisterList("d2p_imon_smb_alert_catflt_lvt_thresh", &H46, &H8, 1)
        Public POR_SLEEP_MODE_EN As New stRegisterList("por_sleep_mode_en", &H22, &HC, 1)
        ''' <summary>
        ''' Sixteen 1-bit entries split word &amp;H90 exactly in half. HSA_PD_INPUTn sits at bit 8 −
        ''' n, from input1 at bit 7 down to input8 at bit 0. AFE_PD_INPUTn sits at bit 15 − n, from
        ''' input0 at bit 15 down to input7 at bit 8. The two series are numbered from different
        ''' bases (1 to 8 and 0 to 7), so one digit does not give the same position in both halves.
        ''' </summary>
        Public D2A_ISNS_HSA_PD_INPUT1 As New stRegisterList("d2a_isns_hsa_pd_input1", &H90, 7, 1)
        Public D2A_ISNS_AFE_PD_INPUT0 As New stRegisterList("d2a_isns_afe_pd_input0", &H90, &HF, 1)
        Public D2A_ISNS_HSA_PD_INPUT2 As New stRegisterList("d2a_isns_hsa_pd_input2", &H90, 6, 1)
        Public D2A_ISNS_AFE_PD_INPUT1 As New stRegisterList("d2a_isns_afe_pd_input1", &H90, &HE, 1)
        Public D2A_ISNS_HSA_PD_INPUT3 As New stRegisterList("d2a_isns_hsa_pd_input3", &H90, 5, 1)
        Public D2A_ISNS_AFE_PD_INPUT2 As New stRegisterList("d2a_isns_afe_pd_input2", &H90, &HD, 1)
        Public D2A_ISNS_HSA_PD_INPUT4 As New stRegisterList("d2a_isns_hsa_pd_input4", &H90, 4, 1)
        Public D2A_ISNS_AFE_PD_INPUT3 As New stRegisterList("d2a_isns_afe_pd_input3", &H90, &HC, 1)
        Public D2A_ISNS_HSA_PD_INPUT5 As New stRegisterList("d2a_isns_hsa_pd_input5", &H90, 3, 1)
        Public D2A_ISNS_AFE_PD_INPUT4 As New stRegisterList("d2a_isns_afe_pd_input4", &H90, &HB, 1)
        Public D2A_ISNS_HSA_PD_INPUT6 As New stRegisterList("d2a_isns_hsa_pd_input6", &H90, 2, 1)
        Public D2A_ISNS_AFE_PD_INPUT5 As New stRegisterList("d2a_isns_afe_pd_input5", &H90, &HA, 1)
        Public D2A_ISNS_HSA_PD_INPUT7 As New stRegisterList("d2a_isns_hsa_pd_input7", &H90, 1, 1)
        Public D2A_ISNS_AFE_PD_INPUT6 As New stRegisterList("d2a_isns_afe_pd_input6", &H90, 9, 1)
        Public D2A_ISNS_HSA_PD_INPUT8 As New stRegisterList("d2a_isns_hsa_pd_input8", &H90, 0, 1)
        Public D2A_ISNS_AFE_PD_INPUT7 As New stRegisterList("d2a_isns_afe_pd_input7", &H90, 8, 1)
        Public D2A_ISNS_AFE_EN_3MHZ_FILT As New stRegisterList("d2a_isns_afe_en_3mhz_filt", &H40, &H2, 1)
        Public D2A_ISNS_AFE_EN_3MHZ_FILT_CH6_CH7 As New stRegisterList("d2a_isns_afe_en_3mhz_filt_ch6_ch7", &H40, 3, 1)
        ''' <summary>
        ''' Word &amp;H74 holds LATCHED_PROG at bits 0 to 3 and this 10-bit value at bits 6 to 15 (6
        ''' + 10 = 16), which ranges 0 to 1023. Bits 4 and 5 are claimed by no entry.
        ''' </summary>
        Public A2D_LSA_OUTPUT_DLY As New stRegisterList("a2d_lsa_output_dly", &H74, &H6, &HA)
        Public ANALOG_GPR As New stRegisterList("analog_gpr", &H8C, 0, 8)
        Public ANALOG_MUX_SEL As New stRegisterList("analog_mux_sel", &H88, 5, 2)
        Public ANALOG_TB_EN As New stRegisterList("analog_tb_en", &H88, 7, 1)
        ''' <summary>
        ''' Word &amp;H88 holds a 2-bit select at 2 to 3, a single bit at 4, the 2-bit
        ''' ANALOG_MUX_SEL at 5 to 6, ANALOG_TB_EN at 7, the 2-bit DTB_CLK_SEL at 8 to 9 and this
        ''' 6-bit select at 10 to 15 (0 to 63). Bits 0 and 1 are claimed by no entry.
        ''' </summary>
        Public ANALOG_TB_SEL As New stRegisterList("analog_tb_sel", &H88, &HA, 6)
        ''' <summary>
        ''' Start 0 with width &amp;H10 takes the whole word, values 0 to &amp;HFFFF, so no other
        ''' entry can share &amp;H8A. The password, NVM command and pointer, power-down, PMB_MFR and
        ''' GPR_CUSTOMER entries use the same full-word shape, as do most entries of the command
        ''' groups at the end.
        ''' </summary>
        Public ANALOG_TEST_CTRL As New stRegisterList("analog_test_ctrl", &H8A, 0, &H10)
        ''' <summary>
        ''' Word &amp;HE holds the bandgap entries at bit 1 and bits 8 to 9. The 6-bit gain trims
        ''' for phases 1 and 2 fill bits 2 to 7 and 10 to 15, and bit 0 is claimed by no entry.
        ''' </summary>
        Public BGAP_CURVATURE_CORRECTION_DIS As New stRegisterList("bgap_curvature_correction_dis", &HE, 1, 1)
        Public BGAP_OFFSET As New stRegisterList("bgap_offset", &HE, 8, 2)
        Public BGAP_TS As New stRegisterList("bgap_ts", &H12, 0, 4)
        ''' <summary>
        ''' Word &amp;H6E holds two 2-bit enable fields at bits 2 and 4 and a 10-bit value at bits 6
        ''' to 15 (VAUX_SUPPLY, 0 to 1023). Bits 0 and 1 are claimed by no entry.
        ''' </summary>
        Public CHIP_ENABLES_EFF As New stRegisterList("chip_enables_eff", &H6E, 2, 2)
        Public CHIP_ENABLES_PIN As New stRegisterList("chip_enables_pin", &H6E, 4, 2)
        Public CNFG_GPR_0 As New stRegisterList("cnfg_gpr_0", 2, &HC, 2)
        Public CNFG_MFR_EN_TORRITIX As New stRegisterList("cnfg_mfr_en_torritix", 2, &HF, 1)
        Public CNFG_MFR_EN_HP As New stRegisterList("cnfg_mfr_en_hp", 2, &HE, 1)
        Public CNFG_NVM_ID_EN As New stRegisterList("cnfg_nvm_id_en", 2, 8, 4)
        Public CNFG_NVM_PROG_MAX As New stRegisterList("cnfg_nvm_prog_max", 0, 4, 4)
        ''' <summary>
        ''' Each password involves three addresses in three ranges. The stored value is a whole word
        ''' here (cnfg &amp;H1E, trim &amp;H1C, user &amp;H5C). The try value is a whole word in
        ''' ComRW (&amp;H98, &amp;H9A, &amp;H9C). The set flag is a single bit of &amp;H60 (trim bit
        ''' 1, cnfg bit 2, user bit 3).
        ''' </summary>
        Public CNFG_PASSWORD As New stRegisterList("cnfg_password", &H1E, 0, &H10)
        Public CNFG_PASSWORD_SET As New stRegisterList("cnfg_password_set", &H60, 2, 1)
        Public CNFG_TSEN_SEL_MODE_TSEN1 As New stRegisterList("cnfg_tsen_sel_mode_tsen1", 0, 8, 2)
        Public CNFG_TSEN_SEL_MODE_TSEN2 As New stRegisterList("cnfg_tsen_sel_mode_tsen2", 0, &HA, 2)
        Public D2A_IMON_VDAC_GAIN_TRIM As New stRegisterList("d2a_imon_vdac_gain_trim", &HC, 0, 8)
        Public D2A_IMON_VDAC_IN_TRIM_RANGE_EN As New stRegisterList("d2a_imon_vdac_in_trim_range_en", &H10, 1, 1)
        Public D2A_IMON_VDAC_OFFSET_TRIM As New stRegisterList("d2a_imon_vdac_offset_trim", &HC, 8, 8)
        Public D2A_IRS_1P8_TARGET As New stRegisterList("d2a_irs_1p8_target", &H10, 8, 2)
        Public D2A_IRS_DIG_TARGET_VOLTAGE As New stRegisterList("d2a_irs_dig_target_voltage", &H14, 0, 1)
        Public D2A_SWCAP_REG_TRIM As New stRegisterList("d2a_swcap_reg_trim", &H14, 1, 3)
        Public D2P_SMB_ALERT_RESET_LVT_THRESH As New stRegisterList("d2p_smb_alert_reset_lvt_thresh", &H46, 9, 1)
        Public DFT_ATPG_DATA_SEL As New stRegisterList("dft_atpg_data_sel", &H88, 2, 2)
        ''' <summary>
        ''' Word &amp;H86 holds DFT_MODE at bits 0 to 3, DFT_VALUE at bit 4, IMON_DAC_DIRECT at bit
        ''' 6 and the 9-bit IMON_DAC_DIRECT_VALUE at bits 7 to 15 (0 to 511). Bit 5 is claimed by no
        ''' entry.
        ''' </summary>
        Public DFT_MODE As New stRegisterList("dft_mode", &H86, 0, 4)
        Public DFT_VALUE As New stRegisterList("dft_value", &H86, 4, 1)
        Public DISABLE_PMBUS As New stRegisterList("disable_pmbus", &H18, 4, 1)
        ''' <summary>
        ''' Word &amp;H62 is full: single bits at 0 and 1, the 6-bit NVM_USER_IMAGE_SEL at 2 to 7,
        ''' the 3-bit NVM_PTR_TRIM at 8 to 10 and the 5-bit NVM_PTR_CNFG at 11 to 15. The user
        ''' pointer entries sit elsewhere, as two whole words at &amp;H64 and &amp;H66.
        ''' </summary>
        Public DRIVER_NOT_READY As New stRegisterList("driver_not_ready", &H62, 0, 1)
        Public DTB_CLK_SEL As New stRegisterList("dtb_clk_sel", &H88, 8, 2)
        Public DTB_DATA_OUT As New stRegisterList("dtb_data_out", &H70, 0, 8)
        ''' <summary>
        ''' Word &amp;H8C splits 8/1/7: ANALOG_GPR at bits 0 to 7, DTB_ENABLE at bit 8, and this
        ''' 7-bit select at 9 to 15 (0 to 127). DTB_DATA_OUT sits apart, in the low byte of &amp;H70
        ''' in ComRO.
        ''' </summary>
        Public DTB_DATA_SEL As New stRegisterList("dtb_data_sel", &H8C, 9, 7)
        Public DTB_ENABLE As New stRegisterList("dtb_enable", &H8C, 8, 1)
        ''' <summary>
        ''' Word &amp;H84 holds MISC_ADC_FREEZE at bit 2, MADC_TEST_BYPASS at bit 3 and the 4-bit
        ''' MISC_ADC_SEL at 4 to 7. Five single force bits follow at 11, 12, 13, 14 (this one) and
        ''' 15. Bits 0, 1, 8, 9 and 10 are claimed by no entry.
        ''' </summary>
        Public FORCE_COMP_EN As New stRegisterList("force_comp_en", &H84, &HE, 1)
        Public FORCE_INITIAL_MEASURE As New stRegisterList("force_initial_measure", &H84, &HB, 1)
        Public FORCE_INITIAL_MUX As New stRegisterList("force_initial_mux", &H84, &HC, 1)
        ''' <summary>
        ''' Word &amp;H80 leaves only bit 7 unclaimed. It holds VIN_IIN_SEL at 0, the 3-bit
        ''' PI_IIN_DTB_SEL at 1 to 3, single bits at 4, 5 and 6, and the 2-bit GPR_RW_0 at 8 to 9.
        ''' Single bits fill 10 to 15: force user loaded at 10, this entry at 11, prevent read at
        ''' 12, then 13, 14 and soft reset at 15. These force bits are separate entries from the
        ''' loaded flags at &amp;H60 bits 13 and 14.
        ''' </summary>
        Public FORCE_NVM_TRIM_LOADED As New stRegisterList("force_nvm_trim_loaded", &H80, &HB, 1)
        Public FORCE_NVM_USER_LOADED As New stRegisterList("force_nvm_user_loaded", &H80, &HA, 1)
        Public FORCE_OVP_UVPB As New stRegisterList("force_ovp_uvpb", &H84, &HD, 1)
        Public FORCE_VBOOT As New stRegisterList("force_vboot", &H84, &HF, 1)
        Public FPGA_RO As New stRegisterList("fpga_ro", &H70, 8, 8)
        Public FPGA_RO_SEL As New stRegisterList("fpga_ro_sel", &H94, 0, 3)
        ''' <summary>
        ''' This is the only whole-word entry in ComUserRO. The other three words each hold a
        ''' low-byte entry and a high-byte entry: &amp;HF6 has PMB revision low and capability high,
        ''' &amp;HF8 has GPR_RO_USR_4 low and the SVID debug byte high, and &amp;HFC has silicon
        ''' version low and product ID high.
        ''' </summary>
        Public GPR_RO_CUSTOMER As New stRegisterList("gpr_ro_customer", &HFA, 0, &H10)
        Public GPR_RO_USR_4 As New stRegisterList("gpr_ro_usr_4", &HF8, 0, 8)
        Public GPR_RW_0 As New stRegisterList("gpr_rw_0", &H80, 8, 2)
        Public GPR_RW_1 As New stRegisterList("gpr_rw_1", &H94, 8, 1)
        Public GPR_TRIM_0 As New stRegisterList("gpr_trim_0", &H18, 0, 2)
        Public GPR_USR_0 As New stRegisterList("gpr_usr_0", &H2C, 8, 3)
        Public IDDQ_MODE_EN As New stRegisterList("iddq_mode_en", &H80, 6, 1)
        Public IMON_DAC_DIRECT As New stRegisterList("imon_dac_direct", &H86, 6, 1)
        Public INIT_MEASURE_EN As New stRegisterList("init_measure_en", &H62, 1, 1)
        Public IR_DEBUG_LOCK As New stRegisterList("ir_debug_lock", &H94, &HE, 1)
        Public IS_INPUT_NULL As New stRegisterList("is_input_null", &H82, 6, 1)
        ''' <summary>
        ''' The phase gain trims come two per word, 6 bits each (0 to 63). Phase n is at &amp;HE + 2
        ''' × ((n − 1) \ 2); for example, phase 7 gives &amp;HE + 6 = &amp;H14. Phases 1 to 4 use
        ''' bits 2 and 10. Phases 5 to 8 use bits 4 and 10, since bits 0 to 3 of &amp;H12 hold
        ''' BGAP_TS and bits 0 to 3 of &amp;H14 hold two regulator entries.
        ''' </summary>
        Public ISNS_GAIN_TRIM_PHASE_1 As New stRegisterList("isns_gain_trim_phase_1", &HE, 2, 6)
        Public ISNS_GAIN_TRIM_PHASE_2 As New stRegisterList("isns_gain_trim_phase_2", &HE, &HA, 6)
        Public ISNS_GAIN_TRIM_PHASE_3 As New stRegisterList("isns_gain_trim_phase_3", &H10, 2, 6)
        Public ISNS_GAIN_TRIM_PHASE_4 As New stRegisterList("isns_gain_trim_phase_4", &H10, &HA, 6)
        Public ISNS_GAIN_TRIM_PHASE_5 As New stRegisterList("isns_gain_trim_phase_5", &H12, 4, 6)
        Public ISNS_GAIN_TRIM_PHASE_6 As New stRegisterList("isns_gain_trim_phase_6", &H12, &HA, 6)
        Public ISNS_GAIN_TRIM_PHASE_7 As New stRegisterList("isns_gain_trim_phase_7", &H14, 4, 6)
        Public ISNS_GAIN_TRIM_PHASE_8 As New stRegisterList("isns_gain_trim_phase_8", &H14, &HA, 6)
        ''' <summary>
        ''' Word &amp;H78 holds LATCHED_ID at bits 3 to 4 and the 11-bit VIN1_F at 5 to 15 (0 to
        ''' 2047). Bits 0 to 2 are claimed by no entry.
        ''' </summary>
        Public LATCHED_ID As New stRegisterList("latched_id", &H78, 3, 2)
        Public LATCHED_PROG As New stRegisterList("latched_prog", &H74, 0, 4)
        Public LOOP_1_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_1_phase_active_max_trim", &H18, 5, 3)
        Public LOOP_2_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_2_phase_active_max_trim", &H18, 2, 2)
        Public MADC_TEST_BYPASS As New stRegisterList("madc_test_bypass", &H84, 3, 1)
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", &H84, 2, 1)
        ''' <summary>
        ''' Words &amp;H8, &amp;HA and &amp;HC are each two 8-bit entries. &amp;H8 has OSC_TRIM low
        ''' and TRIM_PREC_RES high, &amp;HA has this offset low and the slope correction high, and
        ''' &amp;HC has the gain trim low and the offset trim high. No value above 255 fits either
        ''' half.
        ''' </summary>
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", &HA, 0, 8)
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", &H84, 4, 4)
        Public MISC_ADC_SLOPE_CORR As New stRegisterList("misc_adc_slope_corr", &HA, 8, 8)
        Public MUXED_VIN_IIN As New stRegisterList("muxed_vin_iin", &H7E, 5, &HB)
        ''' <summary>
        ''' Word &amp;H60 leaves only bit 0 unclaimed. Bits 1 to 3 are the three password-set flags
        ''' and 4 to 5 are RO_SALERT. Bits 6 to 9 are four single NVM flags, and 10 to 12 are the
        ''' 3-bit NVM_CRC_ERR. Bits 13, 14 and 15 are the user, trim and cnfg loaded flags.
        ''' </summary>
        Public NVM_ARRAY_CLEAN_FAIL As New stRegisterList("nvm_array_clean_fail", &H60, 6, 1)
        Public NVM_CALC_CRC As New stRegisterList("nvm_calc_crc", &H68, 8, 8)
        Public NVM_CNFG_LOADED As New stRegisterList("nvm_cnfg_loaded", &H60, &HF, 1)
        Public NVM_COMMAND As New stRegisterList("nvm_command", &H96, 0, &H10)
        Public NVM_CRC_ERR As New stRegisterList("nvm_crc_err", &H60, &HA, 3)
        Public NVM_PROG_FAIL_FLAG As New stRegisterList("nvm_prog_fail_flag", &H60, 9, 1)
        Public NVM_PROG_INVALID_IMAGE As New stRegisterList("nvm_prog_invalid_image", &H60, 8, 1)
        ''' <summary>
        ''' Word &amp;H68 holds VCC_UV_FAULT at bit 3, this 4-bit count at bits 4 to 7 (0 to 15) and
        ''' NVM_CALC_CRC at 8 to 15. Bits 0 to 2 are claimed by no entry.
        ''' </summary>
        Public NVM_PROG_SOAK_CNT As New stRegisterList("nvm_prog_soak_cnt", &H68, 4, 4)
        Public NVM_PTR_CNFG As New stRegisterList("nvm_ptr_cnfg", &H62, &HB, 5)
        Public NVM_PTR_TRIM As New stRegisterList("nvm_ptr_trim", &H62, 8, 3)
        ''' <summary>
        ''' The user pointer is two independent whole-word entries: NVM_PTR_USER_MSB at &amp;H64 and
        ''' this one at &amp;H66. Nothing in this map joins them, so a combined value needs both
        ''' addresses.
        ''' </summary>
        Public NVM_PTR_USER_LSB As New stRegisterList("nvm_ptr_user_lsb", &H66, 0, &H10)
        Public NVM_PTR_USER_MSB As New stRegisterList("nvm_ptr_user_msb", &H64, 0, &H10)
        Public NVM_READ_NO_IMAGE As New stRegisterList("nvm_read_no_image", &H60, 7, 1)
        Public NVM_TEST_SLP_MR As New stRegisterList("nvm_test_slp_MR", &H82, 8, 8)
        Public NVM_TRIM_LOADED As New stRegisterList("nvm_trim_loaded", &H60, &HE, 1)
        Public NVM_USER_IMAGE_SEL As New stRegisterList("nvm_user_image_sel", &H62, 2, 6)
        Public NVM_USER_LOADED As New stRegisterList("nvm_user_loaded", &H60, &HD, 1)
        Public OSC_TRIM As New stRegisterList("osc_trim", 8, 0, 8)
        Public OSC_TRIM_EN As New stRegisterList("osc_trim_en", &H82, 3, 1)
        Public PACKAGE_CONFIG As New stRegisterList("package_config", &H58, &HB, 5)
        ''' <summary>
        ''' Word &amp;H8E holds PHASE_DISABLE at bits 0 to 7 and PI_IIN test entries at bits 10, 11
        ''' and 12. The 2-bit test offset takes 13 to 14 and the capture flag takes 15. Bits 8 and 9
        ''' are claimed by no entry.
        ''' </summary>
        Public PHASE_DISABLE As New stRegisterList("phase_disable", &H8E, 0, 8)
        Public PHASE_FAULT As New stRegisterList("phase_fault", &H6C, 0, 8)
        Public PI_IIN_CAL_CAPTURE As New stRegisterList("pi_iin_cal_capture", &H8E, &HF, 1)
        Public PI_IIN_DTB_OUT As New stRegisterList("pi_iin_dtb_out", &H7C, 6, &HA)
        Public PI_IIN_DTB_SEL As New stRegisterList("pi_iin_dtb_sel", &H80, 1, 3)
        Public PI_IIN_IPHASE_PHI As New stRegisterList("pi_iin_iphase_phi", &H8E, &HB, 1)
        Public PI_IIN_NULL As New stRegisterList("pi_iin_null", &H8E, &HC, 1)
        ''' <summary>
        ''' Word &amp;H16 is full: the 7-bit PI_IOUT_ARRAY_TRIM at 0 to 6, this 5-bit offset at 7 to
        ''' 11, and PI_VINSEN_OFFSET_ADJ at 12 to 15. The VINSEN gain sits at bits 9 to 15 of
        ''' &amp;H1A, whose lower nine bits no entry claims.
        ''' </summary>
        Public PI_IIN_OFFSET As New stRegisterList("pi_iin_offset", &H16, 7, 5)
        Public PI_IIN_TEST_MODE As New stRegisterList("pi_iin_test_mode", &H8E, &HA, 1)
        Public PI_IIN_TEST_OFFSET As New stRegisterList("pi_iin_test_offset", &H8E, &HD, 2)
        Public PI_IOUT_ARRAY_TRIM As New stRegisterList("pi_iout_array_trim", &H16, 0, 7)
        Public PI_VINSEN_GAIN_ADJ As New stRegisterList("pi_vinsen_gain_adj", &H1A, 9, 7)
        Public PI_VINSEN_OFFSET_ADJ As New stRegisterList("pi_vinsen_offset_adj", &H16, &HC, 4)
        Public PMB_CAPABILITY As New stRegisterList("pmb_capability", &HF6, 8, 8)
        Public PMB_REVISION As New stRegisterList("pmb_revision", &HF6, 0, 8)
        Public POWER_DOWNS_0 As New stRegisterList("power_downs_0", &H92, 0, &H10)
        Public PREVENT_NVM_READ As New stRegisterList("prevent_nvm_read", &H80, &HC, 1)
        Public PRODUCT_ID As New stRegisterList("product_id", &HFC, 8, 8)
        ''' <summary>
        ''' Word &amp;H18 is full: GPR_TRIM_0 at bits 0 to 1, the loop-2 max trim at 2 to 3,
        ''' DISABLE_PMBUS at 4, the loop-1 max trim at 5 to 7, and this 8-bit trim at 8 to 15.
        ''' PRODUCT_ID, also 8 bits, is the high byte of &amp;HFC.
        ''' </summary>
        Public PRODUCT_ID_TRIM As New stRegisterList("product_id_trim", &H18, 8, 8)
        Public PS3_SLOW_CLK_DISABLE As New stRegisterList("ps3_slow_clk_disable", &H30, &HC, 1)
        ''' <summary>
        ''' Word &amp;H7A holds only this 7-bit code at bits 9 to 15. Its neighbours at &amp;H76 are
        ''' PX_REF_CODE at bits 1 to 7 and PX_FILT_I at 8 to 15, with bit 0 unclaimed.
        ''' </summary>
        Public PX_CODE As New stRegisterList("px_code", &H7A, 9, &H7)
        Public PX_FILT_I As New stRegisterList("px_filt_i", &H76, 8, 8)
        Public PX_REF_CODE As New stRegisterList("px_ref_code", &H76, 1, 7)
        Public PX_SELECT As New stRegisterList("px_select", &H94, 9, 3)
        Public REF_CLOCK_EN As New stRegisterList("ref_clock_en", &H82, 4, 1)
        Public RO_SALERT As New stRegisterList("ro_salert", &H60, 4, 2)
        Public RST_IS_NULL As New stRegisterList("rst_is_null", &H10, 0, 1)
        Public SCAN_MODE_EN As New stRegisterList("scan_mode_en", &H80, &HE, 1)
        Public SILICON_VER As New stRegisterList("silicon_ver", &HFC, 0, 8)
        Public SOFT_RESET As New stRegisterList("soft_reset", &H80, &HF, 1)
        Public SVID_DBG_BYTE_IN As New stRegisterList("svid_dbg_byte_in", &HF8, 8, 8)
        ''' <summary>
        ''' At &amp;H6A the numbering runs against bit order: TEMPERATURE_VALUE_0 is the high byte
        ''' (bits 8 to 15) and TEMPERATURE_VALUE_1 is the low byte. Index 0 does not mean bit 0
        ''' here.
        ''' </summary>
        Public TEMPERATURE_VALUE_0 As New stRegisterList("temperature_value_0", &H6A, 8, 8)
        Public TEMPERATURE_VALUE_1 As New stRegisterList("temperature_value_1", &H6A, 0, 8)
        Public TEST_IN_PROGRESS As New stRegisterList("test_in_progress", &H80, &HD, 1)
        Public TEST_RST_IS_NULL As New stRegisterList("test_rst_is_null", &H82, 5, 1)
        Public TOTAL_INPUT_POWER As New stRegisterList("total_input_power", &H72, 6, &HA)
        Public TRIM_CLOCK_EN As New stRegisterList("trim_clock_en", &H80, 5, 1)
        Public TRIM_PASSWORD As New stRegisterList("trim_password", &H1C, 0, &H10)
        Public TRIM_PASSWORD_SET As New stRegisterList("trim_password_set", &H60, 1, 1)
        Public TRIM_PREC_RES As New stRegisterList("trim_prec_res", 8, 8, 8)
        Public USER_PASSWORD_SET As New stRegisterList("user_password_set", &H60, 3, 1)
        Public VAUX_SUPPLY As New stRegisterList("vaux_supply", &H6E, 6, &HA)
        Public VCC_LPS_DISABLE As New stRegisterList("vcc_lps_disable", &H82, 2, 1)
        Public VCC_UV_FAULT As New stRegisterList("vcc_uv_fault", &H68, 3, 1)
        Public VCC_VALUE As New stRegisterList("vcc_value", &H6C, 8, 8)
        Public VIN_IIN_SEL As New stRegisterList("vin_iin_sel", &H80, 0, 1)
        Public VIN1_F As New stRegisterList("vin1_f", &H78, 5, &HB)
        ''' <summary>
        ''' Word &amp;H22 is full, with eleven entries scattered through the list. Bits 0, 1 and 2
        ''' are single enables, 3 to 4 is the 2-bit FIXED_OVP_THRESH and 5 to 7 is the 3-bit
        ''' IMON_MAX_CODE. Bits 8, 9, 10, 11 (this entry) and 12 are single bits, and 13 to 15 is
        ''' the 3-bit TELEMETRY_BW.
        ''' </summary>
        Public GLOBAL_FAULT_EN As New stRegisterList("global_fault_en", &H22, &HB, 1)
        Public ENABLE_POC_FLAG As New stRegisterList("enable_poc_flag", &H44, 1, 1)
        Public VAUX_UV_EN As New stRegisterList("vaux_uv_en", &H22, 1, 1)
        Public VCC_UV_EN As New stRegisterList("vcc_uv_en", &H22, 2, 1)
        Public EN_IOUT_OC_ON_CAT_FAULT As New stRegisterList("en_iout_oc_on_cat_fault", &H2A, 8, 1)
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", &H22, 0, 1)
        Public FIXED_OVP_THRESH As New stRegisterList("fixed_ovp_thresh", &H22, 3, 2)
        ''' <summary>
        ''' Word &amp;H2A holds the write and read protect mode bits at 2 and 3, with their 2-bit
        ''' sections at 4 to 5 and 6 to 7. Single flags take 8 and 9 (DELAY_OCP is 9),
        ''' INPUT_CURRENT_SCALE takes 10 to 11, a disable takes 12, and this 3-bit mode (0 to 7)
        ''' takes 13 to 15. Bits 0 and 1 are claimed by no entry.
        ''' </summary>
        Public VRHOT_MODE As New stRegisterList("vrhot_mode", &H2A, &HD, 3)
        Public IIN_OC_WARN_ON_VRHOT_DISABLE As New stRegisterList("iin_oc_warn_on_vrhot_disable", &H2A, &HC, 1)
        Public VAUX_UV_LTH As New stRegisterList("vaux_uv_lth", &H42, 8, 8)
        Public VAUX_UV_HTH As New stRegisterList("vaux_uv_hth", &H42, 0, 8)
        Public VIN_UVP_EN As New stRegisterList("vin_uvp_en", &H80, 4, 1)
        ''' <summary>
        ''' FPGA_RW entry k is at &amp;H9E + 2 × (k \ 2): the low byte for even k, the high byte for
        ''' odd k. For example, k = 7 gives &amp;H9E + 6 = &amp;HA4, bits 8 to 15, and k = 10 gives
        ''' the low byte of &amp;HA8. The entries are declared in text order (0, 1, 10, 2, …), not
        ''' numeric order.
        ''' </summary>
        Public FPGA_RW_0 As New stRegisterList("fpga_rw_0", &H9E, 0, 8)
        Public FPGA_RW_1 As New stRegisterList("fpga_rw_1", &H9E, 8, 8)
        Public FPGA_RW_10 As New stRegisterList("fpga_rw_10", &HA8, 0, 8)
        Public FPGA_RW_2 As New stRegisterList("fpga_rw_2", &HA0, 0, 8)
        Public FPGA_RW_3 As New stRegisterList("fpga_rw_3", &HA0, 8, 8)
        Public FPGA_RW_4 As New stRegisterList("fpga_rw_4", &HA2, 0, 8)
        Public FPGA_RW_5 As New stRegisterList("fpga_rw_5", &HA2, 8, 8)
        Public FPGA_RW_6 As New stRegisterList("fpga_rw_6", &HA4, 0, 8)
        Public FPGA_RW_7 As New stRegisterList("fpga_rw_7", &HA4, 8, 8)
        Public FPGA_RW_8 As New stRegisterList("fpga_rw_8", &HA6, 0, 8)
        Public FPGA_RW_9 As New stRegisterList("fpga_rw_9", &HA6, 8, 8)
        Public GPR_CUSTOMER As New stRegisterList("gpr_customer", &H3C, 0, &H10)
        ''' <summary>
        ''' Word &amp;H20 holds two 7-bit addresses: I2C at bits 1 to 7 and PMB at 9 to 15, each 0
        ''' to 127. Bits 0 and 8 beneath them are claimed by no entry, so each address begins one
        ''' bit above a byte boundary.
        ''' </summary>
        Public I2C_DEVICE_ADDR As New stRegisterList("i2c_device_addr", &H20, 1, 7)
        Public I2C_USE_ADDR_OFFSET As New stRegisterList("i2c_use_addr_offset", &H58, 3, 1)
        Public PMB_DEVICE_ADDR As New stRegisterList("pmb_device_addr", &H20, 9, 7)
        Public I2C_ADD_DOUT_HOLD As New stRegisterList("i2c_add_dout_hold", &H58, 4, 1)
        Public PMB_SALERT_DISABLE As New stRegisterList("pmb_salert_disable", &H3A, 1, 1)
        Public PMB_TIMEOUT_DISABLE As New stRegisterList("pmb_timeout_disable", &H3A, 0, 1)
        ''' <summary>
        ''' Word &amp;H58 holds FAULT_PIN_POLARITY at bit 0, the SCL and SDA deglitch enables at
        ''' bits 1 and 2, the address-offset flag at 3, and the dout and din holds at 4 and 5. The
        ''' 5-bit PACKAGE_CONFIG takes 11 to 15 (0 to 31). Bits 6 to 10 are claimed by no entry.
        ''' </summary>
        Public I2C_ADD_DIN_HOLD As New stRegisterList("i2c_add_din_hold", &H58, 5, 1)
        Public I2C_PMB_ADDR_LOCK As New stRegisterList("i2c_pmb_addr_lock", &H94, &HD, 1)
        Public PMB_PEC_MODE As New stRegisterList("pmb_pec_mode", &H3A, 2, 2)
        ''' <summary>
        ''' The PMB manufacturer entries take four consecutive whole words: ID at &amp;H32, date at
        ''' &amp;H34, model at &amp;H36 and revision at &amp;H38. The two PMB user data entries take
        ''' &amp;H54 and &amp;H56. The command groups at the end have similarly named entries at
        ''' other addresses, so a name alone does not identify a word.
        ''' </summary>
        Public PMB_MFR_DATE As New stRegisterList("pmb_mfr_date", &H34, 0, &H10)
        Public PMB_MFR_ID As New stRegisterList("pmb_mfr_id", &H32, 0, &H10)
        Public PMB_MFR_MODEL As New stRegisterList("pmb_mfr_model", &H36, 0, &H10)
        Public PMB_MFR_REVISION As New stRegisterList("pmb_mfr_revision", &H38, 0, &H10)
        Public PMB_PAGE_PLUS_LATCH_NEW_PAGE As New stRegisterList("pmb_page_plus_latch_new_page", &H22, 9, 1)
        Public PMB_USER_DATA_00 As New stRegisterList("pmb_user_data_00", &H54, 0, &H10)
        Public PMB_USER_DATA_01 As New stRegisterList("pmb_user_data_01", &H56, 0, &H10)
        Public PMB_NO_CML_ON_BUS_SCAN As New stRegisterList("pmb_no_cml_on_bus_scan", &H22, 8, 1)
        Public D2A_IMON_VDAC_PD As New stRegisterList("d2a_imon_vdac_pd", &H4A, 8, 1)
        Public IMON_DAC_DIRECT_VALUE As New stRegisterList("imon_dac_direct_value", &H86, 7, 9)
        ''' <summary>
        ''' Word &amp;H5A holds PI_CAL_CORRECT_EN at bit 2, the 5-bit IIN_GAIN_ADJ at 3 to 7, the
        ''' amp gain flag at 8, the 3-bit IIN_CONFIG_SELECT at 9 to 11 and the 4-bit BCC_TIME at 12
        ''' to 15. Bits 0 and 1 are claimed by no entry. FIXED_MEASURED_IIN_OFFSET is declared
        ''' beside these but lives at &amp;H3E.
        ''' </summary>
        Public IIN_GAIN_ADJ As New stRegisterList("iin_gain_adj", &H5A, 3, 5)
        Public FIXED_MEASURED_IIN_OFFSET As New stRegisterList("fixed_measured_iin_offset", &H3E, 1, 5)
        Public PI_IIN_OUTPUT_AMP_GAIN As New stRegisterList("pi_iin_output_amp_gain", &H5A, 8, 1)
        Public PI_CAL_CORRECT_EN As New stRegisterList("pi_cal_correct_en", &H5A, 2, 1)
        Public IIN_CONFIG_SELECT As New stRegisterList("iin_config_select", &H5A, &H9, 3)
        Public INPUT_CURRENT_SCALE As New stRegisterList("input_current_scale", &H2A, &HA, 2)
        ''' <summary>
        ''' Word &amp;H30 holds this 8-bit threshold at bits 0 to 7 and single flags at 12, 13, 14
        ''' and 15, with bits 8 to 11 unclaimed. &amp;H2E has a similar shape: AVS_TIMEOUT_VALUE at
        ''' bits 0 to 7 and VR125_MODE_NVM alone at bit 15.
        ''' </summary>
        Public SVID_PIN_ALERT_THRESH As New stRegisterList("svid_pin_alert_thresh", &H30, 0, 8)
        Public SVID_HYSTERESIS_EN As New stRegisterList("svid_hysteresis_en", &H2C, 0, 1)
        Public PS3_ISENSE_SHUTDOWN_DISABLE As New stRegisterList("ps3_isense_shutdown_disable", &H30, &HD, 1)
        Public PS4_ENABLE As New stRegisterList("ps4_enable", &H30, &HF, 1)
        Public PS4_ALLOW_LSADC_SHUTDOWN As New stRegisterList("ps4_allow_lsadc_shutdown", &H30, &HE, 1)
        Public VR125_MODE_NVM As New stRegisterList("vr125_mode_nvm", &H2E, &HF, 1)
        Public PHASE_GATE As New stRegisterList("phase_gate", &H82, 7, 1)
        ''' <summary>
        ''' Word &amp;H94 is full: FPGA_RO_SEL at 0 to 2, this 3-bit select at 3 to 5 (0 to 7), the
        ''' 2-bit L1 select at 6 to 7 (0 to 3), GPR_RW_1 at 8 and the 3-bit PX_SELECT at 9 to 11.
        ''' Single lock or override bits take 12 to 15.
        ''' </summary>
        Public L0_SELECT_PHASE As New stRegisterList("L0_select_phase", &H94, 3, 3)
        Public L1_SELECT_PHASE As New stRegisterList("L1_select_phase", &H94, 6, 2)
        ''' <summary>
        ''' User gains and current offsets for phases 1 to 8 share one layout: odd phases at bits 2
        ''' to 7, even phases at 10 to 15, 6 bits each. Phase n's gain is at &amp;H44 + 2 × ((n − 1)
        ''' \ 2), and its offset is at &amp;H4C plus the same step. For example, phase 6 gives
        ''' &amp;H48 and &amp;H50, both at bits 10 to 15. Other entries fill most gaps in the gain
        ''' words, but no entry claims the gaps in the offset words &amp;H4C to &amp;H52.
        ''' </summary>
        Public ISNS_USER_GAIN_PHASE_1 As New stRegisterList("isns_user_gain_phase_1", &H44, 2, 6)
        Public PH1_CURRENT_OFFSET As New stRegisterList("ph1_current_offset", &H4C, 2, 6)
        Public ISNS_USER_GAIN_PHASE_2 As New stRegisterList("isns_user_gain_phase_2", &H44, &HA, 6)
        Public PH2_CURRENT_OFFSET As New stRegisterList("ph2_current_offset", &H4C, &HA, 6)
        Public ISNS_USER_GAIN_PHASE_3 As New stRegisterList("isns_user_gain_phase_3", &H46, 2, 6)
        Public PH3_CURRENT_OFFSET As New stRegisterList("ph3_current_offset", &H4E, 2, 6)
        Public ISNS_USER_GAIN_PHASE_4 As New stRegisterList("isns_user_gain_phase_4", &H46, &HA, 6)
        Public PH4_CURRENT_OFFSET As New stRegisterList("ph4_current_offset", &H4E, &HA, 6)
        Public ISNS_USER_GAIN_PHASE_5 As New stRegisterList("isns_user_gain_phase_5", &H48, 2, 6)
        Public PH5_CURRENT_OFFSET As New stRegisterList("ph5_current_offset", &H50, 2, 6)
        Public ISNS_USER_GAIN_PHASE_6 As New stRegisterList("isns_user_gain_phase_6", &H48, &HA, 6)
        Public PH6_CURRENT_OFFSET As New stRegisterList("ph6_current_offset", &H50, &HA, 6)
        Public ISNS_USER_GAIN_PHASE_7 As New stRegisterList("isns_user_gain_phase_7", &H4A, 2, 6)
        Public PH7_CURRENT_OFFSET As New stRegisterList("ph7_current_offset", &H52, 2, 6)
        Public ISNS_USER_GAIN_PHASE_8 As New stRegisterList("isns_user_gain_phase_8", &H4A, &HA, 6)
        Public PH8_CURRENT_OFFSET As New stRegisterList("ph8_current_offset", &H52, &HA, 6)
        Public I2C_SCL_DEGLITCH_EN As New stRegisterList("i2c_scl_deglitch_en", &H58, 1, 1)
        Public I2C_SDA_DEGLITCH_EN As New stRegisterList("i2c_sda_deglitch_en", &H58, 2, 1)
        Public D2P_ATB_V1V_SEL As New stRegisterList("d2p_atb_v1v_sel", &H88, 4, 1)
        Public D2P_ID_FAULT1_GPIO_LVT_THRESH As New stRegisterList("d2p_id_fault1_gpio_lvt_thresh", &H48, 9, 1)
        Public D2P_ID_GPIO As New stRegisterList("d2p_id_gpio", &H40, 1, 1)
        Public D2P_ID_GPIO_OE_B As New stRegisterList("d2p_id_gpio_oe_b", &H40, 0, 1)
        Public D2P_PSI1_TEST_VIN2_IIN_VAUX_LVT_THRESH As New stRegisterList("d2p_psi1_test_vin2_iin_vaux_lvt_thresh", &H4A, 9, 1)
        Public D2P_PSI2_TSEN_2_LVT_THRESH As New stRegisterList("d2p_psi2_tsen_2_lvt_thresh", &H4A, 0, 1)
        Public D2P_PWM_LVT_THRESH As New stRegisterList("d2p_pwm_lvt_thresh", &H48, 1, 1)
        Public D2P_SVID_ALL_LVT_THRESH As New stRegisterList("d2p_svid_all_lvt_thresh", &H44, 0, 1)
        Public D2P_VRHOT_LVT_THRESH As New stRegisterList("d2p_vrhot_lvt_thresh", &H44, 8, 1)
        Public D2P_VRRDY_LVT_THRESH As New stRegisterList("d2p_vrrdy_lvt_thresh", &H44, 9, 1)
        Public COMP_PWR_DN_DISABLE As New stRegisterList("comp_pwr_dn_disable", &H22, &HA, 1)
        ''' <summary>
        ''' The phase thresholds are 4-bit nibbles (0 to 15). Loop 1's PHASE1_THRESH and its PHASE2
        ''' to PHASE4 deltas fill &amp;H26 at bits 0, 4, 8 and 12. Its PHASE5 and PHASE6 deltas take
        ''' &amp;H28 bits 0 and 4, and loop 2's threshold and delta take &amp;H28 bits 8 and 12.
        ''' Both words are fully used.
        ''' </summary>
        Public LOOP_2_PHASE1_THRESH As New stRegisterList("loop_2_phase1_thresh", &H28, 8, 4)
        Public LOOP_2_PHASE2_DELTA As New stRegisterList("loop_2_phase2_delta", &H28, &HC, 4)
        Public AUTO_LOW_POWER_EN As New stRegisterList("auto_low_power_en", &H40, 5, 1)
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", &H26, 0, 4)
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", &H26, 4, 4)
        Public LOOP_1_PHASE3_DELTA As New stRegisterList("loop_1_phase3_delta", &H26, 8, 4)
        Public LOOP_1_PHASE4_DELTA As New stRegisterList("loop_1_phase4_delta", &H26, &HC, 4)
        Public LOOP_1_PHASE5_DELTA As New stRegisterList("loop_1_phase5_delta", &H28, 0, 4)
        Public LOOP_1_PHASE6_DELTA As New stRegisterList("loop_1_phase6_delta", &H28, 4, 4)
        ''' <summary>
        ''' Word &amp;H3E holds FIXED_MEASURED_IIN_OFFSET at bits 1 to 5 and the two ATS loop
        ''' enables at 6 and 7. The boost flags follow: MOD8 at 9, MOD7 at 10, MOD6 at 11, MOD5 at
        ''' 12 and MOD14 at 13. This 2-bit delay takes 14 to 15, and bits 0 and 8 are unclaimed. The
        ''' MOD suffixes do not track bit order.
        ''' </summary>
        Public D2P_PWM_TRI_STATE_1SHOT_DEL As New stRegisterList("d2p_pwm_tri_state_1shot_del", &H3E, &HE, 2)
        Public BCC_TIME As New stRegisterList("bcc_time", &H5A, &HC, 4)
        Public PWM_EN_ATS_LOOP_1 As New stRegisterList("pwm_en_ats_loop_1", &H3E, 6, 1)
        Public PWM_EN_ATS_LOOP_2 As New stRegisterList("pwm_en_ats_loop_2", &H3E, 7, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD14 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod14", &H3E, &HD, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD5 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod5", &H3E, &HC, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD6 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod6", &H3E, &HB, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD7 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod7", &H3E, &HA, 1)
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD8 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod8", &H3E, 9, 1)
        ''' <summary>
        ''' The try words are consecutive in the order cnfg &amp;H98, trim &amp;H9A, user &amp;H9C.
        ''' The stored words run trim &amp;H1C, cnfg &amp;H1E, with user at &amp;H5C. Pairing them
        ''' by position in either list gives the wrong match, so pair them by name.
        ''' </summary>
        Public CNFG_TRY_PASSWORD As New stRegisterList("cnfg_try_password", &H98, 0, &H10)
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", &H2A, 3, 1)
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", &H2A, 6, 2)
        Public TRIM_TRY_PASSWORD As New stRegisterList("trim_try_password", &H9A, 0, &H10)
        Public USER_PASSWORD As New stRegisterList("user_password", &H5C, 0, &H10)
        Public USER_TRY_PASSWORD As New stRegisterList("user_try_password", &H9C, 0, &H10)
        Public WRITE_PROTECT_FOREVER_OVERRIDE As New stRegisterList("write_protect_forever_override", &H94, &HC, 1)
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", &H2A, 2, 1)
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", &H2A, 4, 2)
        Public EN_DELAY_MODE As New stRegisterList("EN_delay_mode", &H40, 9, 3)
        Public EN_DELAY_TIME As New stRegisterList("EN_delay_time", &H40, &HD, 3)
        Public LOOP_1_READ_IOUT_SCALE As New stRegisterList("loop_1_read_iout_scale", &H24, 8, 1)
        Public IMON_MAX_CODE As New stRegisterList("imon_max_code", &H22, 5, 3)
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", &H22, &HD, 3)
        Public IR_TRIM_LOCK As New stRegisterList("ir_trim_lock", &H94, &HF, 1)
        ''' <summary>
        ''' Each L0_ entry sits at its loop offset plus &amp;H400, and the name string carries the
        ''' L0_ prefix, so names stay distinct between loops. Word &amp;H434 is full: FC_D at bits 0
        ''' to 3, FC_HTH at 4 to 7, the 3-bit FC_SHAPE at 8 to 10 and the 5-bit FC_P at 11 to 15.
        ''' </summary>
        Public L0_FC_D As New stRegisterList("L0_fc_d", &H434, 0, 4)
        ''' <summary>
        ''' Word &amp;H43A is full: DB_DURATION at bits 0 to 2, the 5-bit LOADLINE_BW at 3 to 7,
        ''' ERR_LTH at 8 to 11, FORCE_OFF_TIME at 12 and this 3-bit threshold at 13 to 15.
        ''' </summary>
        Public L0_FC_SLOPE_TH As New stRegisterList("L0_fc_slope_th", &H43A, &HD, 3)
        ''' <summary>
        ''' Word &amp;H438 is full: GPR_LOOP_USR_0 at bits 0 to 3, then single enables at 4, 5, 6
        ''' and 7. MIN_PULSE_WIDTH takes 8 to 11 and this 4-bit lift takes 12 to 15.
        ''' </summary>
        Public L0_V_LIFT As New stRegisterList("L0_v_lift", &H438, &HC, 4)
        Public L0_ERR_LTH As New stRegisterList("L0_err_lth", &H43A, 8, 4)
        Public L0_FC_P As New stRegisterList("L0_fc_p", &H434, &HB, 5)
        Public L0_FC_HTH As New stRegisterList("L0_fc_hth", &H434, 4, 4)
        Public L0_DB_DURATION As New stRegisterList("L0_db_duration", &H43A, 0, 3)
        ''' <summary>
        ''' Word &amp;H444 holds the 5-bit per-phase offset at bits 3 to 7, this 2-bit threshold at
        ''' 9 to 10 and the 5-bit fixed offset at 11 to 15. Bits 0 to 2 and bit 8 are claimed by no
        ''' entry.
        ''' </summary>
        Public L0_BBRK_FREQ_TH As New stRegisterList("L0_bbrk_freq_th", &H444, 9, 2)
        ''' <summary>
        ''' Word &amp;H440 is full: DUTYC_NOM at 0 to 3, ISNS_D_GAIN at 4 to 7, this flag at 8,
        ''' PI_FAULT_EN at 9 and the 6-bit INDUCTOR_NI_THRESH at 10 to 15.
        ''' </summary>
        Public L0_DIODE_BRAKE As New stRegisterList("L0_diode_brake", &H440, 8, 1)
        Public L0_FC_SHAPE As New stRegisterList("L0_fc_shape", &H434, 8, 3)
        ''' <summary>
        ''' Start 1 with width &amp;HF covers bits 1 to 15 of &amp;H44E (1 + 15 = 16), values 0 to
        ''' 32767, and leaves bit 0 unclaimed. The three 16-bit AVS entries beside it take
        ''' &amp;H448, &amp;H44A and &amp;H44C whole.
        ''' </summary>
        Public L0_AVS_ALERT_MASK As New stRegisterList("L0_avs_alert_mask", &H44E, 1, &HF)
        Public L0_AVS_TRANSITION_RATE As New stRegisterList("L0_avs_transition_rate", &H44A, 0, &H10)
        Public L0_AVS_VOUT_RESET As New stRegisterList("L0_avs_vout_reset", &H44C, 0, &H10)
        Public L0_AVS_VOUT_VOLTAGE As New stRegisterList("L0_avs_vout_voltage", &H448, 0, &H10)
        Public L0_SEL_SVID_OR_PMBUS As New stRegisterList("L0_sel_svid_or_pmbus", &H42A, 9, 1)
        ''' <summary>
        ''' Word &amp;H43E is full: PSI_OC_EN at bit 0, the 6-bit PSI_OC_LIMIT at 1 to 6, the 5-bit
        ''' TEMPERATURE_OFFSET at 7 to 11 and this 4-bit value at 12 to 15.
        ''' </summary>
        Public L0_VMAX_VALUE As New stRegisterList("L0_vmax_value", &H43E, &HC, 4)
        ''' <summary>
        ''' Word &amp;H446 leaves only bit 0 unclaimed. ISYN_P takes 1 to 3, IG_WINDOW 4 to 5 and
        ''' this field 6 to 7. IOUT_CALC_METHOD takes 8 to 9, PWM_NEG_DLY 10 to 11, DR_BLADE_MODE 12
        ''' and PWM_POS_DLY 13 to 15.
        ''' </summary>
        Public L0_ISYN_I As New stRegisterList("L0_isyn_i", &H446, 6, 2)
        Public L0_ISYN_P As New stRegisterList("L0_isyn_p", &H446, 1, 3)
        Public L0_TC_OFFSET As New stRegisterList("L0_tc_offset", &H428, 0, 4)
        Public L0_PWM_NEG_DLY As New stRegisterList("L0_pwm_neg_dly", &H446, &HA, 2)
        Public L0_PWM_POS_DLY As New stRegisterList("L0_pwm_pos_dly", &H446, &HD, 3)
        Public L0_DCR_SENSE As New stRegisterList("L0_dcr_sense", &H42A, 8, 1)
        Public L0_ISYN_IG_WINDOW As New stRegisterList("L0_isyn_ig_window", &H446, 4, 2)
        Public L0_INDUCTANCE_RECIPROCAL As New stRegisterList("L0_inductance_reciprocal", &H43C, 0, 8)
        Public L0_IOUT_CALC_METHOD As New stRegisterList("L0_iout_calc_method", &H446, 8, 2)
        Public L0_ISNS_D_GAIN As New stRegisterList("L0_isns_d_gain", &H440, 4, 4)
        ''' <summary>
        ''' Word &amp;H442 is four 4-bit nibbles: VAUX_B1 at bit 0, this gain at 4, VAUX_B2 at 8 and
        ''' gain 2 at 12. Each nibble holds 0 to 15.
        ''' </summary>
        Public L0_ISNS_VAUX_GAIN1 As New stRegisterList("L0_isns_vaux_gain1", &H442, 4, 4)
        Public L0_ISNS_VAUX_GAIN2 As New stRegisterList("L0_isns_vaux_gain2", &H442, &HC, 4)
        Public L0_VAUX_B1 As New stRegisterList("L0_vaux_b1", &H442, 0, 4)
        Public L0_DUTYC_NOM As New stRegisterList("L0_dutyc_nom", &H440, 0, 4)
        Public L0_VAUX_B2 As New stRegisterList("L0_vaux_b2", &H442, 8, 4)
        Public L0_C_COMP_OUT As New stRegisterList("L0_c_comp_out", &H466, 3, 1)
        Public L0_CLEAR_PHASE_FAULTS As New stRegisterList("L0_clear_phase_faults", &H480, &HE, 1)
        Public L0_CLEAR_STICKY_CODES As New stRegisterList("L0_clear_sticky_codes", &H480, &HF, 1)
        ''' <summary>
        ''' Word &amp;H404 holds this 2-bit trim at bits 6 to 7, the 3-bit GPR_LOOP_TRIM_0 at 8 to
        ''' 10 and the 5-bit VADC offset at 11 to 15. Bits 0 to 5 are claimed by no entry. &amp;H400
        ''' and &amp;H402 are each split into a low byte and a high byte.
        ''' </summary>
        Public L0_D2A_AFE_COARSE_VID_TRIM As New stRegisterList("L0_d2a_afe_coarse_vid_trim", &H404, 6, 2)
        Public L0_D2A_AFE_OS_10MV_TRIM As New stRegisterList("L0_d2a_afe_os_10mv_trim", &H402, 8, 8)
        Public L0_D2A_AFE_OS_5MV_TRIM As New stRegisterList("L0_d2a_afe_os_5mv_trim", &H402, 0, 8)
        Public L0_D2A_BCT_BG_10MV_TRIM As New stRegisterList("L0_d2a_bct_bg_10mv_trim", &H400, 8, 8)
        Public L0_D2A_BCT_BG_5MV_TRIM As New stRegisterList("L0_d2a_bct_bg_5mv_trim", &H400, 0, 8)
        Public L0_FAIL_CODE_NONSTICK As New stRegisterList("L0_fail_code_nonstick", &H462, 8, 8)
        Public L0_FAIL_CODE_STICKY As New stRegisterList("L0_fail_code_sticky", &H462, 0, 8)
        Public L0_GPR_LOOP_RWP_0 As New stRegisterList("L0_gpr_loop_rwp_0", &H482, 0, 3)
        Public L0_GPR_LOOP_TRIM_0 As New stRegisterList("L0_gpr_loop_trim_0", &H404, 8, 3)
        Public L0_GPR_LOOP_USR_0 As New stRegisterList("L0_gpr_loop_usr_0", &H438, 0, 4)
        Public L0_IOUT_OC_FAST_RETRY As New stRegisterList("L0_iout_oc_fast_retry", &H482, 3, 1)
        Public L0_IOUT_OC_FAULT_THR As New stRegisterList("L0_iout_oc_fault_thr", &H46A, 8, 8)
        ''' <summary>
        ''' This value covers bits 3 to 15 of &amp;H468 (3 + 13 = 16), values 0 to 8191, and leaves
        ''' bits 0 to 2 unclaimed. The next word, &amp;H46A, holds only the 8-bit OC fault threshold
        ''' in its high byte.
        ''' </summary>
        Public L0_OUTPUT_CURRENT As New stRegisterList("L0_output_current", &H468, 3, &HD)
        Public L0_PROG_PW As New stRegisterList("L0_prog_pw", &H484, 0, 8)
        ''' <summary>
        ''' Word &amp;H460 holds this 2-bit mode at bits 6 to 7 and the 8-bit SVID_SETTING at 8 to
        ''' 15. Bits 0 to 5 are claimed by no entry.
        ''' </summary>
        Public L0_PS_MODE As New stRegisterList("L0_ps_mode", &H460, 6, 2)
        ''' <summary>
        ''' &amp;H462 + 4 is evaluated when the object is built and equals &amp;H466, the word
        ''' written plainly as &amp;H466 for L0_C_COMP_OUT and the OV/UV thresholds. The entries at
        ''' &amp;H466 use bits 1, 2, 3, 4 to 7, 9 to 11 and 13 to 15, leaving 0, 8 and 12 unclaimed.
        ''' A text search for &amp;H466 misses this entry and the two VIN entries.
        ''' </summary>
        Public L0_SST_CURR_STATE As New stRegisterList("L0_sst_curr_state", &H462 + 4, 4, 4)
        Public L0_SVID_SETTING As New stRegisterList("L0_svid_setting", &H460, 8, 8)
        Public L0_VADC_OFFSET_TRIM As New stRegisterList("L0_vadc_offset_trim", &H404, &HB, 5)
        ''' <summary>
        ''' &amp;H462 + 2 = &amp;H464. This 9-bit value covers bits 7 to 15 (0 to 511) and is the
        ''' only entry at &amp;H464.
        ''' </summary>
        Public L0_VID_DECODE As New stRegisterList("L0_vid_decode", &H462 + 2, 7, 9)
        Public L0_VID_DIRECT_MODE As New stRegisterList("L0_vid_direct_mode", &H482, 5, 2)
        ''' <summary>
        ''' Word &amp;H482 holds the 3-bit GPR at 0 to 2, FAST_RETRY at 3, the 2-bit mode at 5 to 6
        ''' and this 9-bit value at 7 to 15. Bit 4 is unclaimed. The value has the same width and
        ''' start bit as L0_VID_DECODE at &amp;H464.
        ''' </summary>
        Public L0_VID_DIRECT_VALUE As New stRegisterList("L0_vid_direct_value", &H482, 7, 9)
        Public L0_VIN_HIGH As New stRegisterList("L0_vin_high", &H462 + 4, 2, 1)
        Public L0_VIN_LOW As New stRegisterList("L0_vin_low", &H462 + 4, 1, 1)
        Public L0_VOUT_OV_FAULT_THRESH As New stRegisterList("L0_vout_ov_fault_thresh", &H466, &HD, 3)
        Public L0_VOUT_UV_FAULT_THRESH As New stRegisterList("L0_vout_uv_fault_thresh", &H466, 9, 3)
        ''' <summary>
        ''' Word &amp;H42E is full: single bits at 0 and 1, the 2-bit body brake delay at 2 to 3,
        ''' this 4-bit delay at 4 to 7 and the 8-bit SVID_VOUT_MAX at 8 to 15.
        ''' </summary>
        Public L0_DVID_DELAY As New stRegisterList("L0_dvid_delay", &H42E, 4, 4)
        Public L0_SVID_SLEW_RATE_SLOW_DFLT As New stRegisterList("L0_svid_slew_rate_slow_dflt", &H420, 8, 2)
        Public L0_DVID_BODY_BRAKE_DELAY As New stRegisterList("L0_dvid_body_brake_delay", &H42E, 2, 2)
        Public L0_DVID_CAP_DOWN As New stRegisterList("L0_dvid_cap_down", &H426, 8, 8)
        Public L0_DVID_CAP_UP As New stRegisterList("L0_dvid_cap_up", &H426, 0, 8)
        ''' <summary>
        ''' Word &amp;H432 is full: HSPB_EXIT_LATENCY at 0 to 3, this 2-bit field at 4 to 5,
        ''' SLEW_RATE_SLOW at 6 to 7 and the 3-bit HSPB_ENTER_LATENCY at 8 to 10. AUTO_PS_MODE takes
        ''' 11, PS_OVERRIDE 12 and the 3-bit override value 13 to 15.
        ''' </summary>
        Public L0_REDUCE_DVID_SPEED As New stRegisterList("L0_reduce_dvid_speed", &H432, 4, 2)
        Public L0_SVID_SLEW_RATE_FAST As New stRegisterList("L0_svid_slew_rate_fast", &H430, 0, 4)
        Public L0_SVID_SLEW_RATE_SLOW As New stRegisterList("L0_svid_slew_rate_slow", &H432, 6, 2)
        Public L0_PSI_OC_EN As New stRegisterList("L0_psi_oc_en", &H43E, 0, 1)
        Public L0_TSEN_FAULT_EN As New stRegisterList("L0_tsen_fault_en", &H420, &HB, 1)
        Public L0_PI_FAULT_EN As New stRegisterList("L0_pi_fault_en", &H440, 9, 1)
        Public L0_TSEN_FAULT_SHUTDOWN As New stRegisterList("L0_tsen_fault_shutdown", &H420, &HA, 1)
        Public L0_PHASE_CURRENT_LIMIT As New stRegisterList("L0_phase_current_limit", &H43C, 8, 8)
        Public L0_PSI_OC_LIMIT As New stRegisterList("L0_psi_oc_limit", &H43E, 1, 6)
        Public L0_EN_OVP_ON_DISABLE As New stRegisterList("L0_en_ovp_on_disable", &H438, 6, 1)
        Public L0_C_COMP_OVP_EN As New stRegisterList("L0_c_comp_ovp_en", &H438, 4, 1)
        Public L0_RELATIVE_OVP_THRESH_EN As New stRegisterList("L0_relative_ovp_thresh_en", &H420, 0, 1)
        ''' <summary>
        ''' Word &amp;H420 is full. The OVP enable and 3-bit threshold take bits 0 and 1 to 3, and
        ''' the UVP pair takes 4 and 5 to 7. The 2-bit default slow slew takes 8 to 9, the TSEN
        ''' shutdown and enable take 10 and 11, and the 4-bit DUTYC_ADJ takes 12 to 15.
        ''' </summary>
        Public L0_RELATIVE_OVP_THRESH As New stRegisterList("L0_relative_ovp_thresh", &H420, 1, 3)
        Public L0_C_COMP_UVP_EN As New stRegisterList("L0_c_comp_uvp_en", &H438, 5, 1)
        Public L0_RELATIVE_UVP_THRESH_EN As New stRegisterList("L0_relative_uvp_thresh_en", &H420, 4, 1)
        Public L0_RELATIVE_UVP_THRESH As New stRegisterList("L0_relative_uvp_thresh", &H420, 5, 3)
        Public L0_SVID_VID_STEP_SEL As New stRegisterList("L0_svid_vid_step_sel", &H42C, &HD, 1)
        Public L0_DVID_SLOW_RAMP_AT_END As New stRegisterList("L0_dvid_slow_ramp_at_end", &H42E, 1, 1)
        Public L0_VR_SETTLED_AT_0 As New stRegisterList("L0_vr_settled_at_0", &H42E, 0, 1)
        Public L0_SVID_VR_READY_0V As New stRegisterList("L0_svid_vr_ready_0v", &H42C, &HF, 1)
        ''' <summary>
        ''' Word &amp;H42A holds this 8-bit value at bits 0 to 7, DCR_SENSE at 8, the SVID/PMBUS
        ''' select at 9 and the 4-bit LE_TH at 12 to 15. Bits 10 and 11 are claimed by no entry.
        ''' </summary>
        Public L0_ICC_MAX As New stRegisterList("L0_icc_max", &H42A, 0, 8)
        Public L0_SVID_LOCK_VID As New stRegisterList("L0_svid_lock_vid", &H42C, &HE, 1)
        Public L0_SVID_VOUT_MAX As New stRegisterList("L0_svid_vout_max", &H42E, 8, 8)
        Public L0_LOADLINE_BW As New stRegisterList("L0_loadline_bw", &H43A, 3, 5)
        Public L0_PS_OVERRIDE As New stRegisterList("L0_ps_override", &H432, &HC, 1)
        Public L0_PS_OVERRIDE_VAL As New stRegisterList("L0_ps_override_val", &H432, &HD, 3)
        ''' <summary>
        ''' Word &amp;H480 holds only three single bits: this lock at 13 and the two clear bits at
        ''' 14 and 15. Bits 0 to 12 are claimed by no entry.
        ''' </summary>
        Public L0_VMAX_LOCK As New stRegisterList("L0_vmax_lock", &H480, &HD, 1)
        Public L0_DUTYC_ADJ As New stRegisterList("L0_dutyc_adj", &H420, &HC, 4)
        Public L0_IIN_FIXED_OFFSET As New stRegisterList("L0_iin_fixed_offset", &H444, &HB, 5)
        Public L0_IIN_PER_PHASE_OFFSET As New stRegisterList("L0_iin_per_phase_offset", &H444, 3, 5)
        Public L0_SVID_VOUT_OFFSET As New stRegisterList("L0_svid_vout_offset", &H430, 8, 8)
        Public L0_TEMPERATURE_OFFSET As New stRegisterList("L0_temperature_offset", &H43E, 7, 5)
        Public L0_SVID_FINE_OFFSET As New stRegisterList("L0_svid_fine_offset", &H430, 4, 4)
        Public L0_LSPB_EN As New stRegisterList("L0_lspb_en", &H438, 7, 1)
        Public L0_HSPB_EXIT_LATENCY As New stRegisterList("L0_hspb_exit_latency", &H432, 0, 4)
        ''' <summary>
        ''' Word &amp;H436 holds this 5-bit threshold at bits 3 to 7, ERR_TH at 8 to 11 and FREQ_TH
        ''' at 12 to 15. Bits 0 to 2 are claimed by no entry.
        ''' </summary>
        Public L0_HSPB_THRESH As New stRegisterList("L0_hspb_thresh", &H436, 3, 5)
        Public L0_HSPB_ERR_TH As New stRegisterList("L0_hspb_err_th", &H436, 8, 4)
        Public L0_HSPB_FREQ_TH As New stRegisterList("L0_hspb_freq_th", &H436, &HC, 4)
        Public L0_HSPB_ENTER_LATENCY As New stRegisterList("L0_hspb_enter_latency", &H432, 8, 3)
        ''' <summary>
        ''' The 6-bit gains start at bit 2 or 10 (0 to 63 each). &amp;H422 holds KP at bits 2 to 7
        ''' and KI at 10 to 15. &amp;H424 holds KD at 2 to 7 and the two 4-bit poles at 8 to 11 and
        ''' 12 to 15. Bits 0 to 1 of both words and bits 8 to 9 of &amp;H422 are claimed by no
        ''' entry.
        ''' </summary>
        Public L0_KD As New stRegisterList("L0_kd", &H424, 2, 6)
        Public L0_KI As New stRegisterList("L0_ki", &H422, &HA, 6)
        Public L0_KP As New stRegisterList("L0_kp", &H422, 2, 6)
        Public L0_KPOLE1 As New stRegisterList("L0_kpole1", &H424, 8, 4)
        Public L0_KPOLE2 As New stRegisterList("L0_kpole2", &H424, &HC, 4)
        Public L0_LE_TH As New stRegisterList("L0_le_th", &H42A, &HC, 4)
        Public L0_INDUCTOR_NI_THRESH As New stRegisterList("L0_inductor_ni_thresh", &H440, &HA, 6)
        Public L0_DE_OFF_TIME_ADJ As New stRegisterList("L0_de_off_time_adj", &H428, &HC, 4)
        ''' <summary>
        ''' Word &amp;H428 holds TC_OFFSET at bits 0 to 3, X2 at 4, this 3-bit field at 5 to 7,
        ''' EMU_THRESH at 9 to 11 and DE_OFF_TIME_ADJ at 12 to 15. Only bit 8 is unclaimed.
        ''' </summary>
        Public L0_DIODE_EMU_PW As New stRegisterList("L0_diode_emu_pw", &H428, 5, 3)
        Public L0_DIODE_EMU_THRESH As New stRegisterList("L0_diode_emu_thresh", &H428, 9, 3)
        Public L0_DIODE_EMU_X2 As New stRegisterList("L0_diode_emu_x2", &H428, 4, 1)
        Public L0_AUTO_PS_MODE As New stRegisterList("L0_auto_ps_mode", &H432, &HB, 1)
        Public L0_FORCE_OFF_TIME As New stRegisterList("L0_force_off_time", &H43A, &HC, 1)
        ''' <summary>
        ''' Word &amp;H484 holds the 8-bit PROG_PW at bits 0 to 7 and this flag at bit 15. Bits 8 to
        ''' 14 are claimed by no entry.
        ''' </summary>
        Public L0_FORCE_PW As New stRegisterList("L0_force_pw", &H484, &HF, 1)
        Public L0_MIN_PULSE_WIDTH As New stRegisterList("L0_min_pulse_width", &H438, 8, 4)
        ''' <summary>
        ''' 4 + 8 evaluates to 12, so this flag is bit 12 of &amp;H446, between PWM_NEG_DLY (10 to
        ''' 11) and PWM_POS_DLY (13 to 15). A search for &amp;HC will not find it.
        ''' </summary>
        Public L0_DR_BLADE_MODE As New stRegisterList("L0_dr_blade_mode", &H446, 4 + 8, 1)
        ''' <summary>
        ''' Word &amp;H42C is full: this 8-bit value at bits 0 to 7, then eight single flags at bits
        ''' 8 to 15. The flags run DVID_ALERT_MODE, ALERT_IN_DECAY, ALERT_ON_0V, ALERT_ON_SLEW_RATE,
        ''' ALERT_ON_STARTUP, VID_STEP_SEL, LOCK_VID and VR_READY_0V.
        ''' </summary>
        Public L0_SVID_VBOOT As New stRegisterList("L0_svid_vboot", &H42C, 0, 8)
        Public L0_SVID_ALERT_ON_0V As New stRegisterList("L0_svid_alert_on_0v", &H42C, &HA, 1)
        Public L0_DVID_ALERT_MODE As New stRegisterList("L0_dvid_alert_mode", &H42C, 8, 1)
        Public L0_SVID_ALERT_IN_DECAY As New stRegisterList("L0_svid_alert_in_decay", &H42C, 9, 1)
        Public L0_SVID_ALERT_ON_SLEW_RATE As New stRegisterList("L0_svid_alert_on_slew_rate", &H42C, &HB, 1)
        Public L0_SVID_ALERT_ON_STARTUP As New stRegisterList("L0_svid_alert_on_startup", &H42C, &HC, 1)


        ''' <summary>
        ''' Each L1_ entry repeats the L0_ entry with the same suffix, bits and width at address
        ''' plus &amp;H400; for example, L0_FC_D at &amp;H434 matches L1_FC_D at &amp;H834. The name
        ''' string swaps L0_ for L1_. Nothing derives one block from the other, so a layout change
        ''' in one loop must be repeated in the other by hand.
        ''' </summary>
        Public L1_FC_D As New stRegisterList("L1_fc_d", &H834, 0, 4)
        Public L1_FC_SLOPE_TH As New stRegisterList("L1_fc_slope_th", &H83A, &HD, 3)
        Public L1_V_LIFT As New stRegisterList("L1_v_lift", &H838, &HC, 4)
        Public L1_ERR_LTH As New stRegisterList("L1_err_lth", &H83A, 8, 4)
        Public L1_FC_P As New stRegisterList("L1_fc_p", &H834, &HB, 5)
        Public L1_FC_HTH As New stRegisterList("L1_fc_hth", &H834, 4, 4)
        Public L1_DB_DURATION As New stRegisterList("L1_db_duration", &H83A, 0, 3)
        Public L1_BBRK_FREQ_TH As New stRegisterList("L1_bbrk_freq_th", &H844, 9, 2)
        Public L1_DIODE_BRAKE As New stRegisterList("L1_diode_brake", &H840, 8, 1)
        Public L1_FC_SHAPE As New stRegisterList("L1_fc_shape", &H834, 8, 3)
        Public L1_AVS_ALERT_MASK As New stRegisterList("L1_avs_alert_mask", &H84E, 1, &HF)
        Public L1_AVS_TRANSITION_RATE As New stRegisterList("L1_avs_transition_rate", &H84A, 0, &H10)
        Public L1_AVS_VOUT_RESET As New stRegisterList("L1_avs_vout_reset", &H84C, 0, &H10)
        Public L1_AVS_VOUT_VOLTAGE As New stRegisterList("L1_avs_vout_voltage", &H848, 0, &H10)
        Public L1_SEL_SVID_OR_PMBUS As New stRegisterList("L1_sel_svid_or_pmbus", &H82A, 9, 1)
        Public L1_VMAX_VALUE As New stRegisterList("L1_vmax_value", &H83E, &HC, 4)
        Public L1_ISYN_I As New stRegisterList("L1_isyn_i", &H846, 6, 2)
        Public L1_ISYN_P As New stRegisterList("L1_isyn_p", &H846, 1, 3)
        Public L1_TC_OFFSET As New stRegisterList("L1_tc_offset", &H828, 0, 4)
        Public L1_PWM_NEG_DLY As New stRegisterList("L1_pwm_neg_dly", &H846, &HA, 2)
        Public L1_PWM_POS_DLY As New stRegisterList("L1_pwm_pos_dly", &H846, &HD, 3)
        Public L1_DCR_SENSE As New stRegisterList("L1_dcr_sense", &H82A, 8, 1)
        Public L1_ISYN_IG_WINDOW As New stRegisterList("L1_isyn_ig_window", &H846, 4, 2)
        Public L1_INDUCTANCE_RECIPROCAL As New stRegisterList("L1_inductance_reciprocal", &H83C, 0, 8)
        Public L1_IOUT_CALC_METHOD As New stRegisterList("L1_iout_calc_method", &H846, 8, 2)
        Public L1_ISNS_D_GAIN As New stRegisterList("L1_isns_d_gain", &H840, 4, 4)
        Public L1_ISNS_VAUX_GAIN1 As New stRegisterList("L1_isns_vaux_gain1", &H842, 4, 4)
        Public L1_ISNS_VAUX_GAIN2 As New stRegisterList("L1_isns_vaux_gain2", &H842, &HC, 4)
        Public L1_VAUX_B1 As New stRegisterList("L1_vaux_b1", &H842, 0, 4)
        Public L1_DUTYC_NOM As New stRegisterList("L1_dutyc_nom", &H840, 0, 4)
        Public L1_VAUX_B2 As New stRegisterList("L1_vaux_b2", &H842, 8, 4)
        Public L1_C_COMP_OUT As New stRegisterList("L1_c_comp_out", &H866, 3, 1)
        Public L1_CLEAR_PHASE_FAULTS As New stRegisterList("L1_clear_phase_faults", &H880, &HE, 1)
        Public L1_CLEAR_STICKY_CODES As New stRegisterList("L1_clear_sticky_codes", &H880, &HF, 1)
        Public L1_D2A_AFE_COARSE_VID_TRIM As New stRegisterList("L1_d2a_afe_coarse_vid_trim", &H804, 6, 2)
        Public L1_D2A_AFE_OS_10MV_TRIM As New stRegisterList("L1_d2a_afe_os_10mv_trim", &H802, 8, 8)
        Public L1_D2A_AFE_OS_5MV_TRIM As New stRegisterList("L1_d2a_afe_os_5mv_trim", &H802, 0, 8)
        Public L1_D2A_BCT_BG_10MV_TRIM As New stRegisterList("L1_d2a_bct_bg_10mv_trim", &H800, 8, 8)
        Public L1_D2A_BCT_BG_5MV_TRIM As New stRegisterList("L1_d2a_bct_bg_5mv_trim", &H800, 0, 8)
        Public L1_FAIL_CODE_NONSTICK As New stRegisterList("L1_fail_code_nonstick", &H862, 8, 8)
        Public L1_FAIL_CODE_STICKY As New stRegisterList("L1_fail_code_sticky", &H862, 0, 8)
        Public L1_GPR_LOOP_RWP_0 As New stRegisterList("L1_gpr_loop_rwp_0", &H882, 0, 3)
        Public L1_GPR_LOOP_TRIM_0 As New stRegisterList("L1_gpr_loop_trim_0", &H804, 8, 3)
        Public L1_GPR_LOOP_USR_0 As New stRegisterList("L1_gpr_loop_usr_0", &H838, 0, 4)
        Public L1_IOUT_OC_FAST_RETRY As New stRegisterList("L1_iout_oc_fast_retry", &H882, 3, 1)
        Public L1_IOUT_OC_FAULT_THR As New stRegisterList("L1_iout_oc_fault_thr", &H86A, 8, 8)
        Public L1_OUTPUT_CURRENT As New stRegisterList("L1_output_current", &H868, 3, &HD)
        Public L1_PROG_PW As New stRegisterList("L1_prog_pw", &H884, 0, 8)
        Public L1_PS_MODE As New stRegisterList("L1_ps_mode", &H860, 6, 2)
        ''' <summary>
        ''' &amp;H862 + 4 = &amp;H866, and &amp;H862 + 2 = &amp;H864 further down, mirroring the L0_
        ''' sums. This entry and the two VIN entries share &amp;H866 with L1_C_COMP_OUT and the
        ''' OV/UV thresholds.
        ''' </summary>
        Public L1_SST_CURR_STATE As New stRegisterList("L1_sst_curr_state", &H862 + 4, 4, 4)
        Public L1_SVID_SETTING As New stRegisterList("L1_svid_setting", &H860, 8, 8)
        Public L1_VADC_OFFSET_TRIM As New stRegisterList("L1_vadc_offset_trim", &H804, &HB, 5)
        Public L1_VID_DECODE As New stRegisterList("L1_vid_decode", &H862 + 2, 7, 9)
        Public L1_VID_DIRECT_MODE As New stRegisterList("L1_vid_direct_mode", &H882, 5, 2)
        Public L1_VID_DIRECT_VALUE As New stRegisterList("L1_vid_direct_value", &H882, 7, 9)
        Public L1_VIN_HIGH As New stRegisterList("L1_vin_high", &H862 + 4, 2, 1)
        Public L1_VIN_LOW As New stRegisterList("L1_vin_low", &H862 + 4, 1, 1)
        Public L1_VOUT_OV_FAULT_THRESH As New stRegisterList("L1_vout_ov_fault_thresh", &H866, &HD, 3)
        Public L1_VOUT_UV_FAULT_THRESH As New stRegisterList("L1_vout_uv_fault_thresh", &H866, 9, 3)
        Public L1_DVID_DELAY As New stRegisterList("L1_dvid_delay", &H82E, 4, 4)
        Public L1_SVID_SLEW_RATE_SLOW_DFLT As New stRegisterList("L1_svid_slew_rate_slow_dflt", &H820, 8, 2)
        Public L1_DVID_BODY_BRAKE_DELAY As New stRegisterList("L1_dvid_body_brake_delay", &H82E, 2, 2)
        Public L1_DVID_CAP_DOWN As New stRegisterList("L1_dvid_cap_down", &H826, 8, 8)
        Public L1_DVID_CAP_UP As New stRegisterList("L1_dvid_cap_up", &H826, 0, 8)
        Public L1_REDUCE_DVID_SPEED As New stRegisterList("L1_reduce_dvid_speed", &H832, 4, 2)
        Public L1_SVID_SLEW_RATE_FAST As New stRegisterList("L1_svid_slew_rate_fast", &H830, 0, 4)
        Public L1_SVID_SLEW_RATE_SLOW As New stRegisterList("L1_svid_slew_rate_slow", &H832, 6, 2)
        Public L1_PSI_OC_EN As New stRegisterList("L1_psi_oc_en", &H83E, 0, 1)
        Public L1_TSEN_FAULT_EN As New stRegisterList("L1_tsen_fault_en", &H820, &HB, 1)
        Public L1_PI_FAULT_EN As New stRegisterList("L1_pi_fault_en", &H840, 9, 1)
        Public L1_TSEN_FAULT_SHUTDOWN As New stRegisterList("L1_tsen_fault_shutdown", &H820, &HA, 1)
        Public L1_PHASE_CURRENT_LIMIT As New stRegisterList("L1_phase_current_limit", &H83C, 8, 8)
        Public L1_PSI_OC_LIMIT As New stRegisterList("L1_psi_oc_limit", &H83E, 1, 6)
        Public L1_EN_OVP_ON_DISABLE As New stRegisterList("L1_en_ovp_on_disable", &H838, 6, 1)
        Public L1_C_COMP_OVP_EN As New stRegisterList("L1_c_comp_ovp_en", &H838, 4, 1)
        Public L1_RELATIVE_OVP_THRESH_EN As New stRegisterList("L1_relative_ovp_thresh_en", &H820, 0, 1)
        Public L1_RELATIVE_OVP_THRESH As New stRegisterList("L1_relative_ovp_thresh", &H820, 1, 3)
        Public L1_C_COMP_UVP_EN As New stRegisterList("L1_c_comp_uvp_en", &H838, 5, 1)
        Public L1_RELATIVE_UVP_THRESH_EN As New stRegisterList("L1_relative_uvp_thresh_en", &H820, 4, 1)
        Public L1_RELATIVE_UVP_THRESH As New stRegisterList("L1_relative_uvp_thresh", &H820, 5, 3)
        Public L1_SVID_VID_STEP_SEL As New stRegisterList("L1_svid_vid_step_sel", &H82C, &HD, 1)
        Public L1_DVID_SLOW_RAMP_AT_END As New stRegisterList("L1_dvid_slow_ramp_at_end", &H82E, 1, 1)
        Public L1_VR_SETTLED_AT_0 As New stRegisterList("L1_vr_settled_at_0", &H82E, 0, 1)
        Public L1_SVID_VR_READY_0V As New stRegisterList("L1_svid_vr_ready_0v", &H82C, &HF, 1)
        ''' <summary>
        ''' As in loop 0, word &amp;H82A holds this 8-bit value at 0 to 7, DCR_SENSE at 8, the
        ''' select at 9 and LE_TH at 12 to 15. Bits 10 and 11 are unclaimed.
        ''' </summary>
        Public L1_ICC_MAX As New stRegisterList("L1_icc_max", &H82A, 0, 8)
        Public L1_SVID_LOCK_VID As New stRegisterList("L1_svid_lock_vid", &H82C, &HE, 1)
        Public L1_SVID_VOUT_MAX As New stRegisterList("L1_svid_vout_max", &H82E, 8, 8)
        Public L1_LOADLINE_BW As New stRegisterList("L1_loadline_bw", &H83A, 3, 5)
        Public L1_PS_OVERRIDE As New stRegisterList("L1_ps_override", &H832, &HC, 1)
        Public L1_PS_OVERRIDE_VAL As New stRegisterList("L1_ps_override_val", &H832, &HD, 3)
        Public L1_VMAX_LOCK As New stRegisterList("L1_vmax_lock", &H880, &HD, 1)
        Public L1_DUTYC_ADJ As New stRegisterList("L1_dutyc_adj", &H820, &HC, 4)
        Public L1_IIN_FIXED_OFFSET As New stRegisterList("L1_iin_fixed_offset", &H844, &HB, 5)
        Public L1_IIN_PER_PHASE_OFFSET As New stRegisterList("L1_iin_per_phase_offset", &H844, 3, 5)
        Public L1_SVID_VOUT_OFFSET As New stRegisterList("L1_svid_vout_offset", &H830, 8, 8)
        Public L1_TEMPERATURE_OFFSET As New stRegisterList("L1_temperature_offset", &H83E, 7, 5)
        Public L1_SVID_FINE_OFFSET As New stRegisterList("L1_svid_fine_offset", &H830, 4, 4)
        Public L1_LSPB_EN As New stRegisterList("L1_lspb_en", &H838, 7, 1)
        Public L1_HSPB_EXIT_LATENCY As New stRegisterList("L1_hspb_exit_latency", &H832, 0, 4)
        Public L1_HSPB_THRESH As New stRegisterList("L1_hspb_thresh", &H836, 3, 5)
        Public L1_HSPB_ERR_TH As New stRegisterList("L1_hspb_err_th", &H836, 8, 4)
        Public L1_HSPB_FREQ_TH As New stRegisterList("L1_hspb_freq_th", &H836, &HC, 4)
        Public L1_HSPB_ENTER_LATENCY As New stRegisterList("L1_hspb_enter_latency", &H832, 8, 3)
        Public L1_KD As New stRegisterList("L1_kd", &H824, 2, 6)
        Public L1_KI As New stRegisterList("L1_ki", &H822, &HA, 6)
        Public L1_KP As New stRegisterList("L1_kp", &H822, 2, 6)
        Public L1_KPOLE1 As New stRegisterList("L1_kpole1", &H824, 8, 4)
        Public L1_KPOLE2 As New stRegisterList("L1_kpole2", &H824, &HC, 4)
        Public L1_LE_TH As New stRegisterList("L1_le_th", &H82A, &HC, 4)
        Public L1_INDUCTOR_NI_THRESH As New stRegisterList("L1_inductor_ni_thresh", &H840, &HA, 6)
        Public L1_DE_OFF_TIME_ADJ As New stRegisterList("L1_de_off_time_adj", &H828, &HC, 4)
        Public L1_DIODE_EMU_PW As New stRegisterList("L1_diode_emu_pw", &H828, 5, 3)
        Public L1_DIODE_EMU_THRESH As New stRegisterList("L1_diode_emu_thresh", &H828, 9, 3)
        Public L1_DIODE_EMU_X2 As New stRegisterList("L1_diode_emu_x2", &H828, 4, 1)
        Public L1_AUTO_PS_MODE As New stRegisterList("L1_auto_ps_mode", &H832, &HB, 1)
        Public L1_FORCE_OFF_TIME As New stRegisterList("L1_force_off_time", &H83A, &HC, 1)
        Public L1_FORCE_PW As New stRegisterList("L1_force_pw", &H884, &HF, 1)
        Public L1_MIN_PULSE_WIDTH As New stRegisterList("L1_min_pulse_width", &H838, 8, 4)
        ''' <summary>
        ''' 4 + 8 = 12 again, which puts this flag at bit 12 of &amp;H846, the same place as
        ''' L0_DR_BLADE_MODE in &amp;H446.
        ''' </summary>
        Public L1_DR_BLADE_MODE As New stRegisterList("L1_dr_blade_mode", &H846, 4 + 8, 1)
        Public L1_SVID_VBOOT As New stRegisterList("L1_svid_vboot", &H82C, 0, 8)
        Public L1_SVID_ALERT_ON_0V As New stRegisterList("L1_svid_alert_on_0v", &H82C, &HA, 1)
        Public L1_DVID_ALERT_MODE As New stRegisterList("L1_dvid_alert_mode", &H82C, 8, 1)
        Public L1_SVID_ALERT_IN_DECAY As New stRegisterList("L1_svid_alert_in_decay", &H82C, 9, 1)
        Public L1_SVID_ALERT_ON_SLEW_RATE As New stRegisterList("L1_svid_alert_on_slew_rate", &H82C, &HB, 1)
        Public L1_SVID_ALERT_ON_STARTUP As New stRegisterList("L1_svid_alert_on_startup", &H82C, &HC, 1)

        'REGISTER_MAKERDEFINE2
        Public L0_CMD_CAPABILITY As New stRegisterList("CAPABILITY", &H232 + &H400, 0, &H10)
        ''' <summary>
        ''' Each L0_CMD address is written as an offset between &amp;H200 and &amp;H3AC plus
        ''' &amp;H400, giving &amp;H600 to &amp;H7AC. That lies outside every range declared above,
        ''' including L0_TrimStart to L0_RWEnd (&amp;H400 to &amp;H485). Offsets step by 2 per word:
        ''' PAGE &amp;H200, OPERATION &amp;H202, ON_OFF_CONFIG &amp;H204, CLEAR_FAULTS &amp;H206.
        ''' Entries are declared in name order, and the names carry no loop prefix.
        ''' </summary>
        Public L0_CMD_CLEAR_FAULTS As New stRegisterList("CLEAR_FAULTS", &H206 + &H400, 0, &H10)
        Public L0_CMD_FREQUENCY_SWITCH As New stRegisterList("FREQUENCY_SWITCH", &H266 + &H400, 0, &H10)
        Public L0_CMD_IC_DEVICE_ID As New stRegisterList("IC_DEVICE_ID", &H35A + &H400, 0, &H10)
        Public L0_CMD_IC_DEVICE_REV As New stRegisterList("IC_DEVICE_REV", &H35C + &H400, 0, &H10)
        Public L0_CMD_IIN_OC_WARN_LIMIT As New stRegisterList("IIN_OC_WARN_LIMIT", &H2BA + &H400, 0, &H10)
        Public L0_CMD_IOUT_CAL_GAIN As New stRegisterList("IOUT_CAL_GAIN", &H270 + &H400, 0, &H10)
        Public L0_CMD_IOUT_CAL_OFFSET As New stRegisterList("IOUT_CAL_OFFSET", &H272 + &H400, 0, &H10)
        Public L0_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("IOUT_OC_FAULT_LIMIT", &H28C + &H400, 0, &H10)
        ''' <summary>
        ''' An entry shaped (&amp;H8, 8) takes only the high byte of its word, values 0 to 255. In
        ''' this group that shape belongs to OPERATION, ON_OFF_CONFIG, VOUT_MODE, WRITE_PROTECT, the
        ''' six FAULT_RESPONSE entries and the six STATUS entries that have a _MASK partner. The
        ''' _MASK partners take the low byte (0, 8), and every other entry here takes the whole
        ''' word.
        ''' </summary>
        Public L0_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("IOUT_OC_FAULT_RESPONSE", &H28E + &H400, &H8, 8)
        Public L0_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("IOUT_OC_WARN_LIMIT", &H294 + &H400, 0, &H10)
        Public L0_CMD_MFR_DATE As New stRegisterList("MFR_DATE", &H33A + &H400, 0, &H10)
        Public L0_CMD_MFR_I2C_ADDRESS As New stRegisterList("MFR_I2C_ADDRESS", &H3AC + &H400, 0, &H10)
        Public L0_CMD_MFR_ID As New stRegisterList("MFR_ID", &H332 + &H400, 0, &H10)
        Public L0_CMD_MFR_IOUT_PEAK_IBM As New stRegisterList("MFR_IOUT_PEAK_IBM", &H38E + &H400, 0, &H10)
        Public L0_CMD_MFR_IOUT_VALLEY As New stRegisterList("MFR_IOUT_VALLEY", &H396 + &H400, 0, &H10)
        Public L0_CMD_MFR_MODEL As New stRegisterList("MFR_MODEL", &H334 + &H400, 0, &H10)
        Public L0_CMD_MFR_READ_VAUX As New stRegisterList("MFR_READ_VAUX", &H388 + &H400, 0, &H10)
        Public L0_CMD_MFR_REG_ACCESS As New stRegisterList("MFR_REG_ACCESS", &H3A0 + &H400, 0, &H10)
        Public L0_CMD_MFR_REVISION As New stRegisterList("MFR_REVISION", &H336 + &H400, 0, &H10)
        Public L0_CMD_MFR_TEMP_PEAK As New stRegisterList("MFR_TEMP_PEAK", &H390 + &H400, 0, &H10)
        Public L0_CMD_MFR_TEMP_VALLEY As New stRegisterList("MFR_TEMP_VALLEY", &H398 + &H400, 0, &H10)
        Public L0_CMD_MFR_VIN_PEAK As New stRegisterList("MFR_VIN_PEAK", &H38A + &H400, 0, &H10)
        Public L0_CMD_MFR_VIN_VALLEY As New stRegisterList("MFR_VIN_VALLEY", &H392 + &H400, 0, &H10)
        Public L0_CMD_MFR_VOUT_PEAK_IBM As New stRegisterList("MFR_VOUT_PEAK_IBM", &H38C + &H400, 0, &H10)
        Public L0_CMD_MFR_VOUT_VALLEY As New stRegisterList("MFR_VOUT_VALLEY", &H394 + &H400, 0, &H10)
        Public L0_CMD_ON_OFF_CONFIG As New stRegisterList("ON_OFF_CONFIG", &H204 + &H400, &H8, 8)
        Public L0_CMD_OPERATION As New stRegisterList("OPERATION", &H202 + &H400, &H8, 8)
        Public L0_CMD_OT_FAULT_LIMIT As New stRegisterList("OT_FAULT_LIMIT", &H29E + &H400, 0, &H10)
        Public L0_CMD_OT_FAULT_RESPONSE As New stRegisterList("OT_FAULT_RESPONSE", &H2A0 + &H400, &H8, 8)
        Public L0_CMD_OT_WARN_LIMIT As New stRegisterList("OT_WARN_LIMIT", &H2A2 + &H400, 0, &H10)
        Public L0_CMD_PAGE As New stRegisterList("PAGE", &H200 + &H400, 0, &H10)
        Public L0_CMD_PAGE_PLUS_READ As New stRegisterList("PAGE_PLUS_READ", &H20C + &H400, 0, &H10)
        Public L0_CMD_PAGE_PLUS_WRITE As New stRegisterList("PAGE_PLUS_WRITE", &H20A + &H400, 0, &H10)
        Public L0_CMD_PIN_OP_WARN_LIMIT As New stRegisterList("PIN_OP_WARN_LIMIT", &H2D6 + &H400, 0, &H10)
        Public L0_CMD_PMBUS_REVISION As New stRegisterList("PMBUS_REVISION", &H330 + &H400, 0, &H10)
        Public L0_CMD_POUT_OP_WARN_LIMIT As New stRegisterList("POUT_OP_WARN_LIMIT", &H2D4 + &H400, 0, &H10)
        Public L0_CMD_POWER_GOOD_OFF As New stRegisterList("POWER_GOOD_OFF", &H2BE + &H400, 0, &H10)
        Public L0_CMD_POWER_GOOD_ON As New stRegisterList("POWER_GOOD_ON", &H2BC + &H400, 0, &H10)
        Public L0_CMD_POWER_MODE As New stRegisterList("POWER_MODE", &H268 + &H400, 0, &H10)
        Public L0_CMD_READ_DUTY_CYCLE As New stRegisterList("READ_DUTY_CYCLE", &H328 + &H400, 0, &H10)
        Public L0_CMD_READ_IIN As New stRegisterList("READ_IIN", &H312 + &H400, 0, &H10)
        Public L0_CMD_READ_IOUT As New stRegisterList("READ_IOUT", &H318 + &H400, 0, &H10)
        Public L0_CMD_READ_PIN As New stRegisterList("READ_PIN", &H32E + &H400, 0, &H10)
        Public L0_CMD_READ_POUT As New stRegisterList("READ_POUT", &H32C + &H400, 0, &H10)
        Public L0_CMD_READ_TEMPERATURE_1 As New stRegisterList("READ_TEMPERATURE_1", &H31A + &H400, 0, &H10)
        Public L0_CMD_READ_VIN As New stRegisterList("READ_VIN", &H310 + &H400, 0, &H10)
        Public L0_CMD_READ_VOUT As New stRegisterList("READ_VOUT", &H316 + &H400, 0, &H10)
        Public L0_CMD_RESET_TRANSITION_RATE As New stRegisterList("RESET_TRANSITION_RATE", &H39E + &H400, 0, &H10)
        Public L0_CMD_RESTORE_DEFAULT_ALL As New stRegisterList("RESTORE_DEFAULT_ALL", &H224 + &H400, 0, &H10)
        Public L0_CMD_RESTORE_USER_ALL As New stRegisterList("RESTORE_USER_ALL", &H22C + &H400, 0, &H10)
        Public L0_CMD_SMBALERT_MASK As New stRegisterList("SMBALERT_MASK", &H236 + &H400, 0, &H10)
        Public L0_CMD_STATUS_BYTE As New stRegisterList("STATUS_BYTE", &H2F0 + &H400, 0, &H10)
        ''' <summary>
        ''' Each STATUS/_MASK pair shares one word, with the status in bits 8 to 15 and the mask in
        ''' bits 0 to 7. For example, STATUS_CML and STATUS_CML_MASK both resolve to &amp;H2FC +
        ''' &amp;H400 = &amp;H6FC. STATUS_BYTE and STATUS_WORD are whole words at &amp;H6F0 and
        ''' &amp;H6F2.
        ''' </summary>
        Public L0_CMD_STATUS_CML As New stRegisterList("STATUS_CML", &H2FC + &H400, &H8, 8)
        Public L0_CMD_STATUS_CML_MASK As New stRegisterList("STATUS_CML_MASK", &H2FC + &H400, 0, 8)
        Public L0_CMD_STATUS_INPUT As New stRegisterList("STATUS_INPUT", &H2F8 + &H400, &H8, 8)
        Public L0_CMD_STATUS_INPUT_MASK As New stRegisterList("STATUS_INPUT_MASK", &H2F8 + &H400, 0, 8)
        Public L0_CMD_STATUS_IOUT As New stRegisterList("STATUS_IOUT", &H2F6 + &H400, &H8, 8)
        Public L0_CMD_STATUS_IOUT_MASK As New stRegisterList("STATUS_IOUT_MASK", &H2F6 + &H400, 0, 8)
        Public L0_CMD_STATUS_MFR_SPECIFIC As New stRegisterList("STATUS_MFR_SPECIFIC", &H300 + &H400, &H8, 8)
        Public L0_CMD_STATUS_MFR_SPECIFIC_MASK As New stRegisterList("STATUS_MFR_SPECIFIC_MASK", &H300 + &H400, 0, 8)
        Public L0_CMD_STATUS_TEMPERATURE As New stRegisterList("STATUS_TEMPERATURE", &H2FA + &H400, &H8, 8)
        Public L0_CMD_STATUS_TEMPERATURE_MASK As New stRegisterList("STATUS_TEMPERATURE_MASK", &H2FA + &H400, 0, 8)
        Public L0_CMD_STATUS_VOUT As New stRegisterList("STATUS_VOUT", &H2F4 + &H400, &H8, 8)
        Public L0_CMD_STATUS_VOUT_MASK As New stRegisterList("STATUS_VOUT_MASK", &H2F4 + &H400, 0, 8)
        Public L0_CMD_STATUS_WORD As New stRegisterList("STATUS_WORD", &H2F2 + &H400, 0, &H10)
        Public L0_CMD_STORE_USER_ALL As New stRegisterList("STORE_USER_ALL", &H22A + &H400, 0, &H10)
        Public L0_CMD_TOFF_DELAY As New stRegisterList("TOFF_DELAY", &H2C8 + &H400, 0, &H10)
        Public L0_CMD_TOFF_FALL As New stRegisterList("TOFF_FALL", &H2CA + &H400, 0, &H10)
        Public L0_CMD_TON_DELAY As New stRegisterList("TON_DELAY", &H2C0 + &H400, 0, &H10)
        Public L0_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("TON_MAX_FAULT_LIMIT", &H2C4 + &H400, 0, &H10)
        Public L0_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("TON_MAX_FAULT_RESPONSE", &H2C6 + &H400, &H8, 8)
        Public L0_CMD_TON_RISE As New stRegisterList("TON_RISE", &H2C2 + &H400, 0, &H10)
        Public L0_CMD_USER_DATA_00 As New stRegisterList("USER_DATA_00", &H360 + &H400, 0, &H10)
        Public L0_CMD_USER_DATA_01 As New stRegisterList("USER_DATA_01", &H362 + &H400, 0, &H10)
        Public L0_CMD_VIN_OFF As New stRegisterList("VIN_OFF", &H26C + &H400, 0, &H10)
        Public L0_CMD_VIN_ON As New stRegisterList("VIN_ON", &H26A + &H400, 0, &H10)
        Public L0_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("VIN_OV_FAULT_LIMIT", &H2AA + &H400, 0, &H10)
        Public L0_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("VIN_OV_FAULT_RESPONSE", &H2AC + &H400, &H8, 8)
        Public L0_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("VIN_UV_WARN_LIMIT", &H2B0 + &H400, 0, &H10)
        ''' <summary>
        ''' The VOUT entries cluster at offsets &amp;H240 to &amp;H256 (&amp;H640 to &amp;H656
        ''' here). Name order scatters them in address, and no entry uses offsets &amp;H246,
        ''' &amp;H252 or &amp;H254.
        ''' </summary>
        Public L0_CMD_VOUT_COMMAND As New stRegisterList("VOUT_COMMAND", &H242 + &H400, 0, &H10)
        Public L0_CMD_VOUT_DROOP As New stRegisterList("VOUT_DROOP", &H250 + &H400, 0, &H10)
        Public L0_CMD_VOUT_MARGIN_HIGH As New stRegisterList("VOUT_MARGIN_HIGH", &H24A + &H400, 0, &H10)
        Public L0_CMD_VOUT_MARGIN_LOW As New stRegisterList("VOUT_MARGIN_LOW", &H24C + &H400, 0, &H10)
        Public L0_CMD_VOUT_MAX As New stRegisterList("VOUT_MAX", &H248 + &H400, 0, &H10)
        Public L0_CMD_VOUT_MIN As New stRegisterList("VOUT_MIN", &H256 + &H400, 0, &H10)
        Public L0_CMD_VOUT_MODE As New stRegisterList("VOUT_MODE", &H240 + &H400, &H8, 8)
        Public L0_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("VOUT_OV_FAULT_LIMIT", &H280 + &H400, 0, &H10)
        Public L0_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("VOUT_OV_FAULT_RESPONSE", &H282 + &H400, &H8, 8)
        Public L0_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("VOUT_OV_WARN_LIMIT", &H284 + &H400, 0, &H10)
        Public L0_CMD_VOUT_RESET As New stRegisterList("VOUT_RESET", &H39C + &H400, 0, &H10)
        Public L0_CMD_VOUT_TRANSITION_RATE As New stRegisterList("VOUT_TRANSITION_RATE", &H24E + &H400, 0, &H10)
        Public L0_CMD_VOUT_TRIM As New stRegisterList("VOUT_TRIM", &H244 + &H400, 0, &H10)
        Public L0_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("VOUT_UV_FAULT_LIMIT", &H288 + &H400, 0, &H10)
        Public L0_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("VOUT_UV_FAULT_RESPONSE", &H28A + &H400, &H8, 8)
        Public L0_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("VOUT_UV_WARN_LIMIT", &H286 + &H400, 0, &H10)
        Public L0_CMD_WRITE_PROTECT As New stRegisterList("WRITE_PROTECT", &H220 + &H400, &H8, 8)


        ''' <summary>
        ''' These entries use the same offsets, name strings, bits and widths as the L0_CMD group,
        ''' with + &amp;H800 instead of + &amp;H400; for example, CAPABILITY &amp;H232 becomes
        ''' &amp;HA32. Every name string in this group also appears in the loop-0 group, so only the
        ''' address or the field tells the two apart.
        ''' </summary>
        Public L1_CMD_CAPABILITY As New stRegisterList("CAPABILITY", &H232 + &H800, 0, &H10)
        Public L1_CMD_CLEAR_FAULTS As New stRegisterList("CLEAR_FAULTS", &H206 + &H800, 0, &H10)
        Public L1_CMD_FREQUENCY_SWITCH As New stRegisterList("FREQUENCY_SWITCH", &H266 + &H800, 0, &H10)
        Public L1_CMD_IC_DEVICE_ID As New stRegisterList("IC_DEVICE_ID", &H35A + &H800, 0, &H10)
        Public L1_CMD_IC_DEVICE_REV As New stRegisterList("IC_DEVICE_REV", &H35C + &H800, 0, &H10)
        Public L1_CMD_IIN_OC_WARN_LIMIT As New stRegisterList("IIN_OC_WARN_LIMIT", &H2BA + &H800, 0, &H10)
        Public L1_CMD_IOUT_CAL_GAIN As New stRegisterList("IOUT_CAL_GAIN", &H270 + &H800, 0, &H10)
        Public L1_CMD_IOUT_CAL_OFFSET As New stRegisterList("IOUT_CAL_OFFSET", &H272 + &H800, 0, &H10)
        Public L1_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("IOUT_OC_FAULT_LIMIT", &H28C + &H800, 0, &H10)
        Public L1_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("IOUT_OC_FAULT_RESPONSE", &H28E + &H800, &H8, 8)
        Public L1_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("IOUT_OC_WARN_LIMIT", &H294 + &H800, 0, &H10)
        Public L1_CMD_MFR_DATE As New stRegisterList("MFR_DATE", &H33A + &H800, 0, &H10)
        Public L1_CMD_MFR_I2C_ADDRESS As New stRegisterList("MFR_I2C_ADDRESS", &H3AC + &H800, 0, &H10)
        Public L1_CMD_MFR_ID As New stRegisterList("MFR_ID", &H332 + &H800, 0, &H10)
        Public L1_CMD_MFR_IOUT_PEAK_IBM As New stRegisterList("MFR_IOUT_PEAK_IBM", &H38E + &H800, 0, &H10)
        Public L1_CMD_MFR_IOUT_VALLEY As New stRegisterList("MFR_IOUT_VALLEY", &H396 + &H800, 0, &H10)
        Public L1_CMD_MFR_MODEL As New stRegisterList("MFR_MODEL", &H334 + &H800, 0, &H10)
        Public L1_CMD_MFR_READ_VAUX As New stRegisterList("MFR_READ_VAUX", &H388 + &H800, 0, &H10)
        Public L1_CMD_MFR_REG_ACCESS As New stRegisterList("MFR_REG_ACCESS", &H3A0 + &H800, 0, &H10)
        Public L1_CMD_MFR_REVISION As New stRegisterList("MFR_REVISION", &H336 + &H800, 0, &H10)
        Public L1_CMD_MFR_TEMP_PEAK As New stRegisterList("MFR_TEMP_PEAK", &H390 + &H800, 0, &H10)
        Public L1_CMD_MFR_TEMP_VALLEY As New stRegisterList("MFR_TEMP_VALLEY", &H398 + &H800, 0, &H10)
        Public L1_CMD_MFR_VIN_PEAK As New stRegisterList("MFR_VIN_PEAK", &H38A + &H800, 0, &H10)
        Public L1_CMD_MFR_VIN_VALLEY As New stRegisterList("MFR_VIN_VALLEY", &H392 + &H800, 0, &H10)
        Public L1_CMD_MFR_VOUT_PEAK_IBM As New stRegisterList("MFR_VOUT_PEAK_IBM", &H38C + &H800, 0, &H10)
        Public L1_CMD_MFR_VOUT_VALLEY As New stRegisterList("MFR_VOUT_VALLEY", &H394 + &H800, 0, &H10)
        Public L1_CMD_ON_OFF_CONFIG As New stRegisterList("ON_OFF_CONFIG", &H204 + &H800, &H8, 8)
        Public L1_CMD_OPERATION As New stRegisterList("OPERATION", &H202 + &H800, &H8, 8)
        Public L1_CMD_OT_FAULT_LIMIT As New stRegisterList("OT_FAULT_LIMIT", &H29E + &H800, 0, &H10)
        Public L1_CMD_OT_FAULT_RESPONSE As New stRegisterList("OT_FAULT_RESPONSE", &H2A0 + &H800, &H8, 8)
        Public L1_CMD_OT_WARN_LIMIT As New stRegisterList("OT_WARN_LIMIT", &H2A2 + &H800, 0, &H10)
        Public L1_CMD_PAGE As New stRegisterList("PAGE", &H200 + &H800, 0, &H10)
        Public L1_CMD_PAGE_PLUS_READ As New stRegisterList("PAGE_PLUS_READ", &H20C + &H800, 0, &H10)
        Public L1_CMD_PAGE_PLUS_WRITE As New stRegisterList("PAGE_PLUS_WRITE", &H20A + &H800, 0, &H10)
        Public L1_CMD_PIN_OP_WARN_LIMIT As New stRegisterList("PIN_OP_WARN_LIMIT", &H2D6 + &H800, 0, &H10)
        Public L1_CMD_PMBUS_REVISION As New stRegisterList("PMBUS_REVISION", &H330 + &H800, 0, &H10)
        Public L1_CMD_POUT_OP_WARN_LIMIT As New stRegisterList("POUT_OP_WARN_LIMIT", &H2D4 + &H800, 0, &H10)
        Public L1_CMD_POWER_GOOD_OFF As New stRegisterList("POWER_GOOD_OFF", &H2BE + &H800, 0, &H10)
        Public L1_CMD_POWER_GOOD_ON As New stRegisterList("POWER_GOOD_ON", &H2BC + &H800, 0, &H10)
        Public L1_CMD_POWER_MODE As New stRegisterList("POWER_MODE", &H268 + &H800, 0, &H10)
        Public L1_CMD_READ_DUTY_CYCLE As New stRegisterList("READ_DUTY_CYCLE", &H328 + &H800, 0, &H10)
        Public L1_CMD_READ_IIN As New stRegisterList("READ_IIN", &H312 + &H800, 0, &H10)
        Public L1_CMD_READ_IOUT As New stRegisterList("READ_IOUT", &H318 + &H800, 0, &H10)
        Public L1_CMD_READ_PIN As New stRegisterList("READ_PIN", &H32E + &H800, 0, &H10)
        Public L1_CMD_READ_POUT As New stRegisterList("READ_POUT", &H32C + &H800, 0, &H10)
        Public L1_CMD_READ_TEMPERATURE_1 As New stRegisterList("READ_TEMPERATURE_1", &H31A + &H800, 0, &H10)
        Public L1_CMD_READ_VIN As New stRegisterList("READ_VIN", &H310 + &H800, 0, &H10)
        Public L1_CMD_READ_VOUT As New stRegisterList("READ_VOUT", &H316 + &H800, 0, &H10)
        Public L1_CMD_RESET_TRANSITION_RATE As New stRegisterList("RESET_TRANSITION_RATE", &H39E + &H800, 0, &H10)
        Public L1_CMD_RESTORE_DEFAULT_ALL As New stRegisterList("RESTORE_DEFAULT_ALL", &H224 + &H800, 0, &H10)
        Public L1_CMD_RESTORE_USER_ALL As New stRegisterList("RESTORE_USER_ALL", &H22C + &H800, 0, &H10)
        Public L1_CMD_SMBALERT_MASK As New stRegisterList("SMBALERT_MASK", &H236 + &H800, 0, &H10)
        Public L1_CMD_STATUS_BYTE As New stRegisterList("STATUS_BYTE", &H2F0 + &H800, 0, &H10)
        ''' <summary>
        ''' &amp;H2FC + &amp;H800 = &amp;HAFC. STATUS_CML here and its mask below share that word,
        ''' status high and mask low, exactly as at &amp;H6FC for loop 0.
        ''' </summary>
        Public L1_CMD_STATUS_CML As New stRegisterList("STATUS_CML", &H2FC + &H800, &H8, 8)
        Public L1_CMD_STATUS_CML_MASK As New stRegisterList("STATUS_CML_MASK", &H2FC + &H800, 0, 8)
        Public L1_CMD_STATUS_INPUT As New stRegisterList("STATUS_INPUT", &H2F8 + &H800, &H8, 8)
        Public L1_CMD_STATUS_INPUT_MASK As New stRegisterList("STATUS_INPUT_MASK", &H2F8 + &H800, 0, 8)
        Public L1_CMD_STATUS_IOUT As New stRegisterList("STATUS_IOUT", &H2F6 + &H800, &H8, 8)
        Public L1_CMD_STATUS_IOUT_MASK As New stRegisterList("STATUS_IOUT_MASK", &H2F6 + &H800, 0, 8)
        Public L1_CMD_STATUS_MFR_SPECIFIC As New stRegisterList("STATUS_MFR_SPECIFIC", &H300 + &H800, &H8, 8)
        Public L1_CMD_STATUS_MFR_SPECIFIC_MASK As New stRegisterList("STATUS_MFR_SPECIFIC_MASK", &H300 + &H800, 0, 8)
        Public L1_CMD_STATUS_TEMPERATURE As New stRegisterList("STATUS_TEMPERATURE", &H2FA + &H800, &H8, 8)
        Public L1_CMD_STATUS_TEMPERATURE_MASK As New stRegisterList("STATUS_TEMPERATURE_MASK", &H2FA + &H800, 0, 8)
        Public L1_CMD_STATUS_VOUT As New stRegisterList("STATUS_VOUT", &H2F4 + &H800, &H8, 8)
        Public L1_CMD_STATUS_VOUT_MASK As New stRegisterList("STATUS_VOUT_MASK", &H2F4 + &H800, 0, 8)
        Public L1_CMD_STATUS_WORD As New stRegisterList("STATUS_WORD", &H2F2 + &H800, 0, &H10)
        Public L1_CMD_STORE_USER_ALL As New stRegisterList("STORE_USER_ALL", &H22A + &H800, 0, &H10)
        Public L1_CMD_TOFF_DELAY As New stRegisterList("TOFF_DELAY", &H2C8 + &H800, 0, &H10)
        Public L1_CMD_TOFF_FALL As New stRegisterList("TOFF_FALL", &H2CA + &H800, 0, &H10)
        Public L1_CMD_TON_DELAY As New stRegisterList("TON_DELAY", &H2C0 + &H800, 0, &H10)
        Public L1_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("TON_MAX_FAULT_LIMIT", &H2C4 + &H800, 0, &H10)
        Public L1_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("TON_MAX_FAULT_RESPONSE", &H2C6 + &H800, &H8, 8)
        Public L1_CMD_TON_RISE As New stRegisterList("TON_RISE", &H2C2 + &H800, 0, &H10)
        Public L1_CMD_USER_DATA_00 As New stRegisterList("USER_DATA_00", &H360 + &H800, 0, &H10)
        Public L1_CMD_USER_DATA_01 As New stRegisterList("USER_DATA_01", &H362 + &H800, 0, &H10)
        Public L1_CMD_VIN_OFF As New stRegisterList("VIN_OFF", &H26C + &H800, 0, &H10)
        Public L1_CMD_VIN_ON As New stRegisterList("VIN_ON", &H26A + &H800, 0, &H10)
        Public L1_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("VIN_OV_FAULT_LIMIT", &H2AA + &H800, 0, &H10)
        Public L1_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("VIN_OV_FAULT_RESPONSE", &H2AC + &H800, &H8, 8)
        Public L1_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("VIN_UV_WARN_LIMIT", &H2B0 + &H800, 0, &H10)
        Public L1_CMD_VOUT_COMMAND As New stRegisterList("VOUT_COMMAND", &H242 + &H800, 0, &H10)
        Public L1_CMD_VOUT_DROOP As New stRegisterList("VOUT_DROOP", &H250 + &H800, 0, &H10)
        Public L1_CMD_VOUT_MARGIN_HIGH As New stRegisterList("VOUT_MARGIN_HIGH", &H24A + &H800, 0, &H10)
        Public L1_CMD_VOUT_MARGIN_LOW As New stRegisterList("VOUT_MARGIN_LOW", &H24C + &H800, 0, &H10)
        Public L1_CMD_VOUT_MAX As New stRegisterList("VOUT_MAX", &H248 + &H800, 0, &H10)
        Public L1_CMD_VOUT_MIN As New stRegisterList("VOUT_MIN", &H256 + &H800, 0, &H10)
        Public L1_CMD_VOUT_MODE As New stRegisterList("VOUT_MODE", &H240 + &H800, &H8, 8)
        Public L1_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("VOUT_OV_FAULT_LIMIT", &H280 + &H800, 0, &H10)
        Public L1_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("VOUT_OV_FAULT_RESPONSE", &H282 + &H800, &H8, 8)
        Public L1_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("VOUT_OV_WARN_LIMIT", &H284 + &H800, 0, &H10)
        Public L1_CMD_VOUT_RESET As New stRegisterList("VOUT_RESET", &H39C + &H800, 0, &H10)
        Public L1_CMD_VOUT_TRANSITION_RATE As New stRegisterList("VOUT_TRANSITION_RATE", &H24E + &H800, 0, &H10)
        Public L1_CMD_VOUT_TRIM As New stRegisterList("VOUT_TRIM", &H244 + &H800, 0, &H10)
        Public L1_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("VOUT_UV_FAULT_LIMIT", &H288 + &H800, 0, &H10)
        Public L1_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("VOUT_UV_FAULT_RESPONSE", &H28A + &H800, &H8, 8)
        Public L1_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("VOUT_UV_WARN_LIMIT", &H286 + &H800, 0, &H10)
        ''' <summary>
        ''' WRITE_PROTECT resolves to &amp;H220 + &amp;H800 = &amp;HA20 and takes only the high
        ''' byte, like its loop-0 twin at &amp;H620. The low byte of both words is claimed by no
        ''' entry.
        ''' </summary>
        Public L1_CMD_WRITE_PROTECT As New stRegisterList("WRITE_PROTECT", &H220 + &H800, &H8, 8)


    End Class

End Module
