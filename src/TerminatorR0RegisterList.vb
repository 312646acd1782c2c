''' <summary>
''' Module members are implicitly Shared, so TerminatorR0 is one instance for the whole program.
''' Every form that reads a range or a field sees the same values, and any change one form makes is
''' seen by all the others.
''' </summary>
Module TerminatorR0RegisterList
    ''' <summary>
    ''' This instance is built before the module is first used. Its field initializers then run top
    ''' to bottom in declaration order, and ConversionRegisterList at the end of the class depends
    ''' on that order.
    ''' </summary>
    Public TerminatorR0 As New TerminatorR0RegisterClass


    ''' <summary>
    ''' Holds the block ranges as byte offsets and one stRegisterList per register field. Each field
    ''' is constructed as (name, offset, bitpos, width), the same order as the trailing comments.
    ''' Every offset here is even and every field has bitpos + width &lt;= 16, so each field sits
    ''' inside one 16-bit word, and its bits in that word are ((1 &lt;&lt; width) - 1) &lt;&lt;
    ''' bitpos.
    ''' </summary>
    Public Class TerminatorR0RegisterClass
        ' Note: These numbers are used by the Bit Utility forms (read/write by bits)
        Public ComCnfgStart As Integer = 0          ' 0x0000
        ''' <summary>
        ''' Start and End are inclusive byte offsets. Each End is odd because it names the high byte
        ''' of the last 16-bit word in the block, so a block holds (End - Start + 1) / 2 words: 0..3
        ''' gives 2 words, the ones at &amp;H0 and &amp;H2.
        ''' </summary>
        Public ComCnfgEnd As Integer = 3            ' 0x0003
        ''' <summary>
        ''' 8..31 is 12 words, &amp;H8 through &amp;H1E. Bytes 4..7 fall in no common range, and no
        ''' field declared here sits at &amp;H4 or &amp;H6.
        ''' </summary>
        Public ComTrimStart As Integer = 8          ' 0x0008
        Public ComTrimEnd As Integer = 31           ' 0x001F
        ''' <summary>
        ''' 32..93 is 31 words, &amp;H20 through &amp;H5C. Every common field in
        ''' ConversionRegisterList comes from this range or the Cnfg range.
        ''' </summary>
        Public ComUserStart As Integer = 32         ' 0x0020
        Public ComUserEnd As Integer = 93           ' 0x005D
        ''' <summary>
        ''' 96..127 is 16 words, &amp;H60 through &amp;H7E. Bytes 94..95 (&amp;H5E) lie between User
        ''' and RO, and no field here is declared at that offset.
        ''' </summary>
        Public ComROStart As Integer = 96           ' 0x0060
        Public ComROEnd As Integer = 127            ' 0x007F
        ''' <summary>
        ''' 128..169 is 21 words, &amp;H80 through &amp;HA8. The last word is the one FPGA_RW_10
        ''' uses.
        ''' </summary>
        Public ComRWStart As Integer = 128          ' 0x0080
        Public ComRWEnd As Integer = 169            ' 0x00A9
        ''' <summary>
        ''' 238..253 is 8 words, &amp;HEE through &amp;HFC. Offsets 170..237 belong to no common
        ''' range, and no field here is declared there.
        ''' </summary>
        Public ComUserROStart As Integer = 238      ' 0x00EE
        Public ComUserROEnd As Integer = 253        ' 0x00FD

        ''' <summary>
        ''' The Loop ranges have the same layout as the L0 ranges below, but 1024 (&amp;H400) lower:
        ''' LoopUserStart 32 + 1024 = 1056 = L0_UserStart. Loop-0 fields in this class use the
        ''' absolute L0 offsets. Sizes are Trim 3 words, User 20, RO 6 and RW 3.
        ''' </summary>
        Public LoopTrimStart As Integer = 0         ' 0x0000
        Public LoopTrimEnd As Integer = 5           ' 0x0005
        Public LoopUserStart As Integer = 32        ' 0x0020
        Public LoopUserEnd As Integer = 71          ' 0x0047
        Public LoopROStart As Integer = 96          ' 0x0060
        Public LoopROEnd As Integer = 107           ' 0x006B
        Public LoopRWStart As Integer = 128         ' 0x0080
        Public LoopRWEnd As Integer = 133           ' 0x0085

        ''' <summary>
        ''' Loop-0 trim words &amp;H400, &amp;H402 and &amp;H404. The L0_D2A_* trims and
        ''' L0_VADC_OFFSET_TRIM fall here, and none of them is in ConversionRegisterList.
        ''' </summary>
        Public L0_TrimStart As Integer = 1024       ' 0x0400
        Public L0_TrimEnd As Integer = 1029         ' 0x0405
        ''' <summary>
        ''' &amp;H420..&amp;H446. The Loop 0 fields with offsets in this span are the loop-0
        ''' register entries of ConversionRegisterList.
        ''' </summary>
        Public L0_UserStart As Integer = 1056       ' 0x0420
        Public L0_UserEnd As Integer = 1095         ' 0x0447
        ''' <summary>
        ''' &amp;H460..&amp;H46A, holding status fields such as L0_FAIL_CODE_STICKY,
        ''' L0_OUTPUT_CURRENT and L0_VID_DECODE.
        ''' </summary>
        Public L0_ROStart As Integer = 1120         ' 0x0460
        Public L0_ROEnd As Integer = 1131           ' 0x046B
        ''' <summary>
        ''' &amp;H480..&amp;H484, holding control fields such as L0_CLEAR_STICKY_CODES,
        ''' L0_VID_DIRECT_VALUE and L0_FORCE_PW.
        ''' </summary>
        Public L0_RWStart As Integer = 1152         ' 0x0480
        Public L0_RWEnd As Integer = 1157           ' 0x0485

        ' New Register list for TerminatorR0
        Public DELAY_OCP As New stRegisterList("delay_ocp", &H2A, 9, 1)                 ' Filename: delay_ocp_reg.tp, offset:   42, bitpos:  9, Bit Width:  1
        ''' <summary>
        ''' Word &amp;H28 is shared by three fields: PHASE_REF_CODE_OFFSET at bits 2..7 (mask
        ''' &amp;HFC), ZC_BYPASS at bit 8 (&amp;H100) and this one at bits 9..15 (&amp;H7F &lt;&lt;
        ''' 9 = &amp;HFE00). Together they cover &amp;HFFFC, leaving bits 0 and 1 to no field here.
        ''' A value of 5 in this field contributes &amp;HA00 to the word and reads back as (word And
        ''' &amp;HFE00) &gt;&gt; 9.
        ''' </summary>
        Public DEAD_TIME1 As New stRegisterList("dead_time1", &H28, 9, 7)               ' Filename: dead_time_reg.tp, offset:   40, bitpos:  9, Bit Width:  7  
        ''' <summary>
        ''' Word &amp;H38 carries DEAD_TIME2 at bits 2..7 and Q3_EXTENSION at bits 10..15. Bits 0,
        ''' 1, 8 and 9 belong to no field here.
        ''' </summary>
        Public DEAD_TIME2 As New stRegisterList("dead_time2", &H38, 2, 6)               ' Filename: dead_time_reg.tp, offset:   56, bitpos:  2, Bit Width:  6  
        ''' <summary>
        ''' Word &amp;H36 is filled completely: MAX_OFF_TIME at bits 0..7, the two Q2 edge bits at 8
        ''' and 9, and MIN_OFF_TIME at bits 10..15.
        ''' </summary>
        Public DELAY_Q2_NEGEDGE As New stRegisterList("delay_q2_negedge", &H36, 8, 1)   ' Filename: ir_q2_falling_edge_delay_reg.tp, offset:   54, bitpos:  8, Bit Width:  1  (IR_Q2_FALLING_EDGE_DELAY)
        Public DELAY_Q2_POSEDGE As New stRegisterList("delay_q2_posedge", &H36, 9, 1)   ' Filename: ir_q2_rising_edge_delay_reg.tp, offset:   54, bitpos:  9, Bit Width:  1 
        ''' <summary>
        ''' Word &amp;H24 is filled completely: SVID_PWR_IN_MAX 0..7, LOOP_1_READ_IOUT_SCALE 8,
        ''' LOOP_2_PHASE_ACTIVE_PS1 9, LOOP_2_PHASE_ACTIVE_MAX 10..11, LOOP_1_PHASE_ACTIVE_PS1 12
        ''' and this field 13..15. Because the word is shared, changing one field must keep the
        ''' other bits of the word.
        ''' </summary>
        Public LOOP_1_PHASE_ACTIVE_MAX As New stRegisterList("loop_1_phase_active_max", &H24, 13, 3)    ' Filename: loop_1_phase_active_max_reg.tp, offset:   36, Bitpos: 13, Bit Width:  3  
        ''' <summary>
        ''' The trim fields that match the phase-active maximums sit in trim word &amp;H18 with the
        ''' same widths: 3 bits for loop 1 and 2 bits for loop 2. &amp;H18 is filled completely:
        ''' GPR_TRIM_0 0..1, the loop-2 trim 2..3, DISABLE_PMBUS 4, this field 5..7 and
        ''' PRODUCT_ID_TRIM 8..15.
        ''' </summary>
        Public LOOP_1_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_1_phase_active_max_trim", &H18, 5, 3)    ' Filename: loop_1_phase_active_max_trim_reg.tp, offset:   24, bitpos:  5, Bit Width:  3
        Public MIN_OFF_TIME As New stRegisterList("min_off_time", &H36, 10, 6)          ' Filename: ir_min_off_time_reg.tp, offset:   54, bitpos: 10, Bit Width:  6  (IR_MIN_OFF_TIME)
        ''' <summary>
        ''' The four sync-adjust fields are 7 bits each, at bits 1 and 9 of &amp;H50 and &amp;H52.
        ''' Phase n sits at offset &amp;H50 + 2 × (n \ 2) with bitpos 1 + 8 × (n Mod 2), so P3 gives
        ''' &amp;H52, bit 9. Bits 0 and 8 of both words belong to no field here.
        ''' </summary>
        Public P0_SYNC_ADJ As New stRegisterList("p0_sync_adj", &H50, 1, 7)             ' Filename: p_0_sync_adj_reg.tp, offset:   80, bitpos:  1, Bit Width:  7  
        Public P1_SYNC_ADJ As New stRegisterList("p1_sync_adj", &H50, 9, 7)             ' Filename: p_1_sync_adj_reg.tp, offset:   80, bitpos:  9, Bit Width:  7 
        Public P2_SYNC_ADJ As New stRegisterList("p2_sync_adj", &H52, 1, 7)             ' Filename: p_2_sync_adj_reg.tp, offset:   82, bitpos:  1, Bit Width:  7 
        Public P3_SYNC_ADJ As New stRegisterList("p3_sync_adj", &H52, 9, 7)             ' Filename: p_3_sync_adj_reg.tp, offset:   82, bitpos:  9, Bit Width:  7 
        Public PHASE_REF_CODE_OFFSET As New stRegisterList("phase_ref_code_offset", &H28, 2, 6)    ' Filename: phase_ref_code_offset_reg.tp, offset:   40, bitpos:  2, Bit Width:  6 
        Public Q3_EXTENSION As New stRegisterList("q3_extension", &H38, 10, 6)          ' Filename: q3_extension_reg.tp, offset:   56, bitpos: 10, Bit Width:  6 
        ''' <summary>
        ''' Word &amp;H82 is filled completely: the two SVID pull-up bits 0 and 1, VCC_LPS_DISABLE
        ''' 2, OSC_TRIM_EN 3, REF_CLOCK_EN 4, this bit 5, IS_INPUT_NULL 6, PHASE_GATE 7 and
        ''' NVM_TEST_SLP_MR 8..15. The word lies in the RW range, so none of these fields is in
        ''' ConversionRegisterList.
        ''' </summary>
        Public TEST_RST_IS_NULL As New stRegisterList("test_rst_is_null", &H82, 5, 1)                   ' Filename: test_rst_is_null_reg.tp, offset:  130, bitpos:  5, Bit Width:  1
        Public USE_MEAS_PERIOD As New stRegisterList("use_meas_period", &H30, 8, 1)     ' Filename: use_meas_period_reg.tp, offset:   48, bitpos:  8, Bit Width:  1
        Public ZC_BYPASS As New stRegisterList("zc_bypass", &H28, 8, 1)                 ' Filename: zc_bypass_reg.tp, offset:   40, bitpos:  8, Bit Width:  1 
        ''' <summary>
        ''' Word &amp;H40 holds D2P_ID_GPIO_OE_B 0, D2P_ID_GPIO 1, the two 3 MHz filter bits 2 and
        ''' 3, this bit 4, AUTO_LOW_POWER_EN 5, DISABLE_OUTPUT 6..7, EN_DELAY_MODE 9..11 and
        ''' EN_DELAY_TIME 13..15. Bits 8 and 12 belong to no field here.
        ''' </summary>
        Public D2A_SWCAP_REG_FREQ_SEL As New stRegisterList("d2a_swcap_reg_freq_sel", &H40, 4, 1)       ' Filename: d2a_frequency_mode_swcap_reg.tp, offset:   64, bitpos:  4, Bit Width:  1
        Public DISABLE_OUTPUT As New stRegisterList("disable_output", &H40, 6, 2)       ' Filename: disable_output_reg.tp, offset:   64, bitpos:  6, Bit Width:  2
        ''' <summary>
        ''' Word &amp;H58 is filled completely: this bit 0, the I2C deglitch bits 1 and 2,
        ''' I2C_USE_ADDR_OFFSET 3, the I2C hold bits 4 and 5, and PACKAGE_CONFIG 6..15.
        ''' </summary>
        Public FAULT_PIN_POLARITY As New stRegisterList("fault_pin_polarity", &H58, 0, 1)   ' Filename: ir_fault_pin_polarity_reg.tp, offset:   88, bitpos:  0, Bit Width:  1  (IR_FAULT_PIN_POLARITY)
        Public LOOP_1_PHASE_ACTIVE_PS1 As New stRegisterList("loop_1_phase_active_ps1", &H24, 12, 1)    ' Filename: loop_1_exit_ps1_lat_reg.tp, offset:   36, bitpos: 12, Bit Width:  1
        Public D2P_ENABLE_LVT_THRESH As New stRegisterList("d2p_enable_lvt_thresh", &H48, 0, 1)         ' Filename: ir_d2p_en_n_vdetl_reg.tp, offset:   72, bitpos:  0, Bit Width:  1  (IR_D2P_EN_N_VDETL)
        Public LOOP_2_PHASE_ACTIVE_MAX As New stRegisterList("loop_2_phase_active_max", &H24, 10, 2)    ' Filename: loop_2_phase_active_max_reg.tp, offset:   36, bitpos: 10, Bit Width:  2 
        Public LOOP_2_PHASE_ACTIVE_PS1 As New stRegisterList("loop_2_phase_active_ps1", &H24, 9, 1)     ' Filename: loop_2_exit_ps1_lat_reg.tp, offset:   36, bitpos:  9, Bit Width:  1 
        Public D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH As New stRegisterList("d2p_imon_smb_alert_catflt_lvt_thresh", &H46, 8, 1)  ' Filename: ir_d2p_clr_imon_smb_alert_catflt_vdetl_reg.tp, offset:   70, bitpos:  8, Bit Width:  1  (IR_D2P_CLR_IMON_SMB_ALERT_CATFLT_VDETL)
        Public POR_SLEEP_MODE_EN As New stRegisterList("por_sleep_mode_en", &H22, 12, 1)        ' Filename: ir_por_sleep_mode_en_reg.tp, offset:   34, bitpos: 12, Bit Width:  1 
        ''' <summary>
        ''' Word &amp;H90 interleaves two sets of 1-bit fields and uses all 16 bits.
        ''' D2A_ISNS_HSA_PD_INPUTn sits at bit 8 - n (n = 1..8), and D2A_ISNS_AFE_PD_INPUTn sits at
        ''' bit 15 - n (n = 0..7). For example, HSA input 3 is bit 5 and AFE input 3 is bit 12. The
        ''' trailing filenames number the HSA bits by bit position, not by input.
        ''' </summary>
        Public D2A_ISNS_HSA_PD_INPUT1 As New stRegisterList("d2a_isns_hsa_pd_input1", &H90, 7, 1)           ' Filename: d2a_hsa_pd_bit7_reg.tp, offset:  144, bitpos:  7, Bit Width:  1
        Public D2A_ISNS_AFE_PD_INPUT0 As New stRegisterList("d2a_isns_afe_pd_input0", &H90, 15, 1)          ' Filename: d2a_isns_afe_pd_input0_reg.tp, offset:  144, bitpos: 15, Bit Width:  1 
        Public D2A_ISNS_HSA_PD_INPUT2 As New stRegisterList("d2a_isns_hsa_pd_input2", &H90, 6, 1)           ' Filename: d2a_hsa_pd_bit6_reg.tp, offset:  144, bitpos:  6, Bit Width:  1
        Public D2A_ISNS_AFE_PD_INPUT1 As New stRegisterList("d2a_isns_afe_pd_input1", &H90, 14, 1)          ' Filename: d2a_isns_afe_pd_input1_reg.tp, offset:  144, bitpos: 14, Bit Width:  1 
        Public D2A_ISNS_HSA_PD_INPUT3 As New stRegisterList("d2a_isns_hsa_pd_input3", &H90, 5, 1)           ' Filename: d2a_hsa_pd_bit5_reg.tp, offset:  144, bitpos:  5, Bit Width:  1
        Public D2A_ISNS_AFE_PD_INPUT2 As New stRegisterList("d2a_isns_afe_pd_input2", &H90, 13, 1)          ' Filename: d2a_isns_afe_pd_input2_reg.tp, offset:  144, bitpos: 13, Bit Width:  1 
        Public D2A_ISNS_HSA_PD_INPUT4 As New stRegisterList("d2a_isns_hsa_pd_input4", &H90, 4, 1)           ' Filename: d2a_hsa_pd_bit4_reg.tp, offset:  144, bitpos:  4, Bit Width:  1
        Public D2A_ISNS_AFE_PD_INPUT3 As New stRegisterList("d2a_isns_afe_pd_input3", &H90, 12, 1)          ' Filename: d2a_isns_afe_pd_input3_reg.tp, offset:  144, bitpos: 12, Bit Width:  1 
        Public D2A_ISNS_HSA_PD_INPUT5 As New stRegisterList("d2a_isns_hsa_pd_input5", &H90, 3, 1)           ' Filename: d2a_hsa_pd_bit3_reg.tp, offset:  144, bitpos:  3, Bit Width:  1
        Public D2A_ISNS_AFE_PD_INPUT4 As New stRegisterList("d2a_isns_afe_pd_input4", &H90, 11, 1)          ' Filename: d2a_isns_afe_pd_input4_reg.tp, offset:  144, bitpos: 11, Bit Width:  1 
        Public D2A_ISNS_HSA_PD_INPUT6 As New stRegisterList("d2a_isns_hsa_pd_input6", &H90, 2, 1)           ' Filename: d2a_hsa_pd_bit2_reg.tp, offset:  144, bitpos:  2, Bit Width:  1
        Public D2A_ISNS_AFE_PD_INPUT5 As New stRegisterList("d2a_isns_afe_pd_input5", &H90, 10, 1)          ' Filename: d2a_isns_afe_pd_input5_reg.tp, offset:  144, bitpos: 10, Bit Width:  1 
        Public D2A_ISNS_HSA_PD_INPUT7 As New stRegisterList("d2a_isns_hsa_pd_input7", &H90, 1, 1)           ' Filename: d2a_hsa_pd_bit1_reg.tp, offset:  144, bitpos:  1, Bit Width:  1
        Public D2A_ISNS_AFE_PD_INPUT6 As New stRegisterList("d2a_isns_afe_pd_input6", &H90, 9, 1)          ' Filename: d2a_isns_afe_pd_input6_reg.tp, offset:  144, bitpos:  9, Bit Width:  1 
        Public D2A_ISNS_HSA_PD_INPUT8 As New stRegisterList("d2a_isns_hsa_pd_input8", &H90, 0, 1)           ' Filename: d2a_hsa_pd_bit0_reg.tp, offset:  144, bitpos:  0, Bit Width:  1
        Public D2A_ISNS_AFE_PD_INPUT7 As New stRegisterList("d2a_isns_afe_pd_input7", &H90, 8, 1)          ' Filename: d2a_isns_afe_pd_input7_reg.tp, offset:  144, bitpos:  8, Bit Width:  1 
        Public D2A_ISNS_AFE_EN_3MHZ_FILT As New stRegisterList("d2a_isns_afe_en_3mhz_filt", &H40, 2, 1)           ' Filename: d2a_isns_afe_en_3mhz_filt_reg.tp, offset:   64, bitpos:  2, Bit Width:  1
        Public D2A_ISNS_AFE_EN_3MHZ_FILT_CH6_CH7 As New stRegisterList("d2a_isns_afe_en_3mhz_filt_ch6_ch7", &H40, 3, 1)          ' Filename: d2a_isns_afe_en_3mhz_filt_ch6_ch7_reg.tp, offset:   64, bitpos:  3, Bit Width:  1 
        ''' <summary>
        ''' This field takes bits 6..15 of &amp;H74 (mask &amp;HFFC0), and LATCHED_PROG takes bits
        ''' 0..3 of the same word.
        ''' </summary>
        Public A2D_LSA_OUTPUT_DLY As New stRegisterList("a2d_lsa_output_dly", &H74, 6, 10)              ' Filename: a2d_lsa_output_dly_reg.tp, offset:  116, bitpos:  6, Bit Width: 10  
        Public ANALOG_GPR As New stRegisterList("analog_gpr", &H8C, 0, 8)               ' Filename: analog_gpr_reg.tp, offset:  140, bitpos:  0, Bit Width:  8
        Public ANALOG_MUX_SEL As New stRegisterList("analog_mux_sel", &H88, 5, 2)       ' Filename: analog_mux_sel_reg.tp, offset:  136, bitpos:  5, Bit Width:  2
        Public ANALOG_TB_EN As New stRegisterList("analog_tb_en", &H88, 7, 1)           ' Filename: analog_tb_en_reg.tp, offset:  136, bitpos:  7, Bit Width:  1
        Public ANALOG_TB_SEL As New stRegisterList("analog_tb_sel", &H88, 10, 6)        ' Filename: analog_tb_sel_reg.tp, offset:  136, bitpos: 10, Bit Width:  6 
        ''' <summary>
        ''' A width-16 field at bitpos 0 is the whole word, mask &amp;HFFFF, so &amp;H8A holds only
        ''' this value. The same holds for every width-16 field below.
        ''' </summary>
        Public ANALOG_TEST_CTRL As New stRegisterList("analog_test_ctrl", &H8A, 0, 16)  ' Filename: analog_test_ctrl_reg.tp, offset:  138, bitpos:  0, Bit Width: 16
        ''' <summary>
        ''' Word &amp;HE is filled completely: EN_COMMON_FOOTPRINT 0, this bit 1,
        ''' ISNS_GAIN_TRIM_PHASE_1 2..7, BGAP_OFFSET 8..9 and ISNS_GAIN_TRIM_PHASE_2 10..15.
        ''' </summary>
        Public BGAP_CURVATURE_CORRECTION_DIS As New stRegisterList("bgap_curvature_correction_dis", &HE, 1, 1)  ' Filename: bgap_curvature_corr_dis_reg.tp, offset:   14, bitpos:  1, Bit Width:  1 
        Public BGAP_OFFSET As New stRegisterList("bgap_offset", &HE, 8, 2)              ' Filename: bgap_offset_reg.tp, offset:   14, bitpos:  8, Bit Width:  2
        Public BGAP_TS As New stRegisterList("bgap_ts", &H12, 0, 4)                     ' Filename: bgap_ts_reg.tp, offset:   18, bitpos:  0, Bit Width:  4
        Public CHIP_ENABLES_EFF As New stRegisterList("chip_enables_eff", &H6E, 2, 2)   ' Filename: chip_enables_eff_reg.tp, offset:  110, bitpos:  2, Bit Width:  2
        Public CHIP_ENABLES_PIN As New stRegisterList("chip_enables_pin", &H6E, 4, 2)   ' Filename: chip_enables_pin_reg.tp, offset:  110, bitpos:  4, Bit Width:  2
        ''' <summary>
        ''' Word &amp;H2 holds CNFG_NVM_ID_EN 8..11, this field 12..13 and the two single
        ''' manufacturer-enable bits 14 and 15. Bits 0..7 belong to no field here.
        ''' </summary>
        Public CNFG_GPR_0 As New stRegisterList("cnfg_gpr_0", &H2, 12, 2)               ' Filename: cnfg_gpr_0_reg.tp, offset:    2, bitpos: 12, Bit Width:  2
        Public CNFG_MFR_EN_TORRITIX As New stRegisterList("cnfg_mfr_en_torritix", &H2, 15, 1)   ' Filename: cnfg_mfr_en_torritix_reg.tp, offset:    2, bitpos: 15, Bit Width:  1
        Public CNFG_MFR_EN_HP As New stRegisterList("cnfg_mfr_en_hp", &H2, 14, 1)       ' Filename: cnfg_mfr_en_hp_reg.tp, offset:    2, bitpos: 14, Bit Width:  1
        Public CNFG_NVM_ID_EN As New stRegisterList("cnfg_nvm_id_en", &H2, 8, 4)        ' Filename: cnfg_nvm_id_en_reg.tp, offset:    2, bitpos:  8, Bit Width:  4
        ''' <summary>
        ''' Word &amp;H0 holds this field at 4..7 and the two TSEN select modes at 8..9 and 10..11.
        ''' Together with &amp;H2 it makes up the whole Cnfg range (0..3), and every field in those
        ''' two words is in ConversionRegisterList.
        ''' </summary>
        Public CNFG_NVM_PROG_MAX As New stRegisterList("cnfg_nvm_prog_max", &H0, 4, 4)  ' Filename: cnfg_nvm_prog_max.tp, offset:    0, bitpos:  4, Bit Width:  4
        ''' <summary>
        ''' At &amp;H1E this password word lies in the Trim range, not the Cnfg range, and it is not
        ''' in ConversionRegisterList. TRIM_PASSWORD at &amp;H1C is the same. USER_PASSWORD at
        ''' &amp;H5C is in the User range and is in the list.
        ''' </summary>
        Public CNFG_PASSWORD As New stRegisterList("cnfg_password", &H1E, 0, 16)        ' Filename: cnfg_password_reg.tp, offset:   30, bitpos:  0, Bit Width: 16
        ''' <summary>
        ''' Word &amp;H60 in the RO range packs the NVM and password flags: the three *_PASSWORD_SET
        ''' bits at 1..3, RO_SALERT 4..5, NVM_ARRAY_CLEAN_FAIL 6, NVM_READ_NO_IMAGE 7,
        ''' NVM_PROG_INVALID_IMAGE 8, NVM_PROG_FAIL_FLAG 9, NVM_CRC_ERR 10..12, and the user, trim
        ''' and cnfg loaded bits at 13..15. Bit 0 belongs to no field here.
        ''' </summary>
        Public CNFG_PASSWORD_SET As New stRegisterList("cnfg_password_set", &H60, 2, 1) ' Filename: cnfg_password_set_reg.tp, offset:   96, bitpos:  2, Bit Width:  1
        Public CNFG_TSEN_SEL_MODE_TSEN1 As New stRegisterList("cnfg_tsen_sel_mode_tsen1", &H0, 8, 2)    ' Filename: cnfg_tsen_sel_mode_tsen1.tp, offset:    0, bitpos:  8, Bit Width:  2
        Public CNFG_TSEN_SEL_MODE_TSEN2 As New stRegisterList("cnfg_tsen_sel_mode_tsen2", &H0, 10, 2)   ' Filename: cnfg_tsen_sel_mode_tsen2.tp, offset:    0, bitpos: 10, Bit Width:  2
        Public D2A_IMON_VDAC_GAIN_TRIM As New stRegisterList("d2a_imon_vdac_gain_trim", &HC, 0, 8)               ' Filename: d2a_imon_vdac_gain_trim_reg.tp, offset:   12, bitpos:  0, Bit Width:  8
        Public D2A_IMON_VDAC_IN_TRIM_RANGE_EN As New stRegisterList("d2a_imon_vdac_in_trim_range_en", &H10, 1, 1) ' Filename: d2a_imon_vdac_in_trim_range_en_reg.tp, offset:   16, bitpos:  1, Bit Width:  1 
        Public D2A_IMON_VDAC_OFFSET_TRIM As New stRegisterList("d2a_imon_vdac_offset_trim", &HC, 8, 8)           ' Filename: d2a_imon_vdac_offset_trim_reg.tp, offset:   12, bitpos:  8, Bit Width:  8
        Public D2A_IRS_1P8_TARGET As New stRegisterList("d2a_irs_1p8_target", &H10, 8, 2)               ' Filename: d2a_irs_1p8_target_reg.tp, offset:   16, bitpos:  8, Bit Width:  2
        Public D2A_IRS_DIG_TARGET_VOLTAGE As New stRegisterList("d2a_irs_dig_target_voltage", &H14, 0, 1)  ' Filename: d2a_irs_dig_target_voltage_reg.tp, offset:   20, bitpos:  0, Bit Width:  1 
        Public D2A_SWCAP_REG_TRIM As New stRegisterList("d2a_swcap_reg_trim", &H14, 1, 3)                 ' Filename: d2a_swcap_reg_trim_reg.tp, offset:   20, bitpos:  1, Bit Width:  3 
        Public D2P_SMB_ALERT_RESET_LVT_THRESH As New stRegisterList("d2p_smb_alert_reset_lvt_thresh", &H46, 9, 1)   ' Filename: ir_d2p_clr_smb_alert_reset_vdetl_reg.tp, offset:   70, bitpos:  9, Bit Width:  1
        Public DFT_ATPG_DATA_SEL As New stRegisterList("dft_atpg_data_sel", &H88, 2, 2)                   ' Filename: dft_atpg_data_sel_reg.tp, offset:  136, bitpos:  2, Bit Width:  2
        Public DFT_MODE As New stRegisterList("dft_mode", &H86, 0, 4)                   ' Filename: dft_mode_reg.tp, offset:  134, bitpos:  0, Bit Width:  4
        Public DFT_VALUE As New stRegisterList("dft_value", &H86, 4, 1)                 ' Filename: dft_value_reg.tp, offset:  134, bitpos:  4, Bit Width:  1
        Public DISABLE_PMBUS As New stRegisterList("disable_pmbus", &H18, 4, 1)         ' Filename: disable_pmbus_reg.tp, offset:   24, bitpos:  4, Bit Width:  1
        ''' <summary>
        ''' Word &amp;H62 is filled completely: this bit 0, INIT_MEASURE_EN 1, NVM_USER_IMAGE_SEL
        ''' 2..7, NVM_PTR_TRIM 8..10 and NVM_PTR_CNFG 11..15.
        ''' </summary>
        Public DRIVER_NOT_READY As New stRegisterList("driver_not_ready", &H62, 0, 1)   ' Filename: driver_not_ready_reg.tp, offset:   98, bitpos:  0, Bit Width:  1 (IR_DRIVER_NOT_READY)
        Public DTB_CLK_SEL As New stRegisterList("dtb_clk_sel", &H88, 8, 2)             ' Filename: dtb_clk_sel_reg.tp, offset:  136, bitpos:  8, Bit Width:  2
        Public DTB_DATA_OUT As New stRegisterList("dtb_data_out", &H70, 0, 8)           ' Filename: dtb_data_out_reg.tp, offset:  112, bitpos:  0, Bit Width:  8
        Public DTB_DATA_SEL As New stRegisterList("dtb_data_sel", &H8C, 9, 7)           ' Filename: dtb_data_sel_reg.tp, offset:  140, bitpos:  9, Bit Width:  7
        Public DTB_ENABLE As New stRegisterList("dtb_enable", &H8C, 8, 1)               ' Filename: dtb_enable_reg.tp, offset:  140, bitpos:  8, Bit Width:  1
        Public EN_COMMON_FOOTPRINT As New stRegisterList("en_common_footprint", &HE, 0, 1)      ' Filename: en_common_footprint_reg.tp, offset:   14, bitpos:  0, Bit Width:  1 
        Public FILT_PERIOD As New stRegisterList("filt_period", &H7A, 0, 9)             ' Filename: filt_period_reg.tp, offset:  122, bitpos:  0, Bit Width:  9
        Public FORCE_COMP_EN As New stRegisterList("force_comp_en", &H84, 14, 1)        ' Filename: force_comp_en_reg.tp, offset:  132, bitpos: 14, Bit Width:  1
        Public FORCE_INITIAL_MEASURE As New stRegisterList("force_initial_measure", &H84, 11, 1)        ' Filename: force_initial_measure_reg.tp, offset:  132, bitpos: 11, Bit Width:  1
        Public FORCE_INITIAL_MUX As New stRegisterList("force_initial_mux", &H84, 12, 1)        ' Filename: force_initial_mux_reg.tp, offset:  132, bitpos: 12, Bit Width:  1
        ''' <summary>
        ''' Word &amp;H80 mixes control bits: VIN_IIN_SEL 0, PI_IIN_DTB_SEL 1..3, VIN_UVP_EN 4,
        ''' TRIM_CLOCK_EN 5, IDDQ_MODE_EN 6, GPR_RW_0 8..9, the two FORCE_NVM_*_LOADED bits 10 and
        ''' 11, PREVENT_NVM_READ 12, TEST_IN_PROGRESS 13, SCAN_MODE_EN 14 and SOFT_RESET 15. Bit 7
        ''' belongs to no field here.
        ''' </summary>
        Public FORCE_NVM_TRIM_LOADED As New stRegisterList("force_nvm_trim_loaded", &H80, 11, 1)        ' Filename: force_nvm_trim_loaded_reg.tp, offset:  128, bitpos: 11, Bit Width:  1
        Public FORCE_NVM_USER_LOADED As New stRegisterList("force_nvm_user_loaded", &H80, 10, 1)        ' Filename: force_nvm_user_loaded_reg.tp, offset:  128, bitpos: 10, Bit Width:  1
        Public FORCE_OVP_UVPB As New stRegisterList("force_ovp_uvpb", &H84, 13, 1)      ' Filename: force_ovp_uvpb_reg.tp, offset:  132, bitpos: 13, Bit Width:  1
        Public FORCE_VBOOT As New stRegisterList("force_vboot", &H84, 15, 1)            ' Filename: force_vboot_reg.tp, offset:  132, bitpos: 15, Bit Width:  1
        Public FPGA_RO As New stRegisterList("fpga_ro", &H70, 8, 8)                    ' Filename: fpga_ro_reg.tp, offset:  112, bitpos:  8, Bit Width:  8
        Public FPGA_RO_SEL As New stRegisterList("fpga_ro_sel", &H94, 0, 3)             ' Filename: fpga_ro_sel_reg.tp, offset:  148, bitpos:  0, Bit Width:  3
        Public GPR_RO_CUSTOMER As New stRegisterList("gpr_ro_customer", &HFA, 0, 16)   ' Filename: gpr_ro_customer_reg.tp, offset:  250, bitpos:  0, Bit Width: 16
        ''' <summary>
        ''' Words &amp;HF0..&amp;HF6 each hold GPR_RO_USR_n in bits 0..2 and SVID_CMD_LOG_n in bits
        ''' 3..15, for n = 0..3, at offset &amp;HF0 + 2 × n (n = 2 gives &amp;HF4). &amp;HF8 splits
        ''' differently, into GPR_RO_USR_4 in the low byte and SVID_DBG_BYTE_IN in the high byte.
        ''' </summary>
        Public GPR_RO_USR_0 As New stRegisterList("gpr_ro_usr_0", &HF0, 0, 3)          ' Filename: gpr_ro_reg.tp, offset:  240, bitpos:  0, Bit Width:  3
        Public GPR_RO_USR_1 As New stRegisterList("gpr_ro_usr_1", &HF2, 0, 3)          ' Filename: gpr_ro_reg.tp, offset:  242, bitpos:  0, Bit Width:  3
        Public GPR_RO_USR_2 As New stRegisterList("gpr_ro_usr_2", &HF4, 0, 3)          ' Filename: gpr_ro_reg.tp, offset:  244, bitpos:  0, Bit Width:  3
        Public GPR_RO_USR_3 As New stRegisterList("gpr_ro_usr_3", &HF6, 0, 3)          ' Filename: gpr_ro_reg.tp, offset:  246, bitpos:  0, Bit Width:  3
        Public GPR_RO_USR_4 As New stRegisterList("gpr_ro_usr_4", &HF8, 0, 8)          ' Filename: gpr_ro_reg.tp, offset:  248, bitpos:  0, Bit Width:  8
        Public GPR_RW_0 As New stRegisterList("gpr_rw_0", &H80, 8, 2)                  ' Filename: gpr_rw_0_reg.tp, offset:  128, bitpos:  8, Bit Width:  2
        Public GPR_RW_1 As New stRegisterList("gpr_rw_1", &H94, 8, 1)                  ' Filename: gpr_rw_1_reg.tp, offset:  148, bitpos:  8, Bit Width:  1
        Public GPR_TRIM_0 As New stRegisterList("gpr_trim_0", &H18, 0, 2)              ' Filename: gpr_trim_0_reg.tp, offset:   24, bitpos:  0, Bit Width:  2
        Public GPR_USR_0 As New stRegisterList("gpr_usr_0", &H2C, 8, 3)                ' Filename: gpr_usr_0_reg.tp, offset:   44, bitpos:  8, Bit Width:  3
        Public IDDQ_MODE_EN As New stRegisterList("iddq_mode_en", &H80, 6, 1)           ' Filename: iddq_mode_en_reg.tp, offset:  128, bitpos:  6, Bit Width:  1
        Public IMON_DAC_DIRECT As New stRegisterList("imon_dac_direct", &H86, 6, 1)     ' Filename: imon_dac_direct_reg.tp, offset:  134, bitpos:  6, Bit Width:  1
        Public INIT_MEASURE_EN As New stRegisterList("init_measure_en", &H62, 1, 1)     ' Filename: init_measure_en_reg.tp, offset:   98, bitpos:  1, Bit Width:  1
        Public IR_DEBUG_LOCK As New stRegisterList("ir_debug_lock", &H94, 14, 1)        ' Filename: ir_debug_lock.tp, offset:  148, bitpos: 14, Bit Width:  1
        Public IS_INPUT_NULL As New stRegisterList("is_input_null", &H82, 6, 1)         ' Filename: is_input_null_reg.tp, offset:  130, bitpos:  6, Bit Width:  1
        ''' <summary>
        ''' Phases 1..4 sit at bits 2 and 10 of &amp;HE and &amp;H10. Phases 5..8 sit at bits 4 and
        ''' 10 of &amp;H12 and &amp;H14, because the low four bits of those words carry BGAP_TS, or
        ''' D2A_IRS_DIG_TARGET_VOLTAGE plus D2A_SWCAP_REG_TRIM.
        ''' </summary>
        Public ISNS_GAIN_TRIM_PHASE_1 As New stRegisterList("isns_gain_trim_phase_1", &HE, 2, 6)        ' Filename: isns_gain_trim_phase_1_reg.tp, offset:   14, bitpos:  2, Bit Width:  6
        Public ISNS_GAIN_TRIM_PHASE_2 As New stRegisterList("isns_gain_trim_phase_2", &HE, 10, 6)       ' Filename: isns_gain_trim_phase_2_reg.tp, offset:   14, bitpos: 10, Bit Width:  6
        Public ISNS_GAIN_TRIM_PHASE_3 As New stRegisterList("isns_gain_trim_phase_3", &H10, 2, 6)       ' Filename: isns_gain_trim_phase_3_reg.tp, offset:   16, bitpos:  2, Bit Width:  6
        Public ISNS_GAIN_TRIM_PHASE_4 As New stRegisterList("isns_gain_trim_phase_4", &H10, 10, 6)      ' Filename: isns_gain_trim_phase_4_reg.tp, offset:   16, bitpos: 10, Bit Width:  6
        Public ISNS_GAIN_TRIM_PHASE_5 As New stRegisterList("isns_gain_trim_phase_5", &H12, 4, 6)       ' Filename: isns_gain_trim_phase_5_reg.tp, offset:   18, bitpos:  4, Bit Width:  6
        Public ISNS_GAIN_TRIM_PHASE_6 As New stRegisterList("isns_gain_trim_phase_6", &H12, 10, 6)      ' Filename: isns_gain_trim_phase_6_reg.tp, offset:   18, bitpos: 10, Bit Width:  6
        Public ISNS_GAIN_TRIM_PHASE_7 As New stRegisterList("isns_gain_trim_phase_7", &H14, 4, 6)       ' Filename: isns_gain_trim_phase_7_reg.tp, offset:   20, bitpos:  4, Bit Width:  6
        Public ISNS_GAIN_TRIM_PHASE_8 As New stRegisterList("isns_gain_trim_phase_8", &H14, 10, 6)      ' Filename: isns_gain_trim_phase_8_reg.tp, offset:   20, bitpos: 10, Bit Width:  6
        Public LATCHED_ID As New stRegisterList("latched_id", &H78, 3, 2)               ' Filename: latched_id_reg.tp, offset:  120, bitpos:  3, Bit Width:  2
        Public LATCHED_PROG As New stRegisterList("latched_prog", &H74, 0, 4)           ' Filename: latched_prog_reg.tp, offset:  116, bitpos:  0, Bit Width:  4 
        Public LOOP_2_PHASE_ACTIVE_MAX_TRIM As New stRegisterList("loop_2_phase_active_max_trim", &H18, 2, 2)    ' Filename: loop_2_phase_active_max_trim_reg.tp, offset:   24, bitpos:  2, Bit Width:  2
        Public MADC_TEST_BYPASS As New stRegisterList("madc_test_bypass", &H84, 3, 1)   ' Filename: madc_test_bypass_reg.tp, offset:  132, bitpos:  3, Bit Width:  1
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", &H84, 2, 1)     ' Filename: madc_freeze_reg.tp, offset:  132, bitpos:  2, Bit Width:  1
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", &HA, 0, 8)      ' Filename: misc_adc_offset_reg.tp, offset:   10, bitpos:  0, Bit Width:  8
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", &H84, 4, 4)           ' Filename: madc_sel_reg.tp, offset:  132, bitpos:  4, Bit Width:  4
        Public MISC_ADC_SLOPE_CORR As New stRegisterList("misc_adc_slope_corr", &HA, 8, 8)   ' Filename: misc_adc_slope_corr_reg.tp, offset:   10, bitpos:  8, Bit Width:  8
        ''' <summary>
        ''' This field takes 11 bits at 5..15 of &amp;H7E (mask &amp;HFFE0). VIN1_F at &amp;H78 has
        ''' the same width and position.
        ''' </summary>
        Public MUXED_VIN_IIN As New stRegisterList("muxed_vin_iin", &H7E, 5, 11)        ' Filename: muxed_vin_iin_reg.tp, offset:  126, bitpos:  5, Bit Width: 11
        Public NVM_ARRAY_CLEAN_FAIL As New stRegisterList("nvm_array_clean_fail", &H60, 6, 1)           ' Filename: nvm_array_clean_fail_reg.tp, offset:   96, bitpos:  6, Bit Width:  1
        Public NVM_CALC_CRC As New stRegisterList("nvm_calc_crc", &H68, 8, 8)           ' Filename: nvm_calc_crc_reg.tp, offset:  104, bitpos:  8, Bit Width:  8
        Public NVM_CNFG_LOADED As New stRegisterList("nvm_cnfg_loaded", &H60, 15, 1)    ' Filename: nvm_cnfg_loaded_reg.tp, offset:   96, bitpos: 15, Bit Width:  1
        ''' <summary>
        ''' NVM_COMMAND occupies all of &amp;H96, which is in the RW range.
        ''' </summary>
        Public NVM_COMMAND As New stRegisterList("nvm_command", &H96, 0, 16)            ' Filename: nvm_command_reg.tp, offset:  150, bitpos:  0, Bit Width: 16
        Public NVM_CRC_ERR As New stRegisterList("nvm_crc_err", &H60, 10, 3)            ' Filename: nvm_crc_err_reg.tp, offset:   96, bitpos: 10, Bit Width:  3
        Public NVM_PROG_FAIL_FLAG As New stRegisterList("nvm_prog_fail_flag", &H60, 9, 1)    ' Filename: nvm_prog_fail_flag_reg.tp, offset:   96, bitpos:  9, Bit Width:  1
        Public NVM_PROG_INVALID_IMAGE As New stRegisterList("nvm_prog_invalid_image", &H60, 8, 1)    ' Filename: nvm_prog_invalid_image_reg.tp, offset:   96, bitpos:  8, Bit Width:  1
        Public NVM_PROG_SOAK_CNT As New stRegisterList("nvm_prog_soak_cnt", &H68, 4, 4) ' Filename: nvm_prog_soak_cnt_reg.tp, offset:  104, bitpos:  4, Bit Width:  4
        Public NVM_PTR_CNFG As New stRegisterList("nvm_ptr_cnfg", &H62, 11, 5)          ' Filename: nvm_ptr_cnfg_reg.tp, offset:   98, bitpos: 11, Bit Width:  5
        Public NVM_PTR_TRIM As New stRegisterList("nvm_ptr_trim", &H62, 8, 3)           ' Filename: nvm_ptr_trim_reg.tp, offset:   98, bitpos:  8, Bit Width:  3
        ''' <summary>
        ''' The two halves of the user pointer are separate 16-bit fields. The one named _MSB is at
        ''' the lower offset &amp;H64, and the one named _LSB is at &amp;H66.
        ''' </summary>
        Public NVM_PTR_USER_LSB As New stRegisterList("nvm_ptr_user_lsb", &H66, 0, 16)  ' Filename: nvm_ptr_user_lsb_reg.tp, offset:  102, bitpos:  0, Bit Width: 16
        Public NVM_PTR_USER_MSB As New stRegisterList("nvm_ptr_user_msb", &H64, 0, 16)  ' Filename: nvm_ptr_user_msb_reg.tp, offset:  100, bitpos:  0, Bit Width: 16
        Public NVM_READ_NO_IMAGE As New stRegisterList("nvm_read_no_image", &H60, 7, 1) ' Filename: nvm_read_no_image_reg.tp, offset:   96, bitpos:  7, Bit Width:  1
        ''' <summary>
        ''' This field is the upper byte of &amp;H82. The lower byte holds eight single-bit
        ''' controls.
        ''' </summary>
        Public NVM_TEST_SLP_MR As New stRegisterList("nvm_test_slp_MR", &H82, 8, 8)     ' Filename: nvm_test_slp_MR_reg.tp, offset:  130, bitpos:  8, Bit Width:  8
        Public NVM_TRIM_LOADED As New stRegisterList("nvm_trim_loaded", &H60, 14, 1)    ' Filename: nvm_trim_loaded_reg.tp, offset:   96, bitpos: 14, Bit Width:  1
        Public NVM_USER_IMAGE_SEL As New stRegisterList("nvm_user_image_sel", &H62, 2, 6)   ' Filename: nvm_user_image_sel_reg.tp, offset:   98, bitpos:  2, Bit Width:  6
        Public NVM_USER_LOADED As New stRegisterList("nvm_user_loaded", &H60, 13, 1)    ' Filename: nvm_user_loaded_reg.tp, offset:   96, bitpos: 13, Bit Width:  1
        Public OSC_TRIM As New stRegisterList("osc_trim", &H8, 0, 8)                    ' Filename: osc_trim_reg.tp, offset:    8, bitpos:  0, Bit Width:  8
        Public OSC_TRIM_EN As New stRegisterList("osc_trim_en", &H82, 3, 1)             ' Filename: osc_trim_en_reg.tp, offset:  130, bitpos:  3, Bit Width:  1
        ''' <summary>
        ''' This field takes 10 bits at 6..15 of &amp;H58 (mask &amp;HFFC0).
        ''' </summary>
        Public PACKAGE_CONFIG As New stRegisterList("package_config", &H58, 6, 10)      ' Filename: package_config_reg.tp, offset:   88, bitpos:  6, Bit Width: 10
        Public PHASE_FAULT As New stRegisterList("phase_fault", &H6C, 0, 8)             ' Filename: phase_fault_reg.tp, offset:  108, bitpos:  0, Bit Width:  8
        Public PI_IIN_CAL_CAPTURE As New stRegisterList("pi_iin_cal_capture", &H8E, 15, 1)      ' Filename: pi_iin_cal_capture_reg.tp, offset:  142, bitpos: 15, Bit Width:  1 
        Public PI_IIN_DTB_OUT As New stRegisterList("pi_iin_dtb_out", &H7C, 6, 10)      ' Filename: pi_iin_dtb_out_reg.tp, offset:  124, bitpos:  6, Bit Width: 10 
        Public PI_IIN_DTB_SEL As New stRegisterList("pi_iin_dtb_sel", &H80, 1, 3)      ' Filename: pi_iin_dtb_sel_reg.tp, offset:  128, bitpos:  1, Bit Width:  3
        Public PI_IIN_IPHASE_PHI As New stRegisterList("pi_iin_iphase_phi", &H8E, 11, 1)                ' Filename: pi_iin_iphase_phi_reg.tp, offset:  142, bitpos: 11, Bit Width:  1 
        Public PI_IIN_NULL As New stRegisterList("pi_iin_null", &H8E, 12, 1)                 ' Filename: pi_iin_null_reg.tp, offset:  142, bitpos: 12, Bit Width:  1
        Public PI_IIN_OFFSET As New stRegisterList("pi_iin_offset", &H16, 7, 5)         ' Filename: pi_iin_offset_reg.tp, offset:   22, bitpos:  7, Bit Width:  5
        Public PI_IIN_TEST_MODE As New stRegisterList("pi_iin_test_mode", &H8E, 10, 1)   ' Filename: pi_iin_test_mode_reg.tp, offset:  142, bitpos: 10, Bit Width:  1 
        Public PI_IIN_TEST_OFFSET As New stRegisterList("pi_iin_test_offset", &H8E, 13, 2)   ' Filename: pi_iin_test_offset_reg.tp, offset:  142, bitpos: 13, Bit Width:  2 
        Public PI_IOUT_ARRAY_TRIM As New stRegisterList("pi_iout_array_trim", &H16, 0, 7)   ' Filename: pi_iout_array_trim_reg.tp, offset:   22, bitpos:  0, Bit Width:  7
        Public PI_VINSEN_GAIN_ADJ As New stRegisterList("pi_vinsen_gain_adj", &H1A, 9, 7)   ' Filename: pi_vinsen_gain_adj_reg.tp, offset:   26, bitpos:  9, Bit Width:  7
        Public PI_VINSEN_OFFSET_ADJ As New stRegisterList("pi_vinsen_offset_adj", &H16, 12, 4) ' Filename: pi_vinsen_offset_adj_reg.tp, offset:   22, bitpos: 12, Bit Width:  4
        ''' <summary>
        ''' Word &amp;HEE has PMB_REVISION in the low byte and PMB_CAPABILITY in the high byte. It
        ''' is the first word of the UserRO range.
        ''' </summary>
        Public PMB_CAPABILITY As New stRegisterList("pmb_capability", &HEE, 8, 8)       ' Filename: pmb_capability_reg.tp, offset:  238, bitpos:  8, Bit Width:  8
        Public PMB_REVISION As New stRegisterList("pmb_revision", &HEE, 0, 8)           ' Filename: pmb_revision_reg.tp, offset:  238, bitpos:  0, Bit Width:  8
        Public POWER_DOWNS_0 As New stRegisterList("power_downs_0", &H92, 0, 16)        ' Filename: power_downs_0_reg.tp, offset:  146, bitpos:  0, Bit Width: 16
        Public PREVENT_NVM_READ As New stRegisterList("prevent_nvm_read", &H80, 12, 1)  ' Filename: prevent_nvm_read_reg.tp, offset:  128, bitpos: 12, Bit Width:  1
        ''' <summary>
        ''' Word &amp;HFC has SILICON_VER in the low byte and PRODUCT_ID in the high byte. It is the
        ''' last word of the UserRO range (bytes 252..253).
        ''' </summary>
        Public PRODUCT_ID As New stRegisterList("product_id", &HFC, 8, 8)               ' Filename: product_id_reg.tp, offset:  252, bitpos:  8, Bit Width:  8
        Public PRODUCT_ID_TRIM As New stRegisterList("product_id_trim", &H18, 8, 8)     ' Filename: product_id_trim_reg.tp, offset:   24, bitpos:  8, Bit Width:  8
        Public PS3_SLOW_CLK_DISABLE As New stRegisterList("ps3_slow_clk_disable", &H30, 9, 1)   ' Filename: ps3_slow_clk_disable_reg.tp, offset:   48, bitpos:  9, Bit Width:  1
        Public PX_CODE As New stRegisterList("px_code", &H7A, 9, 7)                    ' Filename: px_code_reg.tp, offset:  122, bitpos:  9, Bit Width:  7
        ''' <summary>
        ''' This field shares &amp;H76 with PX_REF_CODE (bits 1..7) and takes the high byte, mask
        ''' &amp;HFF00.
        ''' </summary>
        Public PX_FILT_I As New stRegisterList("px_filt_i", &H76, 8, 8) ' Filename for TEST: px_code_reg.tp, offset:  118, bitpos: 8, Bit Width:  8
        Public PX_REF_CODE As New stRegisterList("px_ref_code", &H76, 1, 7)            ' Filename: px_ref_code_reg.tp, offset:  118, bitpos:  1, Bit Width:  7
        Public PX_SELECT As New stRegisterList("px_select", &H94, 9, 3)                ' Filename: px_select_reg.tp, offset:  148, bitpos:  9, Bit Width:  3
        Public REF_CLOCK_EN As New stRegisterList("ref_clock_en", &H82, 4, 1)           ' Filename: ref_clock_en_reg.tp, offset:  130, bitpos:  4, Bit Width:  1
        Public RO_SALERT As New stRegisterList("ro_salert", &H60, 4, 2)                 ' Filename: ro_salert.tp, offset:   96, bitpos:  4, Bit Width:  2
        Public RST_IS_NULL As New stRegisterList("rst_is_null", &H10, 0, 1)             ' Filename: rst_is_null_reg.tp, offset:   16, bitpos:  0, Bit Width:  1
        Public SCAN_MODE_EN As New stRegisterList("scan_mode_en", &H80, 14, 1)          ' Filename: scan_mode_en_reg.tp, offset:  128, bitpos: 14, Bit Width:  1
        Public SILICON_VER As New stRegisterList("silicon_ver", &HFC, 0, 8)             ' Filename: silicon_ver_reg.tp, offset:  252, bitpos:  0, Bit Width:  8 
        Public SOFT_RESET As New stRegisterList("soft_reset", &H80, 15, 1)              ' Filename: soft_reset_reg.tp, offset:  128, bitpos: 15, Bit Width:  1
        ''' <summary>
        ''' This field takes 13 bits at 3..15 (mask &amp;HFFF8), so a logged value of 1 shows up as
        ''' a word value of 8.
        ''' </summary>
        Public SVID_CMD_LOG_0 As New stRegisterList("svid_cmd_log_0", &HF0, 3, 13)      ' Filename: svid_cmd_log_0_reg.tp, offset:  240, bitpos:  3, Bit Width: 13
        Public SVID_CMD_LOG_1 As New stRegisterList("svid_cmd_log_1", &HF2, 3, 13)      ' Filename: svid_cmd_log_1_reg.tp, offset:  242, bitpos:  3, Bit Width: 13
        Public SVID_CMD_LOG_2 As New stRegisterList("svid_cmd_log_2", &HF4, 3, 13)      ' Filename: svid_cmd_log_2_reg.tp, offset:  244, bitpos:  3, Bit Width: 13
        Public SVID_CMD_LOG_3 As New stRegisterList("svid_cmd_log_3", &HF6, 3, 13)      ' Filename: svid_cmd_log_3_reg.tp, offset:  246, bitpos:  3, Bit Width: 13
        Public SVID_DBG_BYTE_IN As New stRegisterList("svid_dbg_byte_in", &HF8, 8, 8)   ' Filename: svid_dbg_byte_in_reg.tp, offset:  248, bitpos:  8, Bit Width:  8
        ''' <summary>
        ''' In word &amp;H6A, index 0 is the high byte and index 1 is the low byte, the reverse of
        ''' the bit order.
        ''' </summary>
        Public TEMPERATURE_VALUE_0 As New stRegisterList("temperature_value_0", &H6A, 8, 8)             ' Filename: temperature_value_0_reg.tp, offset:  106, bitpos:  8, Bit Width:  8 (likely not real name)
        Public TEMPERATURE_VALUE_1 As New stRegisterList("temperature_value_1", &H6A, 0, 8)             ' Filename: temperature_value_1_reg.tp, offset:  106, bitpos:  0, Bit Width:  8
        Public TEST_IN_PROGRESS As New stRegisterList("test_in_progress", &H80, 13, 1) ' Filename: test_in_progress_reg.tp, offset:  128, bitpos: 13, Bit Width:  1
        Public TOTAL_INPUT_POWER As New stRegisterList("total_input_power", &H72, 6, 10)   ' Filename: total_input_power_reg.tp, offset:  114, bitpos:  6, Bit Width: 10
        Public TRIM_CLOCK_EN As New stRegisterList("trim_clock_en", &H80, 5, 1)         ' Filename: trim_clock_en_reg.tp, offset:  128, bitpos:  5, Bit Width:  1
        Public TRIM_PASSWORD As New stRegisterList("trim_password", &H1C, 0, 16)        ' Filename: trim_password_reg.tp, offset:   28, bitpos:  0, Bit Width: 16
        Public TRIM_PASSWORD_SET As New stRegisterList("trim_password_set", &H60, 1, 1) ' Filename: trim_password_set_reg.tp, offset:   96, bitpos:  1, Bit Width:  1
        Public TRIM_PREC_RES As New stRegisterList("trim_prec_res", &H8, 8, 8)          ' Filename: trim_prec_res_reg.tp, offset:    8, bitpos:  8, Bit Width:  8
        Public USER_PASSWORD_SET As New stRegisterList("user_password_set", &H60, 3, 1) ' Filename: user_password_set_reg.tp, offset:   96, bitpos:  3, Bit Width:  1
        Public VAUX_SUPPLY As New stRegisterList("vaux_supply", &H6E, 6, 10)            ' Filename: vaux_supply_reg.tp, offset:  110, bitpos:  6, Bit Width: 10
        Public VCC_LPS_DISABLE As New stRegisterList("vcc_lps_disable", &H82, 2, 1)     ' Filename: vcc_lps_disable_reg.tp, offset:  130, bitpos:  2, Bit Width:  1
        Public VCC_UV_FAULT As New stRegisterList("vcc_uv_fault", &H68, 3, 1)           ' Filename: vcc_uv_fault_reg.tp, offset:  104, bitpos:  3, Bit Width:  1
        Public VCC_VALUE As New stRegisterList("vcc_value", &H6C, 8, 8)                 ' Filename: vcc_value_reg.tp, offset:  108, bitpos:  8, Bit Width:  8
        Public VIN_IIN_SEL As New stRegisterList("vin_iin_sel", &H80, 0, 1)             ' Filename: vin_iin_sel_reg.tp, offset:  128, bitpos:  0, Bit Width:  1
        Public VIN1_F As New stRegisterList("vin1_f", &H78, 5, 11)                      ' Filename: vin1_f_reg.tp, offset:  120, bitpos:  5, Bit Width: 11


#Region "CML32"
        '  CML32
        Public GLOBAL_FAULT_EN As New stRegisterList("global_fault_en", &H22, 11, 1)                    ' Filename: global_fault_en_reg.tp, offset:   34, bitpos: 11, Bit Width:  1
        ''' <summary>
        ''' Word &amp;H22 is filled completely by fields declared in several places:
        ''' VCPU_HIGH_RELEASE_EN 0, VAUX_UV_EN 1, VCC_UV_EN 2, FIXED_OVP_THRESH 3..4, IMON_MAX_CODE
        ''' 5..7, PMB_NO_CML_ON_BUS_SCAN 8, PMB_PAGE_PLUS_LATCH_NEW_PAGE 9, COMP_PWR_DN_DISABLE 10,
        ''' GLOBAL_FAULT_EN 11, POR_SLEEP_MODE_EN 12 and TELEMETRY_BW 13..15. The regions group
        ''' fields by something other than this word layout.
        ''' </summary>
        Public ENABLE_POC_FLAG As New stRegisterList("enable_poc_flag", &H44, 1, 1)                     ' Filename: enable_poc_flag_reg.tp, offset:   68, bitpos:  1, Bit Width:  1
        Public VAUX_UV_EN As New stRegisterList("vaux_uv_en", &H22, 1, 1)                               ' Filename: vaux_uv_en_reg.tp, offset:   34, bitpos:  1, Bit Width:  1
        Public VCC_UV_EN As New stRegisterList("vcc_uv_en", &H22, 2, 1)                                 ' Filename: vcc_uv_en_reg.tp, offset:   34, bitpos:  2, Bit Width:  1
#End Region

#Region "CML33"
        '  CML33
        Public EN_IOUT_OC_ON_CAT_FAULT As New stRegisterList("en_iout_oc_on_cat_fault", &H2A, 8, 1)     ' Filename: en_iout_oc_on_cat_fault_reg.tp, offset:   42, bitpos: 8, Bit Width:  1 
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", &H22, 0, 1)          ' Filename: vcpu_high_release_en_reg.tp, offset:   34, bitpos:  0, Bit Width:  1
        Public FIXED_OVP_THRESH As New stRegisterList("fixed_ovp_thresh", &H22, 3, 2)                   ' Filename: fixed_ovp_thresh_reg.tp, offset:   34, bitpos:  3, Bit Width:  2
        ''' <summary>
        ''' Word &amp;H2A is filled completely: PS3_EXIT_LATENCY 0..1, WRITE_PROTECT_MODE 2,
        ''' READ_PROTECT_MODE 3, WRITE_PROTECT_SECTION 4..5, READ_PROTECT_SECTION 6..7,
        ''' EN_IOUT_OC_ON_CAT_FAULT 8, DELAY_OCP 9, INPUT_CURRENT_SCALE 10..11,
        ''' IIN_OC_WARN_ON_VRHOT_DISABLE 12 and this field 13..15.
        ''' </summary>
        Public VRHOT_MODE As New stRegisterList("vrhot_mode", &H2A, 13, 3)                              ' Filename: vrhot_mode_reg.tp, offset:   42, bitpos: 13, Bit Width:  3
        Public IIN_OC_WARN_ON_VRHOT_DISABLE As New stRegisterList("iin_oc_warn_on_vrhot_disable", &H2A, 12, 1)  ' Filename: iin_oc_warn_on_vrhot_disable_reg.tp, offset:   42, bitpos: 12, Bit Width:  1
#End Region

        ''' <summary>
        ''' These lines carry no trailing comment, but the arguments are still name, offset, bitpos,
        ''' width. LTH takes the high byte of &amp;H42 and HTH the low byte, and both are in
        ''' ConversionRegisterList.
        ''' </summary>
        Public VAUX_UV_LTH As New stRegisterList("vaux_uv_lth", &H42, 8, 8)
        Public VAUX_UV_HTH As New stRegisterList("vaux_uv_hth", &H42, 0, 8)
        ''' <summary>
        ''' This field is bit 4 of &amp;H80 in the RW range, so it is not in ConversionRegisterList.
        ''' </summary>
        Public VIN_UVP_EN As New stRegisterList("vin_uvp_en", &H80, 4, 1)
        ''' <summary>
        ''' The eleven byte fields FPGA_RW_0..10 pack &amp;H9E..&amp;HA8 two per word. Index n sits
        ''' at offset &amp;H9E + 2 × (n \ 2) with bitpos 8 × (n Mod 2): n = 7 gives &amp;HA4, bit 8,
        ''' and n = 10 gives &amp;HA8, bit 0, leaving the high byte of &amp;HA8 to no field here.
        ''' The declarations are sorted by name as text, not by index.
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

        ''' <summary>
        ''' This is one 16-bit user word at &amp;H3C, and it is in ConversionRegisterList.
        ''' </summary>
        Public GPR_CUSTOMER As New stRegisterList("gpr_customer", &H3C, 0, 16)                          ' Filename: gpr_customer_reg.tp, offset:   60, bitpos:  0, Bit Width: 16
        ''' <summary>
        ''' Word &amp;H20 holds two 7-bit addresses: I2C_DEVICE_ADDR at bits 1..7 and
        ''' PMB_DEVICE_ADDR at bits 9..15, with bits 0 and 8 belonging to no field here. The word
        ''' value is (pmb &lt;&lt; 9) Or (i2c &lt;&lt; 1), so an I2C address of &amp;H40 and a PMBus
        ''' address of &amp;H41 give &amp;H8280.
        ''' </summary>
        Public I2C_DEVICE_ADDR As New stRegisterList("i2c_device_addr", &H20, 1, 7)                     ' Filename: i2c_device_addr_reg.tp, offset:   32, bitpos:  1, Bit Width:  7
        Public I2C_USE_ADDR_OFFSET As New stRegisterList("i2c_use_addr_offset", &H58, 3, 1)             ' Filename: i2c_use_addr_offset_reg.tp, offset:   88, bitpos:  3, Bit Width:  1
        Public PMB_DEVICE_ADDR As New stRegisterList("pmb_device_addr", &H20, 9, 7)                     ' Filename: pmb_device_addr_reg.tp, offset:   32, bitpos:  9, Bit Width:  7
        Public I2C_ADD_DOUT_HOLD As New stRegisterList("i2c_add_dout_hold", &H58, 4, 1)                 ' Filename: i2c_add_dout_hold_reg.tp, offset:   88, bitpos:  4, Bit Width:  1
        ''' <summary>
        ''' Word &amp;H3A is filled completely: PMB_TIMEOUT_DISABLE 0, this bit 1, PMB_PEC_MODE
        ''' 2..3, SVID_ALLCALL_ADDR_1 4..5, SVID_ALLCALL_ADDR_2 6..7, SVID_LOCAL_ADDR_1 8..11 and
        ''' SVID_LOCAL_ADDR_2 12..15.
        ''' </summary>
        Public PMB_SALERT_DISABLE As New stRegisterList("pmb_salert_disable", &H3A, 1, 1)               ' Filename: pmb_salert_disable_reg.tp, offset:   58, bitpos:  1, Bit Width:  1
        Public PMB_TIMEOUT_DISABLE As New stRegisterList("pmb_timeout_disable", &H3A, 0, 1)             ' Filename: pmb_timeout_disable_reg.tp, offset:   58, bitpos:  0, Bit Width:  1
        Public I2C_ADD_DIN_HOLD As New stRegisterList("i2c_add_din_hold", &H58, 5, 1)                  ' Filename: i2c_add_din_hold_reg.tp, offset:   88, bitpos:  5, Bit Width:  1
        Public I2C_PMB_ADDR_LOCK As New stRegisterList("i2c_pmb_addr_lock", &H94, 13, 1)                ' Filename: i2c_pmb_addr_lock_reg.tp, offset:  148, bitpos: 13, Bit Width:  1
        Public PMB_PEC_MODE As New stRegisterList("pmb_pec_mode", &H3A, 2, 2)                           ' Filename: pmb_pec_mode_reg.tp, offset:   58, bitpos:  2, Bit Width:  2
        Public PMB_MFR_DATE As New stRegisterList("pmb_mfr_date", &H34, 0, 16)                          ' Filename: pmb_mfr_date_reg.tp, offset:   52, bitpos:  0, Bit Width: 16
        Public PMB_MFR_ID As New stRegisterList("pmb_mfr_id", &H32, 0, 16)                              ' Filename: pmb_mfr_id_reg.tp, offset:   50, bitpos:  0, Bit Width: 16
        Public PMB_PAGE_PLUS_LATCH_NEW_PAGE As New stRegisterList("pmb_page_plus_latch_new_page", &H22, 9, 1)   ' Filename: pmb_page_plus_latch_new_page_reg.tp, offset:   34, bitpos:  9, Bit Width:  1
        ''' <summary>
        ''' These are two full user words at &amp;H54 and &amp;H56. The L0_CMD_USER_DATA_00/01
        ''' command words sit separately, at &amp;H760 and &amp;H762.
        ''' </summary>
        Public PMB_USER_DATA_00 As New stRegisterList("pmb_user_data_00", &H54, 0, 16)                  ' Filename: pmb_user_data_00_reg.tp, offset:   84, bitpos:  0, Bit Width: 16
        Public PMB_USER_DATA_01 As New stRegisterList("pmb_user_data_01", &H56, 0, 16)                  ' Filename: pmb_user_data_01_reg.tp, offset:   86, bitpos:  0, Bit Width: 16
        Public PMB_NO_CML_ON_BUS_SCAN As New stRegisterList("pmb_no_cml_on_bus_scan", &H22, 8, 1)       ' Filename: pmb_no_cml_on_bus_scan_reg.tp, offset:   34, bitpos:  8, Bit Width:  1
        Public D2A_IMON_VDAC_PD As New stRegisterList("d2a_imon_vdac_pd", &H4A, 8, 1)                   ' Filename: d2a_imon_vdac_pd_reg.tp, offset:   74, bitpos:  8, Bit Width:  1
        ''' <summary>
        ''' This field takes 9 bits at 7..15 of &amp;H86 (mask &amp;HFF80). IMON_DAC_DIRECT is bit 6
        ''' of the same word, with DFT_MODE at 0..3 and DFT_VALUE at 4 below it. The whole word is
        ''' in the RW range.
        ''' </summary>
        Public IMON_DAC_DIRECT_VALUE As New stRegisterList("imon_dac_direct_value", &H86, 7, 9)         ' Filename: imon_dac_direct_value_reg.tp, offset:  134, bitpos:  7, Bit Width: 9
        ''' <summary>
        ''' Word &amp;H5A holds PI_CAL_CORRECT_EN 2, this field 3..7, PI_IIN_OUTPUT_AMP_GAIN 8,
        ''' IIN_CONFIG_SELECT 9..11 and BCC_TIME 12..15. Bits 0 and 1 belong to no field here.
        ''' </summary>
        Public IIN_GAIN_ADJ As New stRegisterList("iin_gain_adj", &H5A, 3, 5)                           ' Filename: iin_gain_adj_reg.tp, offset:   90, bitpos:  3, Bit Width:  5 (IIN_GAIN_ADJ[4:0])
        Public PI_CAL_CORRECT_EN As New stRegisterList("pi_cal_correct_en", &H5A, 2, 1)                 ' Filename: pi_cal_correct_en_reg.tp, offset:   90, bitpos:  2, Bit Width:  1
        ''' <summary>
        ''' Word &amp;H3E holds this field at 1..5, PWM_EN_ATS_LOOP_1 at 6, PWM_EN_ATS_LOOP_2 at 7,
        ''' the five tri-state boost bits at 9..13 and D2P_PWM_TRI_STATE_1SHOT_DEL at 14..15. Bits 0
        ''' and 8 belong to no field here.
        ''' </summary>
        Public FIXED_MEASURED_IIN_OFFSET As New stRegisterList("fixed_measured_iin_offset", &H3E, 1, 5)  ' Filename: fixed_measured_iin_offset_reg.tp, offset:   62, bitpos:  1, Bit Width:  5
        Public PI_IIN_OUTPUT_AMP_GAIN As New stRegisterList("pi_iin_output_amp_gain", &H5A, 8, 1)       ' Filename: pi_iin_output_amp_gain_reg.tp, offset:   90, bitpos:  8, Bit Width:  1
        Public INPUT_CURRENT_SCALE As New stRegisterList("input_current_scale", &H2A, 10, 2)            ' Filename: input_current_scale_reg.tp, offset:   42, bitpos: 10, Bit Width:  2
        Public IIN_CONFIG_SELECT As New stRegisterList("iin_config_select", &H5A, 9, 3)                 ' Filename: iin_config_select_reg.tp, offset:   90, bitpos:  9, Bit Width:  3
        Public SVID_PIN_ALERT_THRESH As New stRegisterList("svid_pin_alert_thresh", &H30, 0, 8)         ' Filename: svid_pin_alert_thresh_reg.tp, offset:   48, bitpos:  0, Bit Width:  8
        Public SVID_PWR_IN_MAX As New stRegisterList("svid_pwr_in_max", &H24, 0, 8)                     ' Filename: svid_pwr_in_max.tp, offset:   36, bitpos:  0, Bit Width:  8
        Public SVID_ALLCALL_ADDR_1 As New stRegisterList("svid_allcall_addr_1", &H3A, 4, 2)             ' Filename: svid_allcall_addr_reg.tp, offset:   58, bitpos:  4, Bit Width:  2
        Public SVID_LOCAL_ADDR_1 As New stRegisterList("svid_local_addr_1", &H3A, 8, 4)                 ' Filename: svid_local_addr_reg.tp, offset:   58, bitpos:  8, Bit Width:  4
        ''' <summary>
        ''' Word &amp;H2E holds SVID_TIMEOUT_VALUE 0..7, SVID_AUTO_ALERT 8,
        ''' SVID_POWER_STATE_READ_MODE 9, SVID_DISABLE_PS_IN_DVID 10, IMVP8_MODE 12, VR13_MODE 13,
        ''' this bit 14 and VR125_MODE_NVM 15. Bit 11 belongs to no field here.
        ''' </summary>
        Public VR125_LOOP_2_ADDR_ACTIVE As New stRegisterList("vr125_loop_2_addr_active", &H2E, 14, 1)  ' Filename: vr125_loop_2_addr_active_reg.tp, offset:   46, bitpos: 14, Bit Width:  1
        Public SVID_ALLCALL_ADDR_2 As New stRegisterList("svid_allcall_addr_2", &H3A, 6, 2)             ' Filename: svid_allcall_addr_reg.tp, offset:   58, bitpos:  6, Bit Width:  2
        Public SVID_LOCAL_ADDR_2 As New stRegisterList("svid_local_addr_2", &H3A, 12, 4)                ' Filename: svid_local_addr_reg.tp, offset:   58, bitpos: 12, Bit Width:  4
        ''' <summary>
        ''' Word &amp;H2C is filled completely: this bit 0, SVID_GLITCH_EATER_DEL 1..2,
        ''' SVID_DELAY_SKEW 3..4, SVID_FILTER_CORNER 5..6, SVID_TCO_DELAY_MODE 7, GPR_USR_0 8..10,
        ''' the clock, data and alert half-drive bits 11..13, and D2P_SVID_PAD_OUTPUT_MODE 14..15.
        ''' </summary>
        Public SVID_HYSTERESIS_EN As New stRegisterList("svid_hysteresis_en", &H2C, 0, 1)               ' Filename: svid_hysteresis_en_reg.tp, offset:   44, bitpos:  0, Bit Width:  1
        Public PS3_ISENSE_SHUTDOWN_DISABLE As New stRegisterList("ps3_isense_shutdown_disable", &H30, 10, 1)    ' Filename: ps3_isense_shutdown_disable_reg.tp, offset:   48, bitpos: 10, Bit Width:  1
        Public SVID_DISABLE_PS_IN_DVID As New stRegisterList("svid_disable_ps_in_dvid", &H2E, 10, 1)    ' Filename: svid_disable_ps_in_dvid_reg.tp, offset:   46, bitpos: 10, Bit Width:  1
        ''' <summary>
        ''' Word &amp;H30 is filled completely: SVID_PIN_ALERT_THRESH 0..7, USE_MEAS_PERIOD 8,
        ''' PS3_SLOW_CLK_DISABLE 9, PS3_ISENSE_SHUTDOWN_DISABLE 10, PS4_ACK_RESPONSE 11,
        ''' PS4_ALLOW_LSADC_SHUTDOWN 12, PS4_DVID_OR_DECAY 13, this bit 14 and PS4_ALLOW_SLEEP_MODE
        ''' 15.
        ''' </summary>
        Public PS4_ENABLE As New stRegisterList("ps4_enable", &H30, 14, 1)                              ' Filename: ps4_enable_reg.tp, offset:   48, bitpos: 14, Bit Width:  1
        Public SVID_POWER_STATE_READ_MODE As New stRegisterList("svid_power_state_read_mode", &H2E, 9, 1)   ' Filename: svid_power_state_read_mode_reg.tp, offset:   46, bitpos:  9, Bit Width:  1
        Public PS3_EXIT_LATENCY As New stRegisterList("ps3_exit_latency", &H2A, 0, 2)                   ' Filename: ps3_exit_latency_reg.tp, offset:   42, bitpos:  0, Bit Width:  2
        Public PS4_ACK_RESPONSE As New stRegisterList("ps4_ack_response", &H30, 11, 1)                  ' Filename: ps4_ack_response_reg.tp, offset:   48, bitpos: 11, Bit Width:  1
        Public PS4_ALLOW_LSADC_SHUTDOWN As New stRegisterList("ps4_allow_lsadc_shutdown", &H30, 12, 1)  ' Filename: ps4_allow_lsadc_shutdown_reg.tp, offset:   48, bitpos: 12, Bit Width:  1
        Public PS4_ALLOW_SLEEP_MODE As New stRegisterList("ps4_allow_sleep_mode", &H30, 15, 1)          ' Filename: ps4_allow_sleep_mode_reg.tp, offset:   48, bitpos: 15, Bit Width:  1
        Public PS4_DVID_OR_DECAY As New stRegisterList("ps4_dvid_or_decay", &H30, 13, 1)                ' Filename: ps4_dvid_or_decay_reg.tp, offset:   48, bitpos: 13, Bit Width:  1
        Public SVID_TIMEOUT_VALUE As New stRegisterList("svid_timeout_value", &H2E, 0, 8)               ' Filename: svid_timeout_value_reg.tp, offset:   46, bitpos:  0, Bit Width:  8
        Public IMVP8_MODE As New stRegisterList("imvp8_mode", &H2E, 12, 1)                              ' Filename: imvp8_mode_reg.tp, offset:   46, bitpos: 12, Bit Width:  1
        Public VR125_MODE_NVM As New stRegisterList("vr125_mode_nvm", &H2E, 15, 1)                      ' Filename: vr125_mode_nvm_reg.tp, offset:   46, bitpos: 15, Bit Width:  1
        Public VR13_MODE As New stRegisterList("vr13_mode", &H2E, 13, 1)                                ' Filename: vr13_mode_reg.tp, offset:   46, bitpos: 13, Bit Width:  1
        Public SVID_ALERT_HALF_DRV_EN As New stRegisterList("svid_alert_half_drv_en", &H2C, 13, 1)      ' Filename: svid_alert_half_drv_en_reg.tp, offset:   44, bitpos: 13, Bit Width:  1
        ''' <summary>
        ''' Bits 0 and 1 of &amp;H82 are in the RW range. Unlike the other SVID settings, these two
        ''' pull-up bits are not in ConversionRegisterList.
        ''' </summary>
        Public SVID_ALERT_PULLUP_EN As New stRegisterList("svid_alert_pullup_en", &H82, 1, 1)           ' Filename: svid_alert_pullup_en_reg.tp, offset:  130, bitpos:  1, Bit Width:  1
        Public SVID_AUTO_ALERT As New stRegisterList("svid_auto_alert", &H2E, 8, 1)                     ' Filename: svid_auto_alert_reg.tp, offset:   46, bitpos:  8, Bit Width:  1
        Public SVID_CLK_DATA_PULLUP_EN As New stRegisterList("svid_clk_data_pullup_en", &H82, 0, 1)    ' Filename: svid_clk_data_pullup_en_reg.tp, offset:  130, bitpos:  0, Bit Width:  1
        Public SVID_CLK_HALF_DRV_EN As New stRegisterList("svid_clk_half_drv_en", &H2C, 11, 1)          ' Filename: svid_clk_half_drv_en_reg.tp, offset:   44, bitpos: 11, Bit Width:  1
        Public SVID_DATA_HALF_DRV_EN As New stRegisterList("svid_data_half_drv_en", &H2C, 12, 1)        ' Filename: svid_data_half_drv_en_reg.tp, offset:   44, bitpos: 12, Bit Width:  1
        Public PHASE_GATE As New stRegisterList("phase_gate", &H82, 7, 1)                               ' Filename: phase_gate_reg.tp, offset:  130, bitpos:  7, Bit Width:  1
        ''' <summary>
        ''' Word &amp;H94 is filled completely: FPGA_RO_SEL 0..2, this field 3..5, L1_SELECT_PHASE
        ''' 6..7, GPR_RW_1 8, PX_SELECT 9..11, WRITE_PROTECT_FOREVER_OVERRIDE 12, I2C_PMB_ADDR_LOCK
        ''' 13, IR_DEBUG_LOCK 14 and IR_TRIM_LOCK 15. The two names here start with L0_ and L1_, but
        ''' offset &amp;H94 is in the common RW range, not the &amp;H400 block.
        ''' </summary>
        Public L0_SELECT_PHASE As New stRegisterList("L0_select_phase", &H94, 3, 3)                     ' Filename: select_phase_loop_0_reg.tp, offset:  148, bitpos:  3, Bit Width:  3
        Public L1_SELECT_PHASE As New stRegisterList("L1_select_phase", &H94, 6, 2)                     ' Filename: select_phase_loop_1_reg.tp, offset:  148, bitpos:  6, Bit Width:  2
        ''' <summary>
        ''' The user gains for phases 1..8 repeat one layout: phase n is 6 bits at offset &amp;H44 +
        ''' 2 × ((n - 1) \ 2), bitpos 2 + 8 × ((n - 1) Mod 2). Phase 6 gives &amp;H48, bit 10. Bits
        ''' 0, 1, 8 and 9 of each of these words hold single-bit flags declared elsewhere.
        ''' </summary>
        Public ISNS_USER_GAIN_PHASE_1 As New stRegisterList("isns_user_gain_phase_1", &H44, 2, 6)       ' Filename: isns_gain_phase_1_reg.tp, offset:   68, bitpos:  2, Bit Width:  6
        ''' <summary>
        ''' The current offsets follow the same per-phase layout starting at &amp;H4C, for phases
        ''' 1..4 only: phase n is at &amp;H4C + 2 × ((n - 1) \ 2), bitpos 2 + 8 × ((n - 1) Mod 2).
        ''' </summary>
        Public PH1_CURRENT_OFFSET As New stRegisterList("ph1_current_offset", &H4C, 2, 6)               ' Filename: ph1_current_offset_reg.tp, offset:   76, bitpos:  2, Bit Width:  6
        Public ISNS_USER_GAIN_PHASE_2 As New stRegisterList("isns_user_gain_phase_2", &H44, 10, 6)      ' Filename: isns_gain_phase_2_reg.tp, offset:   68, bitpos: 10, Bit Width:  6
        Public PH2_CURRENT_OFFSET As New stRegisterList("ph2_current_offset", &H4C, 10, 6)              ' Filename: ph2_current_offset_reg.tp, offset:   76, bitpos: 10, Bit Width:  6
        Public ISNS_USER_GAIN_PHASE_3 As New stRegisterList("isns_user_gain_phase_3", &H46, 2, 6)       ' Filename: isns_gain_phase_3_reg.tp, offset:   70, bitpos:  2, Bit Width:  6
        Public PH3_CURRENT_OFFSET As New stRegisterList("ph3_current_offset", &H4E, 2, 6)               ' Filename: ph3_current_offset_reg.tp, offset:   78, bitpos:  2, Bit Width:  6
        Public ISNS_USER_GAIN_PHASE_4 As New stRegisterList("isns_user_gain_phase_4", &H46, 10, 6)      ' Filename: isns_gain_phase_4_reg.tp, offset:   70, bitpos: 10, Bit Width:  6
        Public PH4_CURRENT_OFFSET As New stRegisterList("ph4_current_offset", &H4E, 10, 6)              ' Filename: ph4_current_offset_reg.tp, offset:   78, bitpos: 10, Bit Width:  6
        Public ISNS_USER_GAIN_PHASE_5 As New stRegisterList("isns_user_gain_phase_5", &H48, 2, 6)       ' Filename: isns_gain_phase_5_reg.tp, offset:   72, bitpos:  2, Bit Width:  6
        Public ISNS_USER_GAIN_PHASE_6 As New stRegisterList("isns_user_gain_phase_6", &H48, 10, 6)      ' Filename: isns_gain_phase_6_reg.tp, offset:   72, bitpos: 10, Bit Width:  6
        Public ISNS_USER_GAIN_PHASE_7 As New stRegisterList("isns_user_gain_phase_7", &H4A, 2, 6)       ' Filename: isns_gain_phase_7_reg.tp, offset:   74, bitpos:  2, Bit Width:  6
        Public ISNS_USER_GAIN_PHASE_8 As New stRegisterList("isns_user_gain_phase_8", &H4A, 10, 6)      ' Filename: isns_gain_phase_8_reg.tp, offset:   74, bitpos: 10, Bit Width:  6
        ''' <summary>
        ''' This field is the low byte of &amp;H36, below the Q2 edge bits and MIN_OFF_TIME.
        ''' </summary>
        Public MAX_OFF_TIME As New stRegisterList("max_off_time", &H36, 0, 8)                           ' Filename: ir_max_off_time_reg.tp, offset:   54, bitpos:  0, Bit Width:  8  (IR_MAX_OFF_TIME)
        Public I2C_SCL_DEGLITCH_EN As New stRegisterList("i2c_scl_deglitch_en", &H58, 1, 1)             ' Filename: i2c_scl_deglitch_en_reg.tp, offset:   88, bitpos:  1, Bit Width:  1
        Public I2C_SDA_DEGLITCH_EN As New stRegisterList("i2c_sda_deglitch_en", &H58, 2, 1)             ' Filename: i2c_sda_deglitch_en_reg.tp, offset:   88, bitpos:  2, Bit Width:  1
        Public SVID_DELAY_SKEW As New stRegisterList("svid_delay_skew", &H2C, 3, 2)                     ' Filename: svid_delay_skew_reg.tp, offset:   44, bitpos:  3, Bit Width:  2
        Public SVID_FILTER_CORNER As New stRegisterList("svid_filter_corner", &H2C, 5, 2)               ' Filename: svid_filter_corner_reg.tp, offset:   44, bitpos:  5, Bit Width:  2
        Public SVID_GLITCH_EATER_DEL As New stRegisterList("svid_glitch_eater_del", &H2C, 1, 2)         ' Filename: svid_glitch_eater_del_reg.tp, offset:   44, bitpos:  1, Bit Width:  2
        Public SVID_TCO_DELAY_MODE As New stRegisterList("svid_tco_delay_mode", &H2C, 7, 1)             ' Filename: svid_tco_delay_mode_reg.tp, offset:   44, bitpos:  7, Bit Width:  1
        Public D2P_ATB_V1V_SEL As New stRegisterList("d2p_atb_v1v_sel", &H88, 4, 1)                     ' Filename: d2p_atb_v1v_sel_reg.tp, offset:  136, bitpos:  4, Bit Width:  1
        ''' <summary>
        ''' Word &amp;H48 is filled completely: D2P_ENABLE_LVT_THRESH 0, D2P_PWM_LVT_THRESH 1,
        ''' ISNS_USER_GAIN_PHASE_5 2..7, this bit 8, D2P_ID_FAULT1_GPIO_LVT_THRESH 9 and
        ''' ISNS_USER_GAIN_PHASE_6 10..15.
        ''' </summary>
        Public D2P_FAULT2_LVT_THRESH As New stRegisterList("d2p_fault2_lvt_thresh", &H48, 8, 1)         ' Filename: ir_d2p_fault2_vdetl_reg.tp, offset:   72, bitpos:  8, Bit Width:  1 (IR_D2P_FAULT2_VDETL)
        Public D2P_ID_FAULT1_GPIO_LVT_THRESH As New stRegisterList("d2p_id_fault1_gpio_lvt_thresh", &H48, 9, 1)  ' Filename: ir_d2p_gpio_vdetl_reg.tp, offset:   72, bitpos:  9, Bit Width:  1 (IR_D2P_GPIO_VDETL)
        Public D2P_ID_GPIO As New stRegisterList("d2p_id_gpio", &H40, 1, 1)                             ' Filename: d2p_id_gpio_reg.tp, offset:   64, bitpos:  1, Bit Width:  1
        Public D2P_ID_GPIO_OE_B As New stRegisterList("d2p_id_gpio_oe_b", &H40, 0, 1)                   ' Filename: d2p_id_gpio_oe_b_reg.tp, offset:   64, bitpos:  0, Bit Width:  1
        Public D2P_PSI1_TEST_VIN2_IIN_VAUX_LVT_THRESH As New stRegisterList("d2p_psi1_test_vin2_iin_vaux_lvt_thresh", &H4A, 9, 1)    ' Filename: ir_d2p_psi1_test_vin2_iin_vaux_vdetl_reg.tp, offset:   74, bitpos:  9, Bit Width:  1 (IR_D2P_PSI1_TEST_VIN2_IIN_VAUX_VDETL)
        Public D2P_PSI2_TSEN_2_LVT_THRESH As New stRegisterList("d2p_psi2_tsen_2_lvt_thresh", &H4A, 0, 1) ' Filename: ir_d2p_psi2_tsen_2_vdetl_reg.tp, offset:   74, bitpos:  0, Bit Width:  1 (IR_D2P_PSI2_TSEN_2_VDETL)
        Public D2P_PWM_LVT_THRESH As New stRegisterList("d2p_pwm_lvt_thresh", &H48, 1, 1)               ' Filename: ir_d2p_pwm_vdetl_reg.tp, offset:   72, bitpos:  1, Bit Width:  1 (IR_D2P_PWM_VDETL)
        Public D2P_PWRIN_ALERT_LVT_THRESH As New stRegisterList("d2p_pwrin_alert_lvt_thresh", &H4A, 1, 1)  ' Filename: ir_d2p_pwrin_alert_vdetl_reg.tp, offset:   74, bitpos:  1, Bit Width:  1 (IR_D2P_PWRIN_ALERT_VDETL)
        Public D2P_SVID_ALL_LVT_THRESH As New stRegisterList("d2p_svid_all_lvt_thresh", &H44, 0, 1)     ' Filename: ir_d2p_svid_all_vdetl_reg.tp, offset:   68, bitpos:  0, Bit Width:  1 (IR_D2P_SVID_ALL_VDETL)
        Public D2P_SVID_PAD_OUTPUT_MODE As New stRegisterList("d2p_svid_pad_output_mode", &H2C, 14, 2)  ' Filename: d2p_svid_pad_output_mode_reg.tp, offset:   44, bitpos: 14, Bit Width:  2
        Public D2P_VRHOT_LVT_THRESH As New stRegisterList("d2p_vrhot_lvt_thresh", &H44, 8, 1)           ' Filename: ir_d2p_vrhot_vdetl_reg.tp, offset:   68, bitpos:  8, Bit Width:  1 (IR_D2P_VRHOT_VDETL)
        Public D2P_VRRDY_LVT_THRESH As New stRegisterList("d2p_vrrdy_lvt_thresh", &H44, 9, 1)           ' Filename: ir_d2p_vrrdy_vdetl_reg.tp, offset:   68, bitpos:  9, Bit Width:  1 (IR_D2P_VRRDY_VDETL)
        Public COMP_PWR_DN_DISABLE As New stRegisterList("comp_pwr_dn_disable", &H22, 10, 1)            ' Filename: comp_pwr_dn_disable_reg.tp, offset:   34, bitpos: 10, Bit Width:  1
        Public AUTO_LOW_POWER_EN As New stRegisterList("auto_low_power_en", &H40, 5, 1)                 ' Filename: auto_low_power_en_reg.tp, offset:   64, bitpos:  5, Bit Width:  1
        ''' <summary>
        ''' Word &amp;H26 is four 4-bit fields: the phase-1 threshold at bit 0, then the phase 2, 3
        ''' and 4 deltas at bits 4, 8 and 12. That is bitpos 4 × (n - 1) for phase n.
        ''' </summary>
        Public LOOP_1_PHASE1_THRESH As New stRegisterList("loop_1_phase1_thresh", &H26, 0, 4)           ' Filename: loop_1_phase1_thresh_reg.tp, offset:   38, bitpos:  0, Bit Width:  4
        Public LOOP_1_PHASE2_DELTA As New stRegisterList("loop_1_phase2_delta", &H26, 4, 4)             ' Filename: loop_1_phase_active_delta_reg.tp, offset:   38, bitpos:  4, Bit Width:  4
        Public LOOP_1_PHASE3_DELTA As New stRegisterList("loop_1_phase3_delta", &H26, 8, 4)             ' Filename: loop_1_phase_active_delta_reg.tp, offset:   38, bitpos:  8, Bit Width:  4
        Public LOOP_1_PHASE4_DELTA As New stRegisterList("loop_1_phase4_delta", &H26, 12, 4)            ' Filename: loop_1_phase_active_delta_reg.tp, offset:   38, bitpos: 12, Bit Width:  4
        ''' <summary>
        ''' This field takes the top two bits of &amp;H3E, above the five boost tri-state bits.
        ''' </summary>
        Public D2P_PWM_TRI_STATE_1SHOT_DEL As New stRegisterList("d2p_pwm_tri_state_1shot_del", &H3E, 14, 2)  ' Filename: d2p_pwm_tri_state_1shot_del.tp, offset:   62, bitpos: 14, Bit Width:  2 (Based on name pwm_*_del, D2P_PWM_TRI_STATE_1SHOT_DEL[1:0])
        Public BCC_TIME As New stRegisterList("bcc_time", &H5A, 12, 4)                                  ' Filename: bcc_time_reg.tp, offset:   90, bitpos: 12, Bit Width:  4
        Public PWM_EN_ATS_LOOP_1 As New stRegisterList("pwm_en_ats_loop_1", &H3E, 6, 1)                 ' Filename: pwm_en_ats_loop_1_reg.tp, offset:   62, bitpos:  6, Bit Width:  1
        Public PWM_EN_ATS_LOOP_2 As New stRegisterList("pwm_en_ats_loop_2", &H3E, 7, 1)                 ' Filename: pwm_en_ats_loop_2_reg.tp, offset:   62, bitpos:  7, Bit Width:  1
        ''' <summary>
        ''' The boost tri-state bits are not in name order: MOD14 is bit 13, then MOD5..MOD8 run
        ''' down from bit 12 to bit 9.
        ''' </summary>
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD14 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod14", &H3E, 13, 1)  ' Filename: d2p_pwm_en_tri_state_boost_mod14_reg.tp, offset:   62, bitpos: 13, Bit Width:  1
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD5 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod5", &H3E, 12, 1)    ' Filename: d2p_pwm_en_tri_state_boost_mod5_reg.tp, offset:   62, bitpos: 12, Bit Width:  1
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD6 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod6", &H3E, 11, 1)    ' Filename: d2p_pwm_en_tri_state_boost_mod6_reg.tp, offset:   62, bitpos: 11, Bit Width:  1
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD7 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod7", &H3E, 10, 1)    ' Filename: d2p_pwm_en_tri_state_boost_mod7_reg.tp, offset:   62, bitpos: 10, Bit Width:  1
        Public D2P_PWM_EN_TRI_STATE_BOOST_MOD8 As New stRegisterList("d2p_pwm_en_tri_state_boost_mod8", &H3E, 9, 1)     ' Filename: d2p_pwm_en_tri_state_boost_mod8_reg.tp, offset:   62, bitpos:  9, Bit Width:  1
        ''' <summary>
        ''' The three *_TRY_PASSWORD words at &amp;H98, &amp;H9A and &amp;H9C are in the RW range
        ''' and are not in ConversionRegisterList. The stored passwords are at &amp;H1E (cnfg),
        ''' &amp;H1C (trim) and &amp;H5C (user).
        ''' </summary>
        Public CNFG_TRY_PASSWORD As New stRegisterList("cnfg_try_password", &H98, 0, 16)                ' Filename: cnfg_try_password_reg.tp, offset:  152, bitpos:  0, Bit Width: 16
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", &H2A, 3, 1)                 ' Filename: read_protect_mode_reg.tp, offset:   42, bitpos:  3, Bit Width:  1
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", &H2A, 6, 2)           ' Filename: read_protect_section_reg.tp, offset:   42, bitpos:  6, Bit Width:  2
        Public TRIM_TRY_PASSWORD As New stRegisterList("trim_try_password", &H9A, 0, 16)                ' Filename: trim_try_password_reg.tp, offset:  154, bitpos:  0, Bit Width: 16
        Public USER_PASSWORD As New stRegisterList("user_password", &H5C, 0, 16)                        ' Filename: user_password_reg.tp, offset:   92, bitpos:  0, Bit Width: 16
        Public USER_TRY_PASSWORD As New stRegisterList("user_try_password", &H9C, 0, 16)                ' Filename: user_try_password_reg.tp, offset:  156, bitpos:  0, Bit Width: 16
        Public WRITE_PROTECT_FOREVER_OVERRIDE As New stRegisterList("write_protect_forever_override", &H94, 12, 1)  ' Filename: write_protect_forever_override_reg.tp, offset:  148, bitpos: 12, Bit Width:  1
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", &H2A, 2, 1)               ' Filename: write_protect_mode_reg.tp, offset:   42, bitpos:  2, Bit Width:  1
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", &H2A, 4, 2)         ' Filename: write_protect_section_reg.tp, offset:   42, bitpos:  4, Bit Width:  2
        ''' <summary>
        ''' Both of these are 3-bit fields in &amp;H40, and bits 8 and 12 around them belong to no
        ''' field here.
        ''' </summary>
        Public EN_DELAY_MODE As New stRegisterList("EN_delay_mode", &H40, 9, 3)                         ' Filename: EN_delay_mode_reg.tp, offset:   64, bitpos:  9, Bit Width:  3
        Public EN_DELAY_TIME As New stRegisterList("EN_delay_time", &H40, 13, 3)                        ' Filename: EN_delay_time_reg.tp, offset:   64, bitpos: 13, Bit Width:  3
        Public LOOP_1_READ_IOUT_SCALE As New stRegisterList("loop_1_read_iout_scale", &H24, 8, 1)       ' Filename: loop_1_read_iout_scale_reg.tp, offset:   36, bitpos:  8, Bit Width:  1
        Public IMON_MAX_CODE As New stRegisterList("imon_max_code", &H22, 5, 3)                         ' Filename: imon_max_code_reg.tp, offset:   34, bitpos:  5, Bit Width:  3
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", &H22, 13, 3)                          ' Filename: telemetry_bw_reg.tp, offset:   34, bitpos: 13, Bit Width:  3
        Public IR_TRIM_LOCK As New stRegisterList("ir_trim_lock", &H94, 15, 1)                          ' Filename: ir_trim_lock_reg.tp, offset:  148, bitpos: 15, Bit Width:  1

#Region "Loop 0"
        ''' <summary>
        ''' Loop 0 fields carry absolute offsets in the &amp;H400 block and no trailing comments,
        ''' but the arguments are still name, offset, bitpos, width. The fields at
        ''' &amp;H420..&amp;H447 form the loop-0 User range and are in ConversionRegisterList; the
        ''' trim, RO and RW fields further down are not.
        ''' </summary>
        Public L0_DVID_DOWN_OFFSET As New stRegisterList("L0_dvid_down_offset", &H434, 4, 4)
        Public L0_DVID_UP_OFFSET As New stRegisterList("L0_dvid_up_offset", &H434, 0, 4)
        ''' <summary>
        ''' L0_KP and L0_KI use bits 1..7 and 9..15 of &amp;H422. L0_KD uses bits 1..7 of &amp;H424,
        ''' below the two 4-bit pole fields at 8 and 12. Bit 0 of both words and bit 8 of &amp;H422
        ''' belong to no field here.
        ''' </summary>
        Public L0_KD As New stRegisterList("L0_kd", &H424, 1, 7)
        Public L0_KI As New stRegisterList("L0_ki", &H422, 9, 7)
        Public L0_KP As New stRegisterList("L0_kp", &H422, 1, 7)
        Public L0_KPOLE1 As New stRegisterList("L0_kpole1", &H424, 8, 4)
        Public L0_KPOLE2 As New stRegisterList("L0_kpole2", &H424, 12, 4)
        ''' <summary>
        ''' Word &amp;H434 holds L0_DVID_UP_OFFSET 0..3, L0_DVID_DOWN_OFFSET 4..7 and this field
        ''' 13..15. Bits 8..12 belong to no field here.
        ''' </summary>
        Public L0_TURNS_RATIO As New stRegisterList("L0_turns_ratio", &H434, 13, 3)
        Public L0_ERR_LTH As New stRegisterList("L0_err_lth", &H43A, 8, 4)
        ''' <summary>
        ''' Word &amp;H43A holds this field 0..2, L0_LOADLINE_BW 3..7, L0_ERR_LTH 8..11 and
        ''' L0_FORCE_OFF_TIME 12. Bits 13..15 belong to no field here.
        ''' </summary>
        Public L0_DB_DURATION As New stRegisterList("L0_db_duration", &H43A, 0, 3)
        Public L0_BBRK_FREQ_TH As New stRegisterList("L0_bbrk_freq_th", &H444, 9, 2)
        Public L0_DIODE_BRAKE As New stRegisterList("L0_diode_brake", &H440, 8, 1)
        Public L0_SEL_SVID_OR_PMBUS As New stRegisterList("L0_sel_svid_or_pmbus", &H42A, 9, 1)
        ''' <summary>
        ''' Word &amp;H43E is filled completely: L0_PSI_OC_EN 0, L0_PSI_OC_LIMIT 1..6,
        ''' L0_TEMPERATURE_OFFSET 7..11 and this field 12..15.
        ''' </summary>
        Public L0_VMAX_VALUE As New stRegisterList("L0_vmax_value", &H43E, 12, 4)
        Public L0_TC_OFFSET As New stRegisterList("L0_tc_offset", &H428, 0, 4)
        Public L0_DCR_SENSE As New stRegisterList("L0_dcr_sense", &H42A, 8, 1)
        Public L0_ISNS_D_GAIN As New stRegisterList("L0_isns_d_gain", &H440, 4, 4)
        ''' <summary>
        ''' Word &amp;H442 is four 4-bit fields: L0_VAUX_B1 at 0, this gain at 4, L0_VAUX_B2 at 8
        ''' and L0_ISNS_VAUX_GAIN2 at 12.
        ''' </summary>
        Public L0_ISNS_VAUX_GAIN1 As New stRegisterList("L0_isns_vaux_gain1", &H442, 4, 4)
        Public L0_ISNS_VAUX_GAIN2 As New stRegisterList("L0_isns_vaux_gain2", &H442, 12, 4)
        Public L0_VAUX_B1 As New stRegisterList("L0_vaux_b1", &H442, 0, 4)
        Public L0_DUTYC_NOM As New stRegisterList("L0_dutyc_nom", &H440, 0, 4)
        Public L0_VAUX_B2 As New stRegisterList("L0_vaux_b2", &H442, 8, 4)
        ''' <summary>
        ''' Word &amp;H446 holds L0_ISYN_P 1..3, L0_ISYN_IG_WINDOW 4..5, this field 6..7,
        ''' L0_IOUT_CALC_METHOD 8..9, L0_PWM_NEG_DLY 10..11, L0_DR_BLADE_MODE 12 and L0_PWM_POS_DLY
        ''' 13..15, with bit 0 belonging to no field here. This is the last word of the loop-0 User
        ''' range (End 1095 = &amp;H447).
        ''' </summary>
        Public L0_ISYN_I As New stRegisterList("L0_isyn_i", &H446, 6, 2)
        Public L0_ISYN_P As New stRegisterList("L0_isyn_p", &H446, 1, 3)
        Public L0_DR_BLADE_MODE As New stRegisterList("L0_dr_blade_mode", &H446, 12, 1)
        Public L0_PWM_NEG_DLY As New stRegisterList("L0_pwm_neg_dly", &H446, 10, 2)
        Public L0_PWM_POS_DLY As New stRegisterList("L0_pwm_pos_dly", &H446, 13, 3)
        Public L0_ISYN_IG_WINDOW As New stRegisterList("L0_isyn_ig_window", &H446, 4, 2)
        Public L0_INDUCTANCE_RECIPROCAL As New stRegisterList("L0_inductance_reciprocal", &H43C, 0, 8)
        Public L0_IOUT_CALC_METHOD As New stRegisterList("L0_iout_calc_method", &H446, 8, 2)
        ''' <summary>
        ''' Word &amp;H466 is in the loop-0 RO range: L0_VIN_LOW 1, L0_VIN_HIGH 2, this bit 3,
        ''' L0_SST_CURR_STATE 4..7, L0_VOUT_UV_FAULT_THRESH 9..11 and L0_VOUT_OV_FAULT_THRESH
        ''' 13..15.
        ''' </summary>
        Public L0_C_COMP_OUT As New stRegisterList("L0_c_comp_out", &H466, 3, 1)
        ''' <summary>
        ''' Bits 13..15 of &amp;H480 (with L0_VMAX_LOCK at 13) are in the loop-0 RW range and are
        ''' not in ConversionRegisterList.
        ''' </summary>
        Public L0_CLEAR_PHASE_FAULTS As New stRegisterList("L0_clear_phase_faults", &H480, 14, 1)
        Public L0_CLEAR_STICKY_CODES As New stRegisterList("L0_clear_sticky_codes", &H480, 15, 1)
        ''' <summary>
        ''' In the loop-0 trim words, &amp;H400 and &amp;H402 each split into a 5 mV low byte and a
        ''' 10 mV high byte. &amp;H404 holds this field at 6..7, L0_GPR_LOOP_TRIM_0 at 8..10 and
        ''' L0_VADC_OFFSET_TRIM at 11..15.
        ''' </summary>
        Public L0_D2A_AFE_COARSE_VID_TRIM As New stRegisterList("L0_d2a_afe_coarse_vid_trim", &H404, 6, 2)
        Public L0_D2A_AFE_OS_10MV_TRIM As New stRegisterList("L0_d2a_afe_os_10mv_trim", &H402, 8, 8)
        Public L0_D2A_AFE_OS_5MV_TRIM As New stRegisterList("L0_d2a_afe_os_5mv_trim", &H402, 0, 8)
        Public L0_D2A_BCT_BG_10MV_TRIM As New stRegisterList("L0_d2a_bct_bg_10mv_trim", &H400, 8, 8)
        Public L0_D2A_BCT_BG_5MV_TRIM As New stRegisterList("L0_d2a_bct_bg_5mv_trim", &H400, 0, 8)
        ''' <summary>
        ''' Word &amp;H462 has the sticky code in the low byte and the non-sticky code in the high
        ''' byte.
        ''' </summary>
        Public L0_FAIL_CODE_NONSTICK As New stRegisterList("L0_fail_code_nonstick", &H462, 8, 8)
        Public L0_FAIL_CODE_STICKY As New stRegisterList("L0_fail_code_sticky", &H462, 0, 8)
        Public L0_GPR_LOOP_RWP_0 As New stRegisterList("L0_gpr_loop_rwp_0", &H482, 0, 3)
        Public L0_GPR_LOOP_TRIM_0 As New stRegisterList("L0_gpr_loop_trim_0", &H404, 8, 3)
        Public L0_GPR_LOOP_USR_0 As New stRegisterList("L0_gpr_loop_usr_0", &H438, 0, 4)
        Public L0_IOUT_OC_FAST_RETRY As New stRegisterList("L0_iout_oc_fast_retry", &H482, 3, 1)
        Public L0_IOUT_OC_FAULT_THR As New stRegisterList("L0_iout_oc_fault_thr", &H46A, 8, 8)
        ''' <summary>
        ''' This field takes 13 bits at 3..15 of &amp;H468 (mask &amp;HFFF8), so a field value of
        ''' 100 shows up in the word as 800.
        ''' </summary>
        Public L0_OUTPUT_CURRENT As New stRegisterList("L0_output_current", &H468, 3, 13)
        Public L0_PROG_PW As New stRegisterList("L0_prog_pw", &H484, 0, 8)
        Public L0_PS_MODE As New stRegisterList("L0_ps_mode", &H460, 6, 2)
        Public L0_SST_CURR_STATE As New stRegisterList("L0_sst_curr_state", &H466, 4, 4)
        Public L0_SVID_SETTING As New stRegisterList("L0_svid_setting", &H460, 8, 8)
        Public L0_VADC_OFFSET_TRIM As New stRegisterList("L0_vadc_offset_trim", &H404, 11, 5)
        ''' <summary>
        ''' This field takes 9 bits at 7..15 of &amp;H464 (mask &amp;HFF80). Bits 0..6 of that word
        ''' belong to no field here.
        ''' </summary>
        Public L0_VID_DECODE As New stRegisterList("L0_vid_decode", &H464, 7, 9)
        Public L0_VID_DIRECT_MODE As New stRegisterList("L0_vid_direct_mode", &H482, 5, 2)
        ''' <summary>
        ''' Word &amp;H482 holds L0_GPR_LOOP_RWP_0 0..2, L0_IOUT_OC_FAST_RETRY 3, L0_VID_DIRECT_MODE
        ''' 5..6 and this 9-bit value at 7..15 (mask &amp;HFF80). Bit 4 belongs to no field here.
        ''' </summary>
        Public L0_VID_DIRECT_VALUE As New stRegisterList("L0_vid_direct_value", &H482, 7, 9)
        Public L0_VIN_HIGH As New stRegisterList("L0_vin_high", &H466, 2, 1)
        Public L0_VIN_LOW As New stRegisterList("L0_vin_low", &H466, 1, 1)
        Public L0_VOUT_OV_FAULT_THRESH As New stRegisterList("L0_vout_ov_fault_thresh", &H466, 13, 3)
        Public L0_VOUT_UV_FAULT_THRESH As New stRegisterList("L0_vout_uv_fault_thresh", &H466, 9, 3)
        Public L0_DVID_DELAY As New stRegisterList("L0_dvid_delay", &H42E, 4, 4)
        ''' <summary>
        ''' Word &amp;H420 is filled completely: the relative OVP enable 0 and threshold 1..3, the
        ''' relative UVP enable 4 and threshold 5..7, this field 8..9, L0_TSEN_FAULT_SHUTDOWN 10,
        ''' L0_TSEN_FAULT_EN 11 and L0_DUTYC_ADJ 12..15.
        ''' </summary>
        Public L0_SVID_SLEW_RATE_SLOW_DFLT As New stRegisterList("L0_svid_slew_rate_slow_dflt", &H420, 8, 2)
        Public L0_DVID_BODY_BRAKE_DELAY As New stRegisterList("L0_dvid_body_brake_delay", &H42E, 2, 2)
        Public L0_DVID_CAP_DOWN As New stRegisterList("L0_dvid_cap_down", &H426, 8, 8)
        Public L0_DVID_CAP_UP As New stRegisterList("L0_dvid_cap_up", &H426, 0, 8)
        ''' <summary>
        ''' Word &amp;H432 is filled completely: L0_HSPB_EXIT_LATENCY 0..3, this field 4..5,
        ''' L0_SVID_SLEW_RATE_SLOW 6..7, L0_HSPB_ENTER_LATENCY 8..10, L0_AUTO_PS_MODE 11,
        ''' L0_PS_OVERRIDE 12 and L0_PS_OVERRIDE_VAL 13..15.
        ''' </summary>
        Public L0_REDUCE_DVID_SPEED As New stRegisterList("L0_reduce_dvid_speed", &H432, 4, 2)
        ''' <summary>
        ''' Word &amp;H430 is filled completely: this field 0..3, L0_SVID_FINE_OFFSET 4..7 and
        ''' L0_SVID_VOUT_OFFSET 8..15.
        ''' </summary>
        Public L0_SVID_SLEW_RATE_FAST As New stRegisterList("L0_svid_slew_rate_fast", &H430, 0, 4)
        Public L0_SVID_SLEW_RATE_SLOW As New stRegisterList("L0_svid_slew_rate_slow", &H432, 6, 2)
        Public L0_PSI_OC_EN As New stRegisterList("L0_psi_oc_en", &H43E, 0, 1)
        Public L0_TSEN_FAULT_EN As New stRegisterList("L0_tsen_fault_en", &H420, 11, 1)
        Public L0_PI_FAULT_EN As New stRegisterList("L0_pi_fault_en", &H440, 9, 1)
        Public L0_TSEN_FAULT_SHUTDOWN As New stRegisterList("L0_tsen_fault_shutdown", &H420, 10, 1)
        Public L0_PHASE_CURRENT_LIMIT As New stRegisterList("L0_phase_current_limit", &H43C, 8, 8)
        Public L0_PSI_OC_LIMIT As New stRegisterList("L0_psi_oc_limit", &H43E, 1, 6)
        Public L0_EN_OVP_ON_DISABLE As New stRegisterList("L0_en_ovp_on_disable", &H438, 6, 1)
        Public L0_C_COMP_OVP_EN As New stRegisterList("L0_c_comp_ovp_en", &H438, 4, 1)
        Public L0_RELATIVE_OVP_THRESH_EN As New stRegisterList("L0_relative_ovp_thresh_en", &H420, 0, 1)
        Public L0_RELATIVE_OVP_THRESH As New stRegisterList("L0_relative_ovp_thresh", &H420, 1, 3)
        Public L0_C_COMP_UVP_EN As New stRegisterList("L0_c_comp_uvp_en", &H438, 5, 1)
        Public L0_RELATIVE_UVP_THRESH_EN As New stRegisterList("L0_relative_uvp_thresh_en", &H420, 4, 1)
        Public L0_RELATIVE_UVP_THRESH As New stRegisterList("L0_relative_uvp_thresh", &H420, 5, 3)
        Public L0_SVID_VID_STEP_SEL As New stRegisterList("L0_svid_vid_step_sel", &H42C, 13, 1)
        Public L0_DVID_SLOW_RAMP_AT_END As New stRegisterList("L0_dvid_slow_ramp_at_end", &H42E, 1, 1)
        ''' <summary>
        ''' Word &amp;H42E is filled completely: this bit 0, L0_DVID_SLOW_RAMP_AT_END 1,
        ''' L0_DVID_BODY_BRAKE_DELAY 2..3, L0_DVID_DELAY 4..7 and L0_SVID_VOUT_MAX 8..15.
        ''' </summary>
        Public L0_VR_SETTLED_AT_0 As New stRegisterList("L0_vr_settled_at_0", &H42E, 0, 1)
        Public L0_SVID_VR_READY_0V As New stRegisterList("L0_svid_vr_ready_0v", &H42C, 15, 1)
        Public L0_ICC_MAX As New stRegisterList("L0_icc_max", &H42A, 0, 8)
        Public L0_SVID_LOCK_VID As New stRegisterList("L0_svid_lock_vid", &H42C, 14, 1)
        Public L0_SVID_VOUT_MAX As New stRegisterList("L0_svid_vout_max", &H42E, 8, 8)
        Public L0_LOADLINE_BW As New stRegisterList("L0_loadline_bw", &H43A, 3, 5)
        Public L0_PS_OVERRIDE As New stRegisterList("L0_ps_override", &H432, 12, 1)
        Public L0_PS_OVERRIDE_VAL As New stRegisterList("L0_ps_override_val", &H432, 13, 3)
        Public L0_VMAX_LOCK As New stRegisterList("L0_vmax_lock", &H480, 13, 1)
        Public L0_DUTYC_ADJ As New stRegisterList("L0_dutyc_adj", &H420, 12, 4)
        Public L0_IIN_FIXED_OFFSET As New stRegisterList("L0_iin_fixed_offset", &H444, 11, 5)
        Public L0_IIN_PER_PHASE_OFFSET As New stRegisterList("L0_iin_per_phase_offset", &H444, 3, 5)
        Public L0_SVID_VOUT_OFFSET As New stRegisterList("L0_svid_vout_offset", &H430, 8, 8)
        Public L0_TEMPERATURE_OFFSET As New stRegisterList("L0_temperature_offset", &H43E, 7, 5)
        Public L0_SVID_FINE_OFFSET As New stRegisterList("L0_svid_fine_offset", &H430, 4, 4)
        Public L0_LSPB_EN As New stRegisterList("L0_lspb_en", &H438, 7, 1)
        Public L0_HSPB_EXIT_LATENCY As New stRegisterList("L0_hspb_exit_latency", &H432, 0, 4)
        Public L0_HSPB_ENTER_LATENCY As New stRegisterList("L0_hspb_enter_latency", &H432, 8, 3)
        Public L0_LE_TH As New stRegisterList("L0_le_th", &H42A, 12, 4)
        ''' <summary>
        ''' Word &amp;H440 is filled completely: L0_DUTYC_NOM 0..3, L0_ISNS_D_GAIN 4..7,
        ''' L0_DIODE_BRAKE 8, L0_PI_FAULT_EN 9 and this field 10..15.
        ''' </summary>
        Public L0_INDUCTOR_NI_THRESH As New stRegisterList("L0_inductor_ni_thresh", &H440, 10, 6)
        ''' <summary>
        ''' Word &amp;H428 holds L0_TC_OFFSET 0..3, L0_DIODE_EMU_X2 4, L0_DIODE_EMU_PW 5..7,
        ''' L0_DIODE_EMU_THRESH 9..11 and this field 12..15. Bit 8 belongs to no field here.
        ''' </summary>
        Public L0_DE_OFF_TIME_ADJ As New stRegisterList("L0_de_off_time_adj", &H428, 12, 4)
        Public L0_DIODE_EMU_PW As New stRegisterList("L0_diode_emu_pw", &H428, 5, 3)
        Public L0_DIODE_EMU_THRESH As New stRegisterList("L0_diode_emu_thresh", &H428, 9, 3)
        Public L0_DIODE_EMU_X2 As New stRegisterList("L0_diode_emu_x2", &H428, 4, 1)
        Public L0_AUTO_PS_MODE As New stRegisterList("L0_auto_ps_mode", &H432, 11, 1)
        Public L0_FORCE_OFF_TIME As New stRegisterList("L0_force_off_time", &H43A, 12, 1)
        Public L0_FORCE_PW As New stRegisterList("L0_force_pw", &H484, 15, 1)
        Public L0_MIN_PULSE_WIDTH As New stRegisterList("L0_min_pulse_width", &H438, 8, 4)
        ''' <summary>
        ''' Word &amp;H42C is filled completely: this boot value at 0..7, then the single bits
        ''' L0_DVID_ALERT_MODE 8, L0_SVID_ALERT_IN_DECAY 9, L0_SVID_ALERT_ON_0V 10,
        ''' L0_SVID_ALERT_ON_SLEW_RATE 11, L0_SVID_ALERT_ON_STARTUP 12, L0_SVID_VID_STEP_SEL 13,
        ''' L0_SVID_LOCK_VID 14 and L0_SVID_VR_READY_0V 15.
        ''' </summary>
        Public L0_SVID_VBOOT As New stRegisterList("L0_svid_vboot", &H42C, 0, 8)
        Public L0_SVID_ALERT_ON_0V As New stRegisterList("L0_svid_alert_on_0v", &H42C, 10, 1)
        Public L0_DVID_ALERT_MODE As New stRegisterList("L0_dvid_alert_mode", &H42C, 8, 1)
        Public L0_SVID_ALERT_IN_DECAY As New stRegisterList("L0_svid_alert_in_decay", &H42C, 9, 1)
        Public L0_SVID_ALERT_ON_SLEW_RATE As New stRegisterList("L0_svid_alert_on_slew_rate", &H42C, 11, 1)
        Public L0_SVID_ALERT_ON_STARTUP As New stRegisterList("L0_svid_alert_on_startup", &H42C, 12, 1)
#End Region

#Region "Loop 0 commands"
        ''' <summary>
        ''' Command words sit two bytes apart from &amp;H600 in PMBus command-code order, at offset
        ''' &amp;H600 + 2 × code. So PAGE (00h) is at &amp;H600, OPERATION (01h) at &amp;H602, and
        ''' READ_VIN (88h) at &amp;H600 + &amp;H110 = &amp;H710. Byte-wide commands take bits 8..15
        ''' of their word; word commands take all 16. These offsets lie above every Start/End range
        ''' in this class.
        ''' </summary>
        Public L0_CMD_CAPABILITY As New stRegisterList("L0_CMD_CAPABILITY", &H632, 0, 16)
        Public L0_CMD_CLEAR_FAULTS As New stRegisterList("L0_CMD_CLEAR_FAULTS", &H606, 0, 16)
        Public L0_CMD_FREQUENCY_SWITCH As New stRegisterList("L0_CMD_FREQUENCY_SWITCH", &H666, 0, 16)
        Public L0_CMD_IC_DEVICE_ID As New stRegisterList("L0_CMD_IC_DEVICE_ID", &H75A, 0, 16)
        Public L0_CMD_IC_DEVICE_REV As New stRegisterList("L0_CMD_IC_DEVICE_REV", &H75C, 0, 16)
        Public L0_CMD_IIN_OC_WARN_LIMIT As New stRegisterList("L0_CMD_IIN_OC_WARN_LIMIT", &H6BA, 0, 16)
        Public L0_CMD_IOUT_CAL_GAIN As New stRegisterList("L0_CMD_IOUT_CAL_GAIN", &H670, 0, 16)
        Public L0_CMD_IOUT_CAL_OFFSET As New stRegisterList("L0_CMD_IOUT_CAL_OFFSET", &H672, 0, 16)
        Public L0_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("L0_CMD_IOUT_OC_FAULT_LIMIT", &H68C, 0, 16)
        Public L0_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("L0_CMD_IOUT_OC_FAULT_RESPONSE", &H68E, 8, 8)
        Public L0_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("L0_CMD_IOUT_OC_WARN_LIMIT", &H694, 0, 16)
        Public L0_CMD_IOUT_PEAK As New stRegisterList("L0_CMD_IOUT_PEAK", &H7F0, 0, 16)
        Public L0_CMD_IOUT_SHARE_PH_WARN_LIMIT As New stRegisterList("L0_CMD_IOUT_SHARE_PH_WARN_LIMIT", &H7C6, 8, 8)
        Public L0_CMD_MFR_DATE As New stRegisterList("L0_CMD_MFR_DATE", &H73A, 0, 16)
        Public L0_CMD_MFR_I2C_ADDRESS As New stRegisterList("L0_CMD_MFR_I2C_ADDRESS", &H7AC, 0, 16)
        Public L0_CMD_MFR_ID As New stRegisterList("L0_CMD_MFR_ID", &H732, 0, 16)
        Public L0_CMD_MFR_MODEL As New stRegisterList("L0_CMD_MFR_MODEL", &H734, 0, 16)
        Public L0_CMD_MFR_OV_LIMIT_OFFSET As New stRegisterList("L0_CMD_MFR_OV_LIMIT_OFFSET", &H7CA, 0, 16)
        Public L0_CMD_MFR_PIN_MAX As New stRegisterList("L0_CMD_MFR_PIN_MAX", &H746, 8, 8)
        Public L0_CMD_MFR_REG_ACCESS As New stRegisterList("L0_CMD_MFR_REG_ACCESS", &H7A0, 0, 16)
        Public L0_CMD_MFR_REVISION As New stRegisterList("L0_CMD_MFR_REVISION", &H736, 0, 16)
        Public L0_CMD_MFR_UV_LIMIT_OFFSET As New stRegisterList("L0_CMD_MFR_UV_LIMIT_OFFSET", &H7CC, 0, 16)
        Public L0_CMD_MFR_VOUT_MAX As New stRegisterList("L0_CMD_MFR_VOUT_MAX", &H74A, 0, 16)
        Public L0_CMD_MFR_VOUT_MIN As New stRegisterList("L0_CMD_MFR_VOUT_MIN", &H748, 0, 16)
        Public L0_CMD_ON_OFF_CONFIG As New stRegisterList("L0_CMD_ON_OFF_CONFIG", &H604, 8, 8)
        Public L0_CMD_OPERATION As New stRegisterList("L0_CMD_OPERATION", &H602, 8, 8)
        Public L0_CMD_OT_FAULT_LIMIT As New stRegisterList("L0_CMD_OT_FAULT_LIMIT", &H69E, 0, 16)
        Public L0_CMD_OT_FAULT_RESPONSE As New stRegisterList("L0_CMD_OT_FAULT_RESPONSE", &H6A0, 8, 8)
        Public L0_CMD_OT_WARN_LIMIT As New stRegisterList("L0_CMD_OT_WARN_LIMIT", &H6A2, 0, 16)
        Public L0_CMD_PAGE As New stRegisterList("L0_CMD_PAGE", &H600, 0, 16)
        Public L0_CMD_PAGE_PLUS_READ As New stRegisterList("L0_CMD_PAGE_PLUS_READ", &H60C, 0, 16)
        Public L0_CMD_PAGE_PLUS_WRITE As New stRegisterList("L0_CMD_PAGE_PLUS_WRITE", &H60A, 0, 16)
        Public L0_CMD_PEAK_IOUT_WITH_VOUT As New stRegisterList("L0_CMD_PEAK_IOUT_WITH_VOUT", &H7F8, 0, 16)
        Public L0_CMD_PHASE_SHED_CONTROL As New stRegisterList("L0_CMD_PHASE_SHED_CONTROL", &H7E6, 8, 8)
        Public L0_CMD_PMBUS_REVISION As New stRegisterList("L0_CMD_PMBUS_REVISION", &H730, 0, 16)
        Public L0_CMD_PMBUS_SVID_VOUT_OFFSET As New stRegisterList("L0_CMD_PMBUS_SVID_VOUT_OFFSET", &H7AA, 8, 8)
        Public L0_CMD_POWER_GOOD_OFF As New stRegisterList("L0_CMD_POWER_GOOD_OFF", &H6BE, 0, 16)
        Public L0_CMD_POWER_GOOD_ON As New stRegisterList("L0_CMD_POWER_GOOD_ON", &H6BC, 0, 16)
        Public L0_CMD_POWER_STAGE_VENDOR_ID As New stRegisterList("L0_CMD_POWER_STAGE_VENDOR_ID", &H7F6, 8, 8)
        Public L0_CMD_READ_DUTY_CYCLE As New stRegisterList("L0_CMD_READ_DUTY_CYCLE", &H728, 0, 16)
        Public L0_CMD_READ_IIN As New stRegisterList("L0_CMD_READ_IIN", &H712, 0, 16)
        Public L0_CMD_READ_IOUT As New stRegisterList("L0_CMD_READ_IOUT", &H718, 0, 16)
        Public L0_CMD_READ_PIN As New stRegisterList("L0_CMD_READ_PIN", &H72E, 0, 16)
        Public L0_CMD_READ_POUT As New stRegisterList("L0_CMD_READ_POUT", &H72C, 0, 16)
        Public L0_CMD_READ_TEMPERATURE_1 As New stRegisterList("L0_CMD_READ_TEMPERATURE_1", &H71A, 0, 16)
        Public L0_CMD_READ_VIN As New stRegisterList("L0_CMD_READ_VIN", &H710, 0, 16)
        Public L0_CMD_READ_VOUT As New stRegisterList("L0_CMD_READ_VOUT", &H716, 0, 16)
        Public L0_CMD_READ_VOUT_TELEMETRY As New stRegisterList("L0_CMD_READ_VOUT_TELEMETRY", &H7A8, 0, 16)
        Public L0_CMD_RESTORE_DEFAULT_ALL As New stRegisterList("L0_CMD_RESTORE_DEFAULT_ALL", &H624, 0, 16)
        Public L0_CMD_RESTORE_USER_ALL As New stRegisterList("L0_CMD_RESTORE_USER_ALL", &H62C, 0, 16)
        Public L0_CMD_SMBALERT_MASK As New stRegisterList("L0_CMD_SMBALERT_MASK", &H636, 0, 16)
        Public L0_CMD_STATUS_BYTE As New stRegisterList("L0_CMD_STATUS_BYTE", &H6F0, 0, 16)
        ''' <summary>
        ''' Each STATUS_* byte command shares its word with the matching _MASK field, with the
        ''' status in the high byte and the mask in the low byte (here &amp;H6FC).
        ''' </summary>
        Public L0_CMD_STATUS_CML As New stRegisterList("L0_CMD_STATUS_CML", &H6FC, 8, 8)
        Public L0_CMD_STATUS_CML_MASK As New stRegisterList("L0_CMD_STATUS_CML_MASK", &H6FC, 0, 8)
        Public L0_CMD_STATUS_INPUT As New stRegisterList("L0_CMD_STATUS_INPUT", &H6F8, 8, 8)
        Public L0_CMD_STATUS_INPUT_MASK As New stRegisterList("L0_CMD_STATUS_INPUT_MASK", &H6F8, 0, 8)
        Public L0_CMD_STATUS_IOUT As New stRegisterList("L0_CMD_STATUS_IOUT", &H6F6, 8, 8)
        Public L0_CMD_STATUS_IOUT_MASK As New stRegisterList("L0_CMD_STATUS_IOUT_MASK", &H6F6, 0, 8)
        Public L0_CMD_STATUS_MFR_SPECIFIC As New stRegisterList("L0_CMD_STATUS_MFR_SPECIFIC", &H700, 8, 8)
        Public L0_CMD_STATUS_MFR_SPECIFIC_MASK As New stRegisterList("L0_CMD_STATUS_MFR_SPECIFIC_MASK", &H700, 0, 8)
        Public L0_CMD_STATUS_TEMPERATURE As New stRegisterList("L0_CMD_STATUS_TEMPERATURE", &H6FA, 8, 8)
        Public L0_CMD_STATUS_TEMPERATURE_MASK As New stRegisterList("L0_CMD_STATUS_TEMPERATURE_MASK", &H6FA, 0, 8)
        Public L0_CMD_STATUS_VOUT As New stRegisterList("L0_CMD_STATUS_VOUT", &H6F4, 8, 8)
        Public L0_CMD_STATUS_VOUT_MASK As New stRegisterList("L0_CMD_STATUS_VOUT_MASK", &H6F4, 0, 8)
        Public L0_CMD_STATUS_WORD As New stRegisterList("L0_CMD_STATUS_WORD", &H6F2, 0, 16)
        Public L0_CMD_STORE_USER_ALL As New stRegisterList("L0_CMD_STORE_USER_ALL", &H62A, 0, 16)
        Public L0_CMD_SVID_CMD_LOG_12 As New stRegisterList("L0_CMD_SVID_CMD_LOG_12", &H7C4, 0, 16)
        Public L0_CMD_SVID_CMD_LOG_34 As New stRegisterList("L0_CMD_SVID_CMD_LOG_34", &H7C2, 0, 16)
        Public L0_CMD_SVID_IOUT_OFFSET As New stRegisterList("L0_CMD_SVID_IOUT_OFFSET", &H7F2, 8, 8)
        Public L0_CMD_SVID_IOUT_SCALE As New stRegisterList("L0_CMD_SVID_IOUT_SCALE", &H7A2, 8, 8)
        Public L0_CMD_SVID_PMBUS_CONTROL As New stRegisterList("L0_CMD_SVID_PMBUS_CONTROL", &H7A4, 8, 8)
        Public L0_CMD_SVID_PWR_IN_OFFSET As New stRegisterList("L0_CMD_SVID_PWR_IN_OFFSET", &H7F4, 8, 8)
        Public L0_CMD_SYSTEM_PWR_IN_LIMIT As New stRegisterList("L0_CMD_SYSTEM_PWR_IN_LIMIT", &H7E0, 0, 16)
        Public L0_CMD_TOFF_DELAY As New stRegisterList("L0_CMD_TOFF_DELAY", &H6C8, 0, 16)
        Public L0_CMD_TOFF_FALL As New stRegisterList("L0_CMD_TOFF_FALL", &H6CA, 0, 16)
        Public L0_CMD_TON_DELAY As New stRegisterList("L0_CMD_TON_DELAY", &H6C0, 0, 16)
        Public L0_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("L0_CMD_TON_MAX_FAULT_LIMIT", &H6C4, 0, 16)
        Public L0_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("L0_CMD_TON_MAX_FAULT_RESPONSE", &H6C6, 8, 8)
        Public L0_CMD_TON_RISE As New stRegisterList("L0_CMD_TON_RISE", &H6C2, 0, 16)
        Public L0_CMD_USER_DATA_00 As New stRegisterList("L0_CMD_USER_DATA_00", &H760, 0, 16)
        Public L0_CMD_USER_DATA_01 As New stRegisterList("L0_CMD_USER_DATA_01", &H762, 0, 16)
        Public L0_CMD_VIN_OFF As New stRegisterList("L0_CMD_VIN_OFF", &H66C, 0, 16)
        Public L0_CMD_VIN_ON As New stRegisterList("L0_CMD_VIN_ON", &H66A, 0, 16)
        Public L0_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("L0_CMD_VIN_OV_FAULT_LIMIT", &H6AA, 0, 16)
        Public L0_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VIN_OV_FAULT_RESPONSE", &H6AC, 8, 8)
        Public L0_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("L0_CMD_VIN_UV_WARN_LIMIT", &H6B0, 0, 16)
        Public L0_CMD_VOUT_COMMAND As New stRegisterList("L0_CMD_VOUT_COMMAND", &H642, 0, 16)
        Public L0_CMD_VOUT_DROOP As New stRegisterList("L0_CMD_VOUT_DROOP", &H650, 0, 16)
        Public L0_CMD_VOUT_LOADLINE_DROOP As New stRegisterList("L0_CMD_VOUT_LOADLINE_DROOP", &H7B0, 8, 8)
        Public L0_CMD_VOUT_MARGIN_HIGH As New stRegisterList("L0_CMD_VOUT_MARGIN_HIGH", &H64A, 0, 16)
        Public L0_CMD_VOUT_MARGIN_LOW As New stRegisterList("L0_CMD_VOUT_MARGIN_LOW", &H64C, 0, 16)
        Public L0_CMD_VOUT_MAX As New stRegisterList("L0_CMD_VOUT_MAX", &H648, 0, 16)
        Public L0_CMD_VOUT_MODE As New stRegisterList("L0_CMD_VOUT_MODE", &H640, 8, 8)
        Public L0_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("L0_CMD_VOUT_OV_FAULT_LIMIT", &H680, 0, 16)
        Public L0_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VOUT_OV_FAULT_RESPONSE", &H682, 8, 8)
        Public L0_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("L0_CMD_VOUT_OV_WARN_LIMIT", &H684, 0, 16)
        Public L0_CMD_VOUT_PEAK As New stRegisterList("L0_CMD_VOUT_PEAK", &H7EC, 0, 16)
        Public L0_CMD_VOUT_TRANSITION_RATE As New stRegisterList("L0_CMD_VOUT_TRANSITION_RATE", &H64E, 0, 16)
        Public L0_CMD_VOUT_TRIM As New stRegisterList("L0_CMD_VOUT_TRIM", &H644, 0, 16)
        Public L0_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("L0_CMD_VOUT_UV_FAULT_LIMIT", &H688, 0, 16)
        Public L0_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("L0_CMD_VOUT_UV_FAULT_RESPONSE", &H68A, 8, 8)
        Public L0_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("L0_CMD_VOUT_UV_WARN_LIMIT", &H686, 0, 16)
        Public L0_CMD_VOUT_VALLEY As New stRegisterList("L0_CMD_VOUT_VALLEY", &H7EE, 0, 16)
        Public L0_CMD_WRITE_PROTECT As New stRegisterList("L0_CMD_WRITE_PROTECT", &H620, 8, 8)
#End Region

#Region "New"
        ''' <summary>
        ''' This list must stay after every field it names. Field initializers run in declaration
        ''' order, so a field declared below this line would not yet be constructed when the array
        ''' is built.
        ''' </summary>
        Public ConversionRegisterList As New List(Of stRegisterList)(New stRegisterList() {DELAY_OCP, DEAD_TIME1,
                                            DEAD_TIME2, DELAY_Q2_NEGEDGE, DELAY_Q2_POSEDGE, LOOP_1_PHASE_ACTIVE_MAX,
                                            MIN_OFF_TIME, P0_SYNC_ADJ, P1_SYNC_ADJ, P2_SYNC_ADJ, P3_SYNC_ADJ, PHASE_REF_CODE_OFFSET, _
                                            Q3_EXTENSION, USE_MEAS_PERIOD, ZC_BYPASS, D2A_SWCAP_REG_FREQ_SEL, DISABLE_OUTPUT, FAULT_PIN_POLARITY, LOOP_1_PHASE_ACTIVE_PS1, _
                                            D2P_ENABLE_LVT_THRESH, LOOP_2_PHASE_ACTIVE_MAX, LOOP_2_PHASE_ACTIVE_PS1, D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, _
                                            POR_SLEEP_MODE_EN, D2A_ISNS_AFE_EN_3MHZ_FILT, D2A_ISNS_AFE_EN_3MHZ_FILT_CH6_CH7, _
                                            CNFG_GPR_0, CNFG_MFR_EN_TORRITIX, CNFG_MFR_EN_HP, CNFG_NVM_ID_EN, CNFG_NVM_PROG_MAX, _
                                            CNFG_TSEN_SEL_MODE_TSEN1, CNFG_TSEN_SEL_MODE_TSEN2, D2P_SMB_ALERT_RESET_LVT_THRESH, GPR_USR_0, PACKAGE_CONFIG, _
                                            PS3_SLOW_CLK_DISABLE, GLOBAL_FAULT_EN, ENABLE_POC_FLAG, VAUX_UV_EN, VCC_UV_EN, EN_IOUT_OC_ON_CAT_FAULT, VCPU_HIGH_RELEASE_EN, _
                                            FIXED_OVP_THRESH, VRHOT_MODE, IIN_OC_WARN_ON_VRHOT_DISABLE, VAUX_UV_LTH, VAUX_UV_HTH, GPR_CUSTOMER, _
                                            I2C_DEVICE_ADDR, I2C_USE_ADDR_OFFSET, PMB_DEVICE_ADDR, I2C_ADD_DOUT_HOLD, _
                                            PMB_SALERT_DISABLE, PMB_TIMEOUT_DISABLE, I2C_ADD_DIN_HOLD, _
                                            PMB_PEC_MODE, PMB_MFR_DATE, PMB_MFR_ID, PMB_PAGE_PLUS_LATCH_NEW_PAGE, _
                                            PMB_USER_DATA_00, PMB_USER_DATA_01, PMB_NO_CML_ON_BUS_SCAN, _
                                            D2A_IMON_VDAC_PD, IIN_GAIN_ADJ, PI_CAL_CORRECT_EN, FIXED_MEASURED_IIN_OFFSET, PI_IIN_OUTPUT_AMP_GAIN, _
                                            INPUT_CURRENT_SCALE, IIN_CONFIG_SELECT, SVID_PIN_ALERT_THRESH, SVID_PWR_IN_MAX, SVID_ALLCALL_ADDR_1, _
                                            SVID_LOCAL_ADDR_1, VR125_LOOP_2_ADDR_ACTIVE, SVID_ALLCALL_ADDR_2, SVID_LOCAL_ADDR_2, SVID_HYSTERESIS_EN, _
                                            PS3_ISENSE_SHUTDOWN_DISABLE, SVID_DISABLE_PS_IN_DVID, PS4_ENABLE, SVID_POWER_STATE_READ_MODE, PS3_EXIT_LATENCY, _
                                            PS4_ACK_RESPONSE, PS4_ALLOW_LSADC_SHUTDOWN, PS4_ALLOW_SLEEP_MODE, PS4_DVID_OR_DECAY, SVID_TIMEOUT_VALUE, _
                                            IMVP8_MODE, VR125_MODE_NVM, VR13_MODE, SVID_ALERT_HALF_DRV_EN, SVID_AUTO_ALERT, SVID_CLK_HALF_DRV_EN, SVID_DATA_HALF_DRV_EN, _
                                            ISNS_USER_GAIN_PHASE_1, PH1_CURRENT_OFFSET, ISNS_USER_GAIN_PHASE_2, PH2_CURRENT_OFFSET, ISNS_USER_GAIN_PHASE_3, _
                                            PH3_CURRENT_OFFSET, ISNS_USER_GAIN_PHASE_4, PH4_CURRENT_OFFSET, ISNS_USER_GAIN_PHASE_5, ISNS_USER_GAIN_PHASE_6, _
                                            ISNS_USER_GAIN_PHASE_7, ISNS_USER_GAIN_PHASE_8, MAX_OFF_TIME, I2C_SCL_DEGLITCH_EN, I2C_SDA_DEGLITCH_EN, _
                                            SVID_DELAY_SKEW, SVID_FILTER_CORNER, SVID_GLITCH_EATER_DEL, SVID_TCO_DELAY_MODE, D2P_FAULT2_LVT_THRESH, _
                                            D2P_ID_FAULT1_GPIO_LVT_THRESH, D2P_ID_GPIO, D2P_ID_GPIO_OE_B, D2P_PSI1_TEST_VIN2_IIN_VAUX_LVT_THRESH, _
                                            D2P_PSI2_TSEN_2_LVT_THRESH, D2P_PWM_LVT_THRESH, D2P_PWRIN_ALERT_LVT_THRESH, D2P_SVID_ALL_LVT_THRESH, _
                                            D2P_SVID_PAD_OUTPUT_MODE, D2P_VRHOT_LVT_THRESH, D2P_VRRDY_LVT_THRESH, COMP_PWR_DN_DISABLE, AUTO_LOW_POWER_EN, _
                                            LOOP_1_PHASE1_THRESH, LOOP_1_PHASE2_DELTA, LOOP_1_PHASE3_DELTA, LOOP_1_PHASE4_DELTA, D2P_PWM_TRI_STATE_1SHOT_DEL, _
                                            BCC_TIME, PWM_EN_ATS_LOOP_1, PWM_EN_ATS_LOOP_2, D2P_PWM_EN_TRI_STATE_BOOST_MOD14, D2P_PWM_EN_TRI_STATE_BOOST_MOD5, _
                                            D2P_PWM_EN_TRI_STATE_BOOST_MOD6, D2P_PWM_EN_TRI_STATE_BOOST_MOD7, D2P_PWM_EN_TRI_STATE_BOOST_MOD8, _
                                            READ_PROTECT_MODE, READ_PROTECT_SECTION, USER_PASSWORD, WRITE_PROTECT_MODE, WRITE_PROTECT_SECTION, _
                                            EN_DELAY_MODE, EN_DELAY_TIME, LOOP_1_READ_IOUT_SCALE, IMON_MAX_CODE, TELEMETRY_BW, _
                                            L0_DVID_DOWN_OFFSET, L0_DVID_UP_OFFSET, L0_KD, L0_KI, L0_KP, L0_KPOLE1, L0_KPOLE2, L0_TURNS_RATIO, L0_ERR_LTH, L0_DB_DURATION, _
                                            L0_BBRK_FREQ_TH, L0_DIODE_BRAKE, L0_SEL_SVID_OR_PMBUS, L0_VMAX_VALUE, L0_TC_OFFSET, L0_DCR_SENSE, L0_ISNS_D_GAIN, _
                                            L0_ISNS_VAUX_GAIN1, L0_ISNS_VAUX_GAIN2, L0_VAUX_B1, L0_DUTYC_NOM, L0_VAUX_B2, L0_ISYN_I, _
                                            L0_ISYN_P, L0_DR_BLADE_MODE, L0_PWM_NEG_DLY, L0_PWM_POS_DLY, L0_ISYN_IG_WINDOW, L0_INDUCTANCE_RECIPROCAL, _
                                            L0_IOUT_CALC_METHOD, L0_GPR_LOOP_USR_0, L0_DVID_DELAY, _
                                            L0_SVID_SLEW_RATE_SLOW_DFLT, L0_DVID_BODY_BRAKE_DELAY, L0_DVID_CAP_DOWN, L0_DVID_CAP_UP, L0_REDUCE_DVID_SPEED, _
                                            L0_SVID_SLEW_RATE_FAST, L0_SVID_SLEW_RATE_SLOW, L0_PSI_OC_EN, L0_TSEN_FAULT_EN, L0_PI_FAULT_EN, _
                                            L0_TSEN_FAULT_SHUTDOWN, L0_PHASE_CURRENT_LIMIT, L0_PSI_OC_LIMIT, L0_EN_OVP_ON_DISABLE, L0_C_COMP_OVP_EN, _
                                            L0_RELATIVE_OVP_THRESH_EN, L0_RELATIVE_OVP_THRESH, L0_C_COMP_UVP_EN, L0_RELATIVE_UVP_THRESH_EN, _
                                            L0_RELATIVE_UVP_THRESH, L0_SVID_VID_STEP_SEL, L0_DVID_SLOW_RAMP_AT_END, L0_VR_SETTLED_AT_0, L0_SVID_VR_READY_0V, _
                                            L0_ICC_MAX, L0_SVID_LOCK_VID, L0_SVID_VOUT_MAX, L0_LOADLINE_BW, L0_PS_OVERRIDE, L0_PS_OVERRIDE_VAL, _
                                            L0_DUTYC_ADJ, L0_IIN_FIXED_OFFSET, L0_IIN_PER_PHASE_OFFSET, L0_SVID_VOUT_OFFSET, L0_TEMPERATURE_OFFSET, _
                                            L0_SVID_FINE_OFFSET, L0_LSPB_EN, L0_HSPB_EXIT_LATENCY, L0_HSPB_ENTER_LATENCY, L0_LE_TH, L0_INDUCTOR_NI_THRESH, _
                                            L0_DE_OFF_TIME_ADJ, L0_DIODE_EMU_PW, L0_DIODE_EMU_THRESH, L0_DIODE_EMU_X2, L0_AUTO_PS_MODE, L0_FORCE_OFF_TIME, _
                                            L0_MIN_PULSE_WIDTH, L0_SVID_VBOOT, L0_SVID_ALERT_ON_0V, L0_DVID_ALERT_MODE, L0_SVID_ALERT_IN_DECAY, L0_SVID_ALERT_ON_SLEW_RATE, _
                                            L0_SVID_ALERT_ON_STARTUP, L0_CMD_CAPABILITY, L0_CMD_CLEAR_FAULTS, L0_CMD_FREQUENCY_SWITCH, L0_CMD_IC_DEVICE_ID, _
                                            L0_CMD_IC_DEVICE_REV, L0_CMD_IIN_OC_WARN_LIMIT, L0_CMD_IOUT_CAL_GAIN, L0_CMD_IOUT_CAL_OFFSET, L0_CMD_IOUT_OC_FAULT_LIMIT, _
                                            L0_CMD_IOUT_OC_FAULT_RESPONSE, L0_CMD_IOUT_OC_WARN_LIMIT, L0_CMD_IOUT_PEAK, L0_CMD_IOUT_SHARE_PH_WARN_LIMIT, L0_CMD_MFR_DATE, _
                                            L0_CMD_MFR_I2C_ADDRESS, L0_CMD_MFR_ID, L0_CMD_MFR_MODEL, L0_CMD_MFR_OV_LIMIT_OFFSET, L0_CMD_MFR_PIN_MAX, L0_CMD_MFR_REG_ACCESS, _
                                            L0_CMD_MFR_REVISION, L0_CMD_MFR_UV_LIMIT_OFFSET, L0_CMD_MFR_VOUT_MAX, L0_CMD_MFR_VOUT_MIN, L0_CMD_ON_OFF_CONFIG, L0_CMD_OPERATION, _
                                            L0_CMD_OT_FAULT_LIMIT, L0_CMD_OT_FAULT_RESPONSE, L0_CMD_OT_WARN_LIMIT, L0_CMD_PAGE, L0_CMD_PAGE_PLUS_READ, L0_CMD_PAGE_PLUS_WRITE, _
                                            L0_CMD_PEAK_IOUT_WITH_VOUT, L0_CMD_PHASE_SHED_CONTROL, L0_CMD_PMBUS_REVISION, L0_CMD_PMBUS_SVID_VOUT_OFFSET, L0_CMD_POWER_GOOD_OFF, _
                                            L0_CMD_POWER_GOOD_ON, L0_CMD_POWER_STAGE_VENDOR_ID, L0_CMD_READ_DUTY_CYCLE, L0_CMD_READ_IIN, L0_CMD_READ_IOUT, L0_CMD_READ_PIN, _
                                            L0_CMD_READ_POUT, L0_CMD_READ_TEMPERATURE_1, L0_CMD_READ_VIN, L0_CMD_READ_VOUT, L0_CMD_READ_VOUT_TELEMETRY, L0_CMD_RESTORE_DEFAULT_ALL, _
                                            L0_CMD_RESTORE_USER_ALL, L0_CMD_SMBALERT_MASK, L0_CMD_STATUS_BYTE, L0_CMD_STATUS_CML, L0_CMD_STATUS_CML_MASK, L0_CMD_STATUS_INPUT, _
                                            L0_CMD_STATUS_INPUT_MASK, L0_CMD_STATUS_IOUT, L0_CMD_STATUS_IOUT_MASK, L0_CMD_STATUS_MFR_SPECIFIC, L0_CMD_STATUS_MFR_SPECIFIC_MASK, _
                                            L0_CMD_STATUS_TEMPERATURE, L0_CMD_STATUS_TEMPERATURE_MASK, L0_CMD_STATUS_VOUT, L0_CMD_STATUS_VOUT_MASK, L0_CMD_STATUS_WORD, _
                                            L0_CMD_STORE_USER_ALL, L0_CMD_SVID_CMD_LOG_12, L0_CMD_SVID_CMD_LOG_34, L0_CMD_SVID_IOUT_OFFSET, L0_CMD_SVID_IOUT_SCALE, _
                                            L0_CMD_SVID_PMBUS_CONTROL, L0_CMD_SVID_PWR_IN_OFFSET, L0_CMD_SYSTEM_PWR_IN_LIMIT, L0_CMD_TOFF_DELAY, L0_CMD_TOFF_FALL, _
                                            L0_CMD_TON_DELAY, L0_CMD_TON_MAX_FAULT_LIMIT, L0_CMD_TON_MAX_FAULT_RESPONSE, L0_CMD_TON_RISE, L0_CMD_USER_DATA_00, _
                                            L0_CMD_USER_DATA_01, L0_CMD_VIN_OFF, L0_CMD_VIN_ON, L0_CMD_VIN_OV_FAULT_LIMIT, L0_CMD_VIN_OV_FAULT_RESPONSE, _
                                            L0_CMD_VIN_UV_WARN_LIMIT, L0_CMD_VOUT_COMMAND, L0_CMD_VOUT_DROOP, L0_CMD_VOUT_LOADLINE_DROOP, L0_CMD_VOUT_MARGIN_HIGH, _
                                            L0_CMD_VOUT_MARGIN_LOW, L0_CMD_VOUT_MAX, L0_CMD_VOUT_MODE, L0_CMD_VOUT_OV_FAULT_LIMIT, L0_CMD_VOUT_OV_FAULT_RESPONSE, _
                                            L0_CMD_VOUT_OV_WARN_LIMIT, L0_CMD_VOUT_PEAK, L0_CMD_VOUT_TRANSITION_RATE, L0_CMD_VOUT_TRIM, L0_CMD_VOUT_UV_FAULT_LIMIT, _
                                            L0_CMD_VOUT_UV_FAULT_RESPONSE, L0_CMD_VOUT_UV_WARN_LIMIT, L0_CMD_VOUT_VALLEY, L0_CMD_WRITE_PROTECT})
#End Region

    End Class

End Module
