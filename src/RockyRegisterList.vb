''' <summary>
''' Members of a module are shared across the program, so Rocky can be named without qualifying it
''' by RockyRegisterList.
''' </summary>
Module RockyRegisterList

    ''' <summary>
    ''' There is one shared instance. Every bound and field below is a public mutable member, so a
    ''' change made through Rocky by one caller is seen by every other caller that uses Rocky.
    ''' </summary>
    Public Rocky As RockyRegisterClass = New RockyRegisterClass

    ''' <summary>
    ''' Each field entry is (name, word address, first bit, bit width). Addresses are always even,
    ''' so neighbouring 16-bit words differ by 2. In every entry the first bit plus the width is at
    ''' most 16, so a field never crosses into the next word. Fields that share a word do not
    ''' overlap. Loop n (0..3) repeats the same relative offsets at base 1024 * (n + 1). For
    ''' example, L2_KP sits at 3072 + 34 = 3106, the same +34 as L0_KP at 1058 and L3_KP at 4130.
    ''' </summary>
    Public Class RockyRegisterClass

        ''' <summary>
        ''' Field initializers of this class run before this body. None of them reads a bound, so
        ''' the order between the two groups does not matter. The bounds are literal numbers, not
        ''' computed from the Loop values plus a base. A change to the loop layout must therefore be
        ''' repeated by hand in the L0..L3 blocks and in every L0..L3 field below.
        ''' </summary>
        Public Sub New()


            'Common
            ComTrimStart = 0 '' Common Trim
            ' Each End in the common set equals the address of a word that fields use: 10 holds
            ' TEMPERATURE_OFFSET and GPR_TRIM_1, 100 holds A2D_LSADC_OUTPUT_DLY, and 252 holds
            ' SILICON_VER and PRODUCT_ID.
            ComTrimEnd = 10 '' Common Trim
            ' Common user fields use words 32 through 52. Words 82 and 84, declared under "Common
            ' User" below, fall in the read-only range 80..100 instead.
            ComUserStart = 32 '' Common User
            ComUserEnd = 64 '' Common User
            ' 80..100 in steps of 2 is (100 - 80) / 2 + 1 = 11 words.
            ComROStart = 80 '' FPGA Read Only
            ComROEnd = 100 '' FPGA Read Only
            ' 112..150 in steps of 2 is (150 - 112) / 2 + 1 = 20 words.
            ComRWStart = 112 '' FPGA Read/Write
            ComRWEnd = 150 '' FPGA Read/Write
            ' This range is three words: 248, 250 and 252. The fields in it are declared under the
            ' "Common Read/Write" and tester regions, not under a region of their own.
            ComUserROStart = 248 '' User Read Only
            ComUserROEnd = 252 '' User Read Only

            'Loop
            LoopTrimStart = 0     '' Common Trim
            LoopTrimEnd = 4        '' Common Trim
            LoopUserStart = 32    '' Common User
            LoopUserEnd = 62      '' Common User
            LoopROStart = 80      '' FPGA Read Only
            LoopROEnd = 80    '' FPGA Read Only
            LoopRWStart = 112 '' FPGA Read/Write
            LoopRWEnd = 114 '' FPGA Read/Write

            'Ldo
            LdoTrimStart = 0 '' Ldo Trim
            LdoTrimEnd = 0 '' Ldo Trim
            LdoUserStart = 0 '' Ldo User
            LdoUserEnd = 0 '' Ldo User
            LdoROStart = 0 '' Ldo Read Only
            LdoROEnd = 0 '' Ldo Read Only
            LdoRWStart = 0 '' Ldo Read/Write
            LdoRWEnd = 0 '' Ldo Read/Write

            'Loop 0
            L0_TrimStart = 1024 '' Common Trim
            L0_TrimEnd = 1028 '' Common Trim
            L0_UserStart = 1056 '' Common User
            L0_UserEnd = 1086 '' Common User
            L0_ROStart = 1104 '' FPGA Read Only
            L0_ROEnd = 1104 '' FPGA Read Only
            L0_RWStart = 1136 '' FPGA Read/Write
            L0_RWEnd = 1138 '' FPGA Read/Write

            'Loop 1
            L1_TrimStart = 2048 '' Common Trim
            L1_TrimEnd = 2052 '' Common Trim
            L1_UserStart = 2080 '' Common User
            L1_UserEnd = 2110 '' Common User
            L1_ROStart = 2128 '' FPGA Read Only
            L1_ROEnd = 2128 '' FPGA Read Only
            L1_RWStart = 2160 '' FPGA Read/Write
            L1_RWEnd = 2162 '' FPGA Read/Write

            'Loop 2
            L2_TrimStart = 3072 '' Common Trim
            L2_TrimEnd = 3076 '' Common Trim
            L2_UserStart = 3104 '' Common User
            L2_UserEnd = 3134 '' Common User
            L2_ROStart = 3152 '' FPGA Read Only
            L2_ROEnd = 3152 '' FPGA Read Only
            L2_RWStart = 3184 '' FPGA Read/Write
            L2_RWEnd = 3186 '' FPGA Read/Write

            'Loop 3
            L3_TrimStart = 4096 '' Common Trim
            L3_TrimEnd = 4100 '' Common Trim
            L3_UserStart = 4128 '' Common User
            L3_UserEnd = 4158 '' Common User
            L3_ROStart = 4176 '' FPGA Read Only
            L3_ROEnd = 4176 '' FPGA Read Only
            L3_RWStart = 4208 '' FPGA Read/Write
            L3_RWEnd = 4210 '' FPGA Read/Write

        End Sub


        ''' <summary>
        ''' These are public fields with no range check. Assigning one moves the bound for every
        ''' user of Rocky.
        ''' </summary>
        Public ComTrimStart As Integer
        Public ComTrimEnd As Integer
        Public ComUserStart As Integer
        Public ComUserEnd As Integer
        Public ComROStart As Integer
        Public ComROEnd As Integer
        Public ComRWStart As Integer
        Public ComRWEnd As Integer
        Public ComUserROStart As Integer
        Public ComUserROEnd As Integer

        ''' <summary>
        ''' These hold offsets relative to a loop base. Add 1024 * (n + 1) to get loop n's address.
        ''' </summary>
        Public LoopTrimStart As Integer
        Public LoopTrimEnd As Integer
        Public LoopUserStart As Integer
        Public LoopUserEnd As Integer
        Public LoopROStart As Integer
        Public LoopROEnd As Integer
        Public LoopRWStart As Integer
        Public LoopRWEnd As Integer

        Public LdoTrimStart As Integer
        Public LdoTrimEnd As Integer
        Public LdoUserStart As Integer
        Public LdoUserEnd As Integer
        Public LdoROStart As Integer
        Public LdoROEnd As Integer
        Public LdoRWStart As Integer
        Public LdoRWEnd As Integer

        Public L0_TrimStart As Integer
        Public L0_TrimEnd As Integer
        Public L0_UserStart As Integer
        Public L0_UserEnd As Integer
        Public L0_ROStart As Integer
        Public L0_ROEnd As Integer
        Public L0_RWStart As Integer
        Public L0_RWEnd As Integer

        Public L1_TrimStart As Integer
        Public L1_TrimEnd As Integer
        Public L1_UserStart As Integer
        Public L1_UserEnd As Integer
        Public L1_ROStart As Integer
        Public L1_ROEnd As Integer
        Public L1_RWStart As Integer
        Public L1_RWEnd As Integer

        Public L2_TrimStart As Integer
        Public L2_TrimEnd As Integer
        Public L2_UserStart As Integer
        Public L2_UserEnd As Integer
        Public L2_ROStart As Integer
        Public L2_ROEnd As Integer
        Public L2_RWStart As Integer
        Public L2_RWEnd As Integer

        Public L3_TrimStart As Integer
        Public L3_TrimEnd As Integer
        Public L3_UserStart As Integer
        Public L3_UserEnd As Integer
        Public L3_ROStart As Integer
        Public L3_ROEnd As Integer
        Public L3_RWStart As Integer
        Public L3_RWEnd As Integer

#Region "Registers"

#Region "Common Trim"
        ''' <summary>
        ''' The hex word in each trailing comment is the same address as the decimal argument, for
        ''' example 10 = 000A and 1030 = 0406. Word 0 is fully packed: bit 0 here, bit 1
        ''' TRIM_SYNC_ENABLE, bits 2..3 BGAP_DECODE, bits 4..7 BGAP_TS, and bits 8..15
        ''' PRODUCT_ID_OTP.
        ''' </summary>
        Public VCC_UV_TH As stRegisterList = New stRegisterList("vcc_uv_th", 0, 0, 1)  ' Word 0000   '' Select VCC UVP 00: 3.13V  01: 3.13V  10: 4.2V  11: 4.4V
        ''' <summary>
        ''' Bits 4..7 of word 0 (mask 0x00F0), values 0..15.
        ''' </summary>
        Public BGAP_TS As stRegisterList = New stRegisterList("bgap_ts", 0, 4, 4)  ' Word 0000   '' BG_TS trim
        ''' <summary>
        ''' Word 6 is fully packed: RDSON_TC in bits 0..5, GPR_TRIM_0 in bit 6, DISABLE_OUTPUT in
        ''' bits 7..11 and Q2_VT in bits 12..15. Writing one of them as a whole word also writes the
        ''' other three.
        ''' </summary>
        Public RDSON_TC As stRegisterList = New stRegisterList("rdson_tc", 6, 0, 6)  ' Word 0006   '' Temp Coefficient of FET RDSON
        Public Q2_VT As stRegisterList = New stRegisterList("q2_vt", 6, 12, 4)  ' Word 0006   '' Q2 Threshold Trim
        ''' <summary>
        ''' Bits 11..15 of word 10 (mask 0xF800). GPR_TRIM_1 takes bits 8..10, and no field in this
        ''' class uses bits 0..7.
        ''' </summary>
        Public TEMPERATURE_OFFSET As stRegisterList = New stRegisterList("temperature_offset", 10, 11, 5)  ' Word 000A   '' NDRIFT for thermal sensors

#End Region

#Region "Common User"

        ''' <summary>
        ''' Bits 3..7 of word 82 (mask 0x00F8). The five enables give values 0..31. No field in this
        ''' class uses bits 0..2 of word 82.
        ''' </summary>
        Public CHIP_ENABLES As stRegisterList = New stRegisterList("chip_enables", 82, 3, 5)  ' Word 0052   '' Chip Enable<4:0>
        Public VDRV_UV As stRegisterList = New stRegisterList("vdrv_uv", 82, 9, 1)  ' Word 0052   '' VDRV_UV Level Select 0:6.3V for 5-6 phase controller mode 1:8.3V for 4, 3, 2 & 1 phase controller mode
        Public MADC_ADDR_FILT As stRegisterList = New stRegisterList("madc_addr_filt", 82, 12, 4)  ' Word 0052   '' Main ADC smoothing filter length
        ''' <summary>
        ''' 4 bits, so image numbers 0..15.
        ''' </summary>
        Public NVM_USER_IMAGE_SEL As stRegisterList = New stRegisterList("nvm_user_image_sel", 84, 0, 4)  ' Word 0054   '' NVM USER IMAGE to load into user register at reset
        ''' <summary>
        ''' These are bits 6 and 7 of word 84. FORCE_NVM_USER_LOADED and FORCE_NVM_TRIM_LOADED sit
        ''' at the same bits 6 and 7 of word 112.
        ''' </summary>
        Public NVM_USER_LOADED As stRegisterList = New stRegisterList("nvm_user_loaded", 84, 6, 1)  ' Word 0054   '' NVM User IMG Loaded OK
        Public NVM_TRIM_LOADED As stRegisterList = New stRegisterList("nvm_trim_loaded", 84, 7, 1)  ' Word 0054   '' NVM Trim IMG Loaded OK

#End Region

#Region "Common ROs"

        ''' <summary>
        ''' The last-programmed CRC is the low byte and the calculated CRC the high byte of word 86,
        ''' so one word read returns both.
        ''' </summary>
        Public NVM_LAST_CRC As stRegisterList = New stRegisterList("nvm_last_crc", 86, 0, 8)  ' Word 0056   '' NVM CRC from last Program Word
        Public NVM_CALC_CRC As stRegisterList = New stRegisterList("nvm_calc_crc", 86, 8, 8)  ' Word 0056   '' NVM CRC calculated from the last Read data
        ''' <summary>
        ''' Word 88 layout: bit 0 here, bits 1..2 SYNC_STATE, bits 3..7 NVM_FSM_IFACE, bits 11..15
        ''' NVM_FSM_STATE. No field in this class uses bits 8..10.
        ''' </summary>
        Public SYNC_IN_RANGE As stRegisterList = New stRegisterList("sync_in_range", 88, 0, 1)  ' Word 0058   '' external clk input is within range
        Public SYNC_STATE As stRegisterList = New stRegisterList("sync_state", 88, 1, 2)  ' Word 0058   '' int_sync state
        Public NVM_FSM_IFACE As stRegisterList = New stRegisterList("nvm_fsm_iface", 88, 3, 5)  ' Word 0058   '' NVM state machine control values
        ''' <summary>
        ''' Bits 4..15, 12 bits, values 0..4095. No field in this class uses bits 0..3 of word 90.
        ''' </summary>
        Public FILTERED_MTP_CODE As stRegisterList = New stRegisterList("filtered_mtp_code", 90, 4, 12)  ' Word 005A   '' Smoothed MTP result
        ''' <summary>
        ''' The numbering runs opposite to bit order: _1 is the low byte (bits 0..7) of word 92 and
        ''' _0 is the high byte (bits 8..15).
        ''' </summary>
        Public TEMPERATURE_VALUE_1 As stRegisterList = New stRegisterList("temperature_value_1", 92, 0, 8)  ' Word 005C   '' Temperature value from three thermal sensors
        Public TEMPERATURE_VALUE_0 As stRegisterList = New stRegisterList("temperature_value_0", 92, 8, 8)  ' Word 005C   '' Temperature value from three thermal sensors
        ''' <summary>
        ''' The full reading is code * 4, because the two dropped low bits are zero. Code 255 gives
        ''' 255 * 4 = 1020 = 0x3FC, a 10-bit value.
        ''' </summary>
        Public VDRV_VALUE As stRegisterList = New stRegisterList("vdrv_value", 94, 0, 8)  ' Word 005E   '' 8 msb of vdrv adc reading, bottom 2 bits are always 00 Code of 255 gives 0x3FC In VDRV mode(VIN < 6V) scale = 7.143mV + 6 Volts In VCC mode(VIN >= 6V) scale = 14.286mV + 12 Volts
        ''' <summary>
        ''' The full reading is code * 8, because the three dropped low bits are zero. Code 255
        ''' gives 255 * 8 = 2040 = 0x7F8, an 11-bit value.
        ''' </summary>
        Public VCC_VALUE As stRegisterList = New stRegisterList("vcc_value", 94, 8, 8)  ' Word 005E   '' 8 msb of vcc adc reading, bottom 3 bits are always 000 Code of 255 gives 0x7F8 scale = 14.286mV + 12 Volts
        ''' <summary>
        ''' This is the low byte of word 96. FPGA_RO is the high byte.
        ''' </summary>
        Public DTB_DATA_OUT As stRegisterList = New stRegisterList("dtb_data_out", 96, 0, 8)  ' Word 0060   '' DTB data out
        ''' <summary>
        ''' The field spans bits 3..15 of word 98, so the raw word shifted right by 3 gives a value
        ''' 0..8191. No field in this class uses bits 0..2 of this word.
        ''' </summary>
        Public TOTAL_INPUT_POWER As stRegisterList = New stRegisterList("total_input_power", 98, 3, 13)  ' Word 0062   '' Sum of (VIN * IIN) for all active loops Data is shifted down by 3 (0x0800_0000)
        ''' <summary>
        ''' Bits 6..15, values 0..1023.
        ''' </summary>
        Public A2D_LSADC_OUTPUT_DLY As stRegisterList = New stRegisterList("a2d_lsadc_output_dly", 100, 6, 10)  ' Word 0064   '' LSADC Output Delay

#End Region

#Region "Common Read/Write"

        ''' <summary>
        ''' None of the words in this region (248, 250, 52) lies in ComRWStart..ComRWEnd (112..150).
        ''' 248 and 250 are in the user read-only range 248..252, and 52 is in the common user range
        ''' 32..64.
        ''' </summary>
        Public GPR_RO_USR_0 As stRegisterList = New stRegisterList("gpr_ro_usr_0", 248, 0, 16)  ' Word 00F8   '' User Status register
        Public GPR_RO_USR_1 As stRegisterList = New stRegisterList("gpr_ro_usr_1", 250, 0, 14)  ' Word 00FA   '' User Status register
        ''' <summary>
        ''' This shares word 250 with GPR_RO_USR_1 (bits 0..13). This field is bits 14..15 (mask
        ''' 0xC000).
        ''' </summary>
        Public A2D_DIE_ID As stRegisterList = New stRegisterList("a2d_die_id", 250, 14, 2)  ' Word 00FA   '' Reads out the DIE ID stored in bit 14 and 15 of the OTP
        ''' <summary>
        ''' Word 52 also holds GPR_USR_3 in bits 8..14 and ECS_OVERRIDE_OFFSET in bit 15.
        ''' </summary>
        Public ECS_SCALE As stRegisterList = New stRegisterList("ecs_scale", 52, 0, 8)  ' Word 0034      '' ECS Scale value override


#End Region

#End Region

#Region "Fields used by tester code only"

        ''' <summary>
        ''' Fields in this region interleave with the ones above inside the same words. For example,
        ''' word 0 is split among five fields declared in two regions.
        ''' </summary>
        Public TRIM_SYNC_ENABLE As stRegisterList = New stRegisterList("trim_sync_enable", 0, 1, 1)  ' Word 0000      '' trim_sync_enable Trim
        Public BGAP_DECODE As stRegisterList = New stRegisterList("bgap_decode", 0, 2, 2)  ' Word 0000      '' Bandgap trim Trim
        ''' <summary>
        ''' This has the same 8-bit width and high-byte position as PRODUCT_ID, but in trim word 0
        ''' instead of word 252.
        ''' </summary>
        Public PRODUCT_ID_OTP As stRegisterList = New stRegisterList("product_id_otp", 0, 8, 8)  ' Word 0000      '' device product id Trim
        Public TRIM_OSC As stRegisterList = New stRegisterList("trim_osc", 2, 0, 8)  ' Word 0002      '' Trims the oscillator frequency Trim
        Public TRIM_PREC_RES As stRegisterList = New stRegisterList("trim_prec_res", 2, 8, 8)  ' Word 0002      '' Trims 2 resistor fields Trim
        Public RST_IS_NULL As stRegisterList = New stRegisterList("rst_is_null", 4, 0, 1)  ' Word 0004      '' Restore input source is nullable to the default value in case of soft_reset Trim
        Public MISC_ADC_OFFSET As stRegisterList = New stRegisterList("misc_adc_offset", 4, 1, 7)  ' Word 0004      '' Trim value related to input amplifier (OSA) Trim
        Public MISC_ADC_SC As stRegisterList = New stRegisterList("misc_adc_sc", 4, 8, 8)  ' Word 0004      '' Trim value related to input amplifier (final gain scale) Trim
        Public GPR_TRIM_0 As stRegisterList = New stRegisterList("gpr_trim_0", 6, 6, 1)  ' Word 0006      '' General purpose trim register reserved for future releases Trim
        Public DISABLE_OUTPUT As stRegisterList = New stRegisterList("disable_output", 6, 7, 5)  ' Word 0006      '' Disable the DACs at power up Trim
        ''' <summary>
        ''' This is the whole 16-bit word 8, values 0..65535.
        ''' </summary>
        Public TRIM_PASSWORD As stRegisterList = New stRegisterList("trim_password", 8, 0, 16)  ' Word 0008      '' Write to unlock the trim register space Trim
        Public GPR_TRIM_1 As stRegisterList = New stRegisterList("gpr_trim_1", 10, 8, 3)  ' Word 000A      '' General purpose trim register reserved for future releases Trim
        Public GPR_USR_1 As stRegisterList = New stRegisterList("gpr_usr_1", 36, 1, 1)  ' Word 0024      '' General purpose user register reserved for future releases User
        Public ECS_OFFSET_REF_CODE As stRegisterList = New stRegisterList("ecs_offset_ref_code", 36, 8, 8)  ' Word 0024      '' Reference code used for ECS testing User
        Public ICS_OCP_RETRY_LIMIT As stRegisterList = New stRegisterList("ics_ocp_retry_limit", 38, 0, 2)  ' Word 0026      '' Enables the ICS over current retry limit User
        Public GPR_USR_2 As stRegisterList = New stRegisterList("gpr_usr_2", 38, 3, 1)  ' Word 0026      '' General purpose user register reserved for future releases User
        Public GPR_USR_3 As stRegisterList = New stRegisterList("gpr_usr_3", 52, 8, 7)  ' Word 0034      '' General purpose user register reserved for future releases User
        Public ECS_OVERRIDE_OFFSET As stRegisterList = New stRegisterList("ecs_override_offset", 52, 15, 1)  ' Word 0034      '' This bit overrides the SCALE and OFFSET code for calculations of ECS User
        ''' <summary>
        ''' Bits 3..7 of word 80 (mask 0x00F8). ADC_SADDR takes bits 12..15.
        ''' </summary>
        Public RO_SALERT As stRegisterList = New stRegisterList("ro_salert", 80, 3, 5)  ' Word 0050      '' Sticky Alert Flags SALERT Read Here POWER_BAD
        Public ADC_SADDR As stRegisterList = New stRegisterList("adc_saddr", 80, 12, 4)  ' Word 0050      '' memory register address for MTP data
        Public OSC_TRIM_PASS As stRegisterList = New stRegisterList("osc_trim_pass", 82, 8, 1)  ' Word 0052      '' NVM oscillator trim code generated from internal state machine
        Public MISC_ADC_RFLAG As stRegisterList = New stRegisterList("misc_adc_rflag", 82, 10, 2)  ' Word 0052      '' misc adc ready flag
        ''' <summary>
        ''' NVM_PTR_USR is bits 8..11 (0..15) and NVM_PTR_TRIM is bits 13..15 (0..7). No field in
        ''' this class uses bit 12 of word 84.
        ''' </summary>
        Public NVM_PTR_USR As stRegisterList = New stRegisterList("nvm_ptr_usr", 84, 8, 4)  ' Word 0054      '' NVM Read Pointer Usr
        Public NVM_PTR_TRIM As stRegisterList = New stRegisterList("nvm_ptr_trim", 84, 13, 3)  ' Word 0054      '' NVM Read Pointer Trim
        Public NVM_FSM_STATE As stRegisterList = New stRegisterList("nvm_fsm_state", 88, 11, 5)  ' Word 0058      '' NVM state machine state values
        Public FPGA_RO As stRegisterList = New stRegisterList("fpga_ro", 96, 8, 8)  ' Word 0060      '' FPGA register Read Only
        ''' <summary>
        ''' Word 112 is fully packed by this entry and the nine after it. This field covers bits
        ''' 0..2 (mask 0x0007).
        ''' </summary>
        Public GPR_RW_0 As stRegisterList = New stRegisterList("gpr_rw_0", 112, 0, 3)  ' Word 0070      '' General purpose R_W bits 4:2
        Public HSADC_EXT_CLK As stRegisterList = New stRegisterList("hsadc_ext_clk", 112, 3, 1)  ' Word 0070      '' HSADC external clock select using dtb_clk
        Public LSADC_EXT_CLK As stRegisterList = New stRegisterList("lsadc_ext_clk", 112, 4, 1)  ' Word 0070      '' LSADC external clock select using dtb_clk
        Public PREVENT_NVM_READ As stRegisterList = New stRegisterList("prevent_nvm_read", 112, 5, 1)  ' Word 0070      '' Block reads from Main and User MTP NVM bank
        Public FORCE_NVM_USER_LOADED As stRegisterList = New stRegisterList("force_nvm_user_loaded", 112, 6, 1)  ' Word 0070      '' Force nvm user loaded high
        Public FORCE_NVM_TRIM_LOADED As stRegisterList = New stRegisterList("force_nvm_trim_loaded", 112, 7, 1)  ' Word 0070      '' Force nvm trim loaded high
        Public GPR_RW_1 As stRegisterList = New stRegisterList("gpr_rw_1", 112, 8, 5)  ' Word 0070      '' General purpose R_W bits 12:8
        Public TEST_IN_PROGRESS As stRegisterList = New stRegisterList("test_in_progress", 112, 13, 1)  ' Word 0070      '' Test is in progress
        Public SCAN_MODE_EN As stRegisterList = New stRegisterList("scan_mode_en", 112, 14, 1)  ' Word 0070      '' Aurora scan mode enable
        ''' <summary>
        ''' Bit 15 of word 112 (mask 0x8000). A whole-word write to 112 also writes this bit.
        ''' </summary>
        Public SOFT_RESET As stRegisterList = New stRegisterList("soft_reset", 112, 15, 1)  ' Word 0070      '' Reset all registers except Trim register space
        Public GPR_RW_2 As stRegisterList = New stRegisterList("gpr_rw_2", 114, 0, 2)  ' Word 0072      '' General purpose R_W bits 1:0
        ''' <summary>
        ''' Word 114 is fully packed: bits 0..1 GPR_RW_2, single bits 2..7, bits 8..9 GPR_RW_4 and
        ''' bits 10..15 PROG_PW.
        ''' </summary>
        Public ICS_TRIM_ON As stRegisterList = New stRegisterList("ics_trim_on", 114, 2, 1)  ' Word 0072      '' Turn on the ICS Counter to measure Toff
        Public OSC_TRIM_EN As stRegisterList = New stRegisterList("osc_trim_en", 114, 3, 1)  ' Word 0072      '' Oscillator trim enable from FPGA
        Public REF_CLOCK_EN As stRegisterList = New stRegisterList("ref_clock_en", 114, 4, 1)  ' Word 0072      '' Enables the reference clock to control VID DAC update rate
        Public TEST_RST_IS_NULL As stRegisterList = New stRegisterList("test_rst_is_null", 114, 5, 1)  ' Word 0072      '' Controls whether the wedge select bit is NULL once all RSTs have been deasserted
        Public IS_INPUT_NULL As stRegisterList = New stRegisterList("is_input_null", 114, 6, 1)  ' Word 0072      '' Controls whether the wedge select bit is NULL before rocky communicates with kinetics(initial default value)
        Public GPR_RW_4 As stRegisterList = New stRegisterList("gpr_rw_4", 114, 8, 2)  ' Word 0072      '' General purpose R_W bits 9:8
        ''' <summary>
        ''' Bits 10..15 of word 114, values 0..63.
        ''' </summary>
        Public PROG_PW As stRegisterList = New stRegisterList("prog_pw", 114, 10, 6)  ' Word 0072      '' Programming pulse width
        ''' <summary>
        ''' Word 116 is fully packed: bits 0 and 1, the 6-bit MISC_ADC_SEL in bits 2..7, two 2-bit
        ''' fields in bits 8..11, then single bits 12..15.
        ''' </summary>
        Public MISC_ADC_FREEZE As stRegisterList = New stRegisterList("misc_adc_freeze", 116, 0, 1)  ' Word 0074      '' MISC ADC filter freeze
        Public MISC_ADC_TEMP_SEL As stRegisterList = New stRegisterList("misc_adc_temp_sel", 116, 1, 1)  ' Word 0074      '' MISC ADC input amplifier select
        ''' <summary>
        ''' 6 bits, values 0..63.
        ''' </summary>
        Public MISC_ADC_SEL As stRegisterList = New stRegisterList("misc_adc_sel", 116, 2, 6)  ' Word 0074      '' MISC ADC input select
        Public GPR_RW_5 As stRegisterList = New stRegisterList("gpr_rw_5", 116, 8, 2)  ' Word 0074      '' General purpose R_W bits 9:8
        Public TEMPERATURE_5U_SEL As stRegisterList = New stRegisterList("temperature_5u_sel", 116, 10, 2)  ' Word 0074      '' Control the 5uA bias current generation into the thermal sensors
        Public MADC_TEST_BYPASS As stRegisterList = New stRegisterList("madc_test_bypass", 116, 12, 1)  ' Word 0074      '' Force bypass main ADC filter
        Public FORCE_OVP_UVPB As stRegisterList = New stRegisterList("force_ovp_uvpb", 116, 13, 1)  ' Word 0074      '' Force all SW activities off and turn on all PDs and pull down
        Public FORCE_COMP_EN As stRegisterList = New stRegisterList("force_comp_en", 116, 14, 1)  ' Word 0074      '' Force comp_en on for FETs on/off
        Public FORCE_VBOOT As stRegisterList = New stRegisterList("force_vboot", 116, 15, 1)  ' Word 0074      '' Force BSTRAP(VBOOT) on for FETs on/off
        ''' <summary>
        ''' Bits 0..11, values 0..4095. DFT_MODE takes the top 4 bits of the same word.
        ''' </summary>
        Public GPR_RW_6 As stRegisterList = New stRegisterList("gpr_rw_6", 118, 0, 12)  ' Word 0076      '' General purpose R_W bits
        Public DFT_MODE As stRegisterList = New stRegisterList("dft_mode", 118, 12, 4)  ' Word 0076      '' DFT_MODE
        ''' <summary>
        ''' Word 120 is fully packed: bits 0..4, 5..6, 7, 8..9 and 10..15.
        ''' </summary>
        Public GPR_RW_7 As stRegisterList = New stRegisterList("gpr_rw_7", 120, 0, 5)  ' Word 0078      '' General purpose R_W bits
        Public ANALOG_MUX_SEL As stRegisterList = New stRegisterList("analog_mux_sel", 120, 5, 2)  ' Word 0078      '' Select analog input of ADC
        Public ANALOG_TB_EN As stRegisterList = New stRegisterList("analog_tb_en", 120, 7, 1)  ' Word 0078      '' Enable analog test bus
        Public GPR_RW_8 As stRegisterList = New stRegisterList("gpr_rw_8", 120, 8, 2)  ' Word 0078      '' General purpose R_W bits
        Public ANALOG_TB_SEL As stRegisterList = New stRegisterList("analog_tb_sel", 120, 10, 6)  ' Word 0078      '' Select analog test bus
        Public ANALOG_TEST_CTRL_A As stRegisterList = New stRegisterList("analog_test_ctrl_a", 122, 0, 8)  ' Word 007A      '' General purpose bits to diagnose analog subsystem A
        Public ANALOG_TEST_CTRL_B As stRegisterList = New stRegisterList("analog_test_ctrl_b", 122, 8, 8)  ' Word 007A      '' General purpose bits to diagnose analog subsystem B
        Public ANALOG_TEST_CTRL_C As stRegisterList = New stRegisterList("analog_test_ctrl_c", 124, 0, 8)  ' Word 007C      '' General purpose bits to diagnose analog subsystem C
        Public ANALOG_TEST_CTRL_D As stRegisterList = New stRegisterList("analog_test_ctrl_d", 124, 8, 8)  ' Word 007C      '' General purpose bits to diagnose analog subsystem D
        ''' <summary>
        ''' Word 126 is fully packed: bit 0, bits 1..7 DTB_DATA_SEL, bits 8..9, bits 10 and 11, bits
        ''' 12..13 CLK_SYNC_LTH, bits 14 and 15.
        ''' </summary>
        Public DTB_ENABLE As stRegisterList = New stRegisterList("dtb_enable", 126, 0, 1)  ' Word 007E      '' DTB enable
        Public DTB_DATA_SEL As stRegisterList = New stRegisterList("dtb_data_sel", 126, 1, 7)  ' Word 007E      '' DTB data select
        Public DTB_CLK_SEL As stRegisterList = New stRegisterList("dtb_clk_sel", 126, 8, 2)  ' Word 007E      '' DTB clock select
        Public FORCE_INITIAL_MEASURE As stRegisterList = New stRegisterList("force_initial_measure", 126, 10, 1)  ' Word 007E      '' Force initial measurement for soft_reset from FPGA register
        Public FORCE_INITIAL_MUX As stRegisterList = New stRegisterList("force_initial_mux", 126, 11, 1)  ' Word 007E      '' Force initial MUX for soft_reset from FPGA register
        Public CLK_SYNC_HYS As stRegisterList = New stRegisterList("clk_sync_hys", 126, 14, 1)  ' Word 007E      '' Hysteresis value for clock sync
        Public TRIM_CLOCK_EN As stRegisterList = New stRegisterList("trim_clock_en", 126, 15, 1)  ' Word 007E      '' Open/close TRM clock to improve EMI
        ''' <summary>
        ''' POWER_DOWNS_0, _1 and _2 together hold 16 + 16 + 8 = 40 bits.
        ''' </summary>
        Public POWER_DOWNS_0 As stRegisterList = New stRegisterList("power_downs_0", 128, 0, 16)  ' Word 0080      '' LSB all 16 bits of TEST PD register
        Public POWER_DOWNS_1 As stRegisterList = New stRegisterList("power_downs_1", 130, 0, 16)  ' Word 0082      '' MSB all 16 bits of TEST PD register
        Public GPR_RW_9 As stRegisterList = New stRegisterList("gpr_rw_9", 132, 0, 8)  ' Word 0084      '' General purpose R_W bits 7:0
        ''' <summary>
        ''' Only the high byte of word 132. GPR_RW_9 is the low byte.
        ''' </summary>
        Public POWER_DOWNS_2 As stRegisterList = New stRegisterList("power_downs_2", 132, 8, 8)  ' Word 0084      '' MSB 8 bits of TEST PD register
        Public GPR_RW_10 As stRegisterList = New stRegisterList("gpr_rw_10", 134, 0, 5)  ' Word 0086      '' General purpose R_W bits 4:0
        ''' <summary>
        ''' Bits 5..7 of word 134, values 0..7.
        ''' </summary>
        Public FPGA_RO_SEL As stRegisterList = New stRegisterList("fpga_ro_sel", 134, 5, 3)  ' Word 0086      '' Select the FPGA register which is mapped in FPGA_RO register for Read
        Public GPR_RW_11 As stRegisterList = New stRegisterList("gpr_rw_11", 134, 8, 5)  ' Word 0086      '' General purpose R_W bits 12:8
        ''' <summary>
        ''' Whole word 140, values 0..65535.
        ''' </summary>
        Public NVM_COMMAND As stRegisterList = New stRegisterList("nvm_command", 140, 0, 16)  ' Word 008C      '' Enable NVM command to FSM and Trim values
        Public SILICON_VER As stRegisterList = New stRegisterList("silicon_ver", 252, 0, 8)  ' Word 00FC      '' silicon version
        Public PRODUCT_ID As stRegisterList = New stRegisterList("product_id", 252, 8, 8)  ' Word 00FC      '' product id
        Public L0_INTERNAL_DRIVER As stRegisterList = New stRegisterList("l0_internal_driver", 36, 0, 1)  ' Word 0024      '' not used
        Public USR_SYNC_ENABLE As stRegisterList = New stRegisterList("usr_sync_enable", 38, 4, 1)  ' Word 0026      '' not used
        Public CLK_SYNC_LTH As stRegisterList = New stRegisterList("clk_sync_lth", 126, 12, 2)  ' Word 007E      '' not used
        Public VCC_UV_EN As stRegisterList = New stRegisterList("vcc_uv_en", 38, 7, 1)  ' Word 0026      '' not used
        Public VDRV_UV_EN As stRegisterList = New stRegisterList("vdrv_uv_en", 38, 6, 1)  ' Word 0026      '' not used
        Public GLOBAL_FAULT_EN As stRegisterList = New stRegisterList("global_fault_en", 34, 4, 1)  ' Word 0022      '' not used
        Public VCPU_HIGH_RELEASE_EN As stRegisterList = New stRegisterList("vcpu_high_release_en", 38, 5, 1)  ' Word 0026      '' not used
        Public GPR_RW_3 As stRegisterList = New stRegisterList("gpr_rw_3", 114, 7, 1)  ' Word 0072      '' not used
        Public FPGA_RW_0 As stRegisterList = New stRegisterList("fpga_rw_0", 142, 0, 8)  ' Word 008E      '' not used
        Public FPGA_RW_1 As stRegisterList = New stRegisterList("fpga_rw_1", 142, 8, 8)  ' Word 008E      '' not used
        Public FPGA_RW_2 As stRegisterList = New stRegisterList("fpga_rw_2", 144, 0, 8)  ' Word 0090      '' not used
        Public FPGA_RW_3 As stRegisterList = New stRegisterList("fpga_rw_3", 144, 8, 8)  ' Word 0090      '' not used
        Public FPGA_RW_4 As stRegisterList = New stRegisterList("fpga_rw_4", 146, 0, 8)  ' Word 0092      '' not used
        Public FPGA_RW_5 As stRegisterList = New stRegisterList("fpga_rw_5", 146, 8, 8)  ' Word 0092      '' not used
        Public FPGA_RW_6 As stRegisterList = New stRegisterList("fpga_rw_6", 148, 0, 8)  ' Word 0094      '' not used
        Public FPGA_RW_7 As stRegisterList = New stRegisterList("fpga_rw_7", 148, 8, 8)  ' Word 0094      '' not used
        Public FPGA_RW_8 As stRegisterList = New stRegisterList("fpga_rw_8", 150, 0, 8)  ' Word 0096      '' not used
        Public FPGA_RW_9 As stRegisterList = New stRegisterList("fpga_rw_9", 150, 8, 8)  ' Word 0096      '' not used
        Public FPGA_RW_10 As stRegisterList = New stRegisterList("fpga_rw_10", 152, 0, 8)  ' Word 0098      '' not used
        Public GPR_CUSTOMER As stRegisterList = New stRegisterList("gpr_customer", 50, 0, 16)  ' Word 0032      '' not used


#End Region

#Region "I2C"

        ''' <summary>
        ''' Word 32 is fully packed: bit 0, the 7-bit I2C address in bits 1..7, bit 8, and the 7-bit
        ''' PMB address in bits 9..15.
        ''' </summary>
        Public I2C_TAKE_ADDR_FROM_EXT As stRegisterList = New stRegisterList("i2c_take_addr_from_ext", 32, 0, 1)  ' Word 0020      '' Take I2C SLA from VID pin address
        ''' <summary>
        ''' This is a 7-bit value in bits 1..7, so addresses 0..127. Inside the word it appears
        ''' shifted left by one: address 0x40 reads as 0x0080.
        ''' </summary>
        Public I2C_DEVICE_ADDR As stRegisterList = New stRegisterList("i2c_device_addr", 32, 1, 7)  ' Word 0020      '' I2C serial address
        Public I2C_ADD_DATA_DELAY As stRegisterList = New stRegisterList("i2c_add_data_delay", 32, 8, 1)  ' Word 0020      '' required 800ns delay from SLA to Data
        ''' <summary>
        ''' Bits 9..15 (mask 0xFE00). Address 0x40 appears in the word as 0x40 &lt;&lt; 9 = 0x8000.
        ''' </summary>
        Public PMB_DEVICE_ADDR As stRegisterList = New stRegisterList("pmb_device_addr", 32, 9, 7)  ' Word 0020      '' PMB serial address
        Public I2C_HIGH_SPEED_MODE As stRegisterList = New stRegisterList("i2c_high_speed_mode", 34, 0, 1)  ' Word 0022      '' Enable the i2c high speed mode
        ''' <summary>
        ''' Word 42 layout: bit 0, bit 1, PMB_PEC_MODE in bits 2..3 (0..3) and PMB_MFR_REVISION in
        ''' bits 4..15.
        ''' </summary>
        Public PMB_TIMEOUT_DISABLE As stRegisterList = New stRegisterList("pmb_timeout_disable", 42, 0, 1)  ' Word 002A      '' Disable PMB 25ms(or 2ms) timeout
        Public PMB_SALERT_DISABLE As stRegisterList = New stRegisterList("pmb_salert_disable", 42, 1, 1)  ' Word 002A      '' Disable PMB SALERT
        Public PMB_PEC_MODE As stRegisterList = New stRegisterList("pmb_pec_mode", 42, 2, 2)  ' Word 002A      '' PMB PEC(Packet Error Checking)I2C, PMB and PECI
        ''' <summary>
        ''' Bits 4..15, 12 bits, values 0..4095.
        ''' </summary>
        Public PMB_MFR_REVISION As stRegisterList = New stRegisterList("pmb_mfr_revision", 42, 4, 12)  ' Word 002A      '' PMB MFR revision
        ''' <summary>
        ''' Words 44, 46 and 48 are each a single 16-bit field.
        ''' </summary>
        Public PMB_MFR_ID As stRegisterList = New stRegisterList("pmb_mfr_id", 44, 0, 16)  ' Word 002C      '' PMB MFR id
        Public PMB_MFR_DATE As stRegisterList = New stRegisterList("pmb_mfr_date", 46, 0, 16)  ' Word 002E      '' PMB MFR date
        Public PMB_MFR_MODEL As stRegisterList = New stRegisterList("pmb_mfr_model", 48, 0, 16)  ' Word 0030      '' PMB MFR model
        ''' <summary>
        ''' Bit 14 of word 134. WRITE_PROTECT_FOREVER_OVERRIDE (bit 13) and IR_TRIM_LOCK (bit 15)
        ''' share the same word.
        ''' </summary>
        Public I2C_PMB_ADDR_LOCK As stRegisterList = New stRegisterList("i2c_pmb_addr_lock", 134, 14, 1)  ' Word 0086      '' Device address is locked until soft_reset
#End Region

#Region "Common COMMON USER"
        ''' <summary>
        ''' Word 38 is fully packed by eleven fields declared in three regions. This one is bit 2.
        ''' </summary>
        Public D2A_IRS_DISABLE_INTERNAL_REGULATOR As stRegisterList = New stRegisterList("d2a_irs_disable_internal_regulator", 38, 2, 1)  ' Word 0026      '' Disable lower 3 DAC regulator
        ''' <summary>
        ''' Bits 2..7 of word 36, values 0..63.
        ''' </summary>
        Public LDO_IIN_BIAS_CURRENT As stRegisterList = New stRegisterList("ldo_iin_bias_current", 36, 2, 6)  ' Word 0024      '' LDO input bias current setting
        Public PAD_INPUT_THRESH_SEL_FOR_ENABLE_PINS As stRegisterList = New stRegisterList("pad_input_thresh_sel_for_enable_pins", 34, 1, 1)  ' Word 0022      '' Select larger input threshold for enable pin input
        Public PAD_INPUT_THRESH_SEL As stRegisterList = New stRegisterList("pad_input_thresh_sel", 34, 2, 1)  ' Word 0022      '' Select larger input threshold for enable pin input
        Public POR_STANDBY_MODE_EN As stRegisterList = New stRegisterList("por_standby_mode_en", 34, 5, 1)  ' Word 0022      '' Power on enabling in standby mode
        Public POR_SLEEP_MODE_EN As stRegisterList = New stRegisterList("por_sleep_mode_en", 34, 6, 1)  ' Word 0022      '' Power on enabling in sleep mode(including low power sleep
        ''' <summary>
        ''' Bits 10..12 of word 34, values 0..7. EXT_DR_MIN_PW sits just above in bits 13..15.
        ''' </summary>
        Public INT_DR_MIN_PW As stRegisterList = New stRegisterList("int_dr_min_pw", 34, 10, 3)  ' Word 0022      '' Set the minimum drive pulse width for internal drive
        Public EXT_DR_MIN_PW As stRegisterList = New stRegisterList("ext_dr_min_pw", 34, 13, 3)  ' Word 0022      '' Set the minimum drive pulse width for drive pins
        ''' <summary>
        ''' Bits 8..15 of word 38 are four 2-bit fields in this order: write mode, read mode, write
        ''' section, read section. Each takes 0..3.
        ''' </summary>
        Public WRITE_PROTECT_MODE As stRegisterList = New stRegisterList("write_protect_mode", 38, 8, 2)  ' Word 0026      '' Enable write protection for all 4 sections
        Public READ_PROTECT_MODE As stRegisterList = New stRegisterList("read_protect_mode", 38, 10, 2)  ' Word 0026      '' Enable read protection for all 4 sections
        Public WRITE_PROTECT_SECTION As stRegisterList = New stRegisterList("write_protect_section", 38, 12, 2)  ' Word 0026      '' Enable write protection by chaning the section Bank0
        Public READ_PROTECT_SECTION As stRegisterList = New stRegisterList("read_protect_section", 38, 14, 2)  ' Word 0026      '' Enable read protection by chaning the section Bank0
        ''' <summary>
        ''' 16 bits, values 0..65535. The try fields at words 136 and 138 have the same width.
        ''' </summary>
        Public USR_PASSWORD As stRegisterList = New stRegisterList("usr_password", 40, 0, 16)  ' Word 0028      '' Set the 16bit user password for write_protect
        Public WRITE_PROTECT_FOREVER_OVERRIDE As stRegisterList = New stRegisterList("write_protect_forever_override", 134, 13, 1)  ' Word 0086      '' Disable write protection forever until soft_reset
        Public USR_TRY_PASSWORD As stRegisterList = New stRegisterList("usr_try_password", 136, 0, 16)  ' Word 0088      '' Try the 16bit user password for write_protect
        Public TRIM_TRY_PASSWORD As stRegisterList = New stRegisterList("trim_try_password", 138, 0, 16)  ' Word 008A      '' Try the 16bit trim password for write_protect
        Public COMBINE_OUTPUTS_C_D As stRegisterList = New stRegisterList("combine_outputs_c_d", 34, 3, 1)  ' Word 0022      '' Combine output C and D into one gate output
        ''' <summary>
        ''' Bits 7..9 of word 34 (mask 0x0380), values 0..7. The field spans both bytes of the word.
        ''' </summary>
        Public TELEMETRY_BW As stRegisterList = New stRegisterList("telemetry_bw", 34, 7, 3)  ' Word 0022      '' Telemetry filter settings
        Public IR_TRIM_LOCK As stRegisterList = New stRegisterList("ir_trim_lock", 134, 15, 1)  ' Word 0086      '' Lock write access of IR_TRIM if it is ON and TRIM is LOCKED
#End Region

#Region "Loop 0"

#Region "Loop 0 Trim"
        ''' <summary>
        ''' Loop trim words are at +0, +2, +4 and +6 from the loop base. Word +0 is fully packed as
        ''' bits 0..1, 2..7, 8..9 and 10..15.
        ''' </summary>
        Public L0_D2A_AFE_COARSE_VID_TRIM As stRegisterList = New stRegisterList("L0_d2a_afe_coarse_vid_trim", 1024, 0, 2)  ' Word 0400      '' D2A_AFE_COARSE_VID_TRIM
        Public L0_D2A_ICS_OCPTRIM As stRegisterList = New stRegisterList("L0_d2a_ics_ocptrim", 1024, 2, 6)  ' Word 0400      '' d2a_ics_ocptrim Trim
        Public L0_D2A_ICS_CSA_GAIN As stRegisterList = New stRegisterList("L0_d2a_ics_csa_gain", 1024, 8, 2)  ' Word 0400      '' d2a_ics_csa_gain Trim
        Public L0_D2A_ICS_CSA_OSTRIM As stRegisterList = New stRegisterList("L0_d2a_ics_csa_ostrim", 1024, 10, 6)  ' Word 0400      '' d2a_ics_csa_ostrim Trim
        ''' <summary>
        ''' Word +2 is fully packed: bit 0 GPR_LOOP_TRIM_0 (declared in the User region), bits 1..3
        ''' here, bits 4..7 ECS_GM_TRIM and bits 8..15 AFE_OS_TRIM.
        ''' </summary>
        Public L0_D2A_ECS_OS_TRIM As stRegisterList = New stRegisterList("L0_d2a_ecs_os_trim", 1026, 1, 3)  ' Word 0402      '' d2a_ecs_os_trim Trim
        Public L0_D2A_ECS_GM_TRIM As stRegisterList = New stRegisterList("L0_d2a_ecs_gm_trim", 1026, 4, 4)  ' Word 0402      '' d2a_ecs_gm_trim Trim
        Public L0_D2A_AFE_OS_TRIM As stRegisterList = New stRegisterList("L0_d2a_afe_os_trim", 1026, 8, 8)  ' Word 0402      '' D2A_AFE_OS_TRIM
        ''' <summary>
        ''' Word +4 is fully packed: bits 0..4 DRIVER_DEAD_TIME_TRIM (declared in the User region),
        ''' bits 5..10 here and bits 11..15 VADC_OFFSET_TRIM.
        ''' </summary>
        Public L0_D2A_BCT_VID_TRIM As stRegisterList = New stRegisterList("L0_d2a_bct_vid_trim", 1028, 5, 6)  ' Word 0404      '' d2a_bct_vid_trim Trim
        Public L0_VADC_OFFSET_TRIM As stRegisterList = New stRegisterList("L0_vadc_offset_trim", 1028, 11, 5)  ' Word 0404      '' NDRIFT for LOOP volt ADC
        ''' <summary>
        ''' Word 1030 is base + 6. Its trailing comment drops the leading zero of 0406.
        ''' </summary>
        Public L0_ICS_SCALE As stRegisterList = New stRegisterList("L0_ics_scale", 1030, 8, 8)  ' Word 406      '' L0_ics_scale Trim
#End Region

#Region "Loop 0 User"
        ''' <summary>
        ''' This region mixes words from three ranges relative to base 1024: +2 and +4 (trim),
        ''' +32..+40 (user) and +80..+86 (read-only).
        ''' </summary>
        Public L0_GPR_LOOP_RO_0 As stRegisterList = New stRegisterList("L0_gpr_loop_ro_0", 1108, 0, 7)  ' Word 0454      '' LOOP User Status register
        Public L0_GPR_LOOP_RO_1 As stRegisterList = New stRegisterList("L0_gpr_loop_ro_1", 1110, 8, 1)  ' Word 0456      '' LOOP User Status register
        Public L0_VOUT_UV_FAULT_THRESH As stRegisterList = New stRegisterList("L0_vout_uv_fault_thresh", 1110, 9, 3)  ' Word 0456      '' VOUT UV threshold
        Public L0_GPR_LOOP_RO_2 As stRegisterList = New stRegisterList("L0_gpr_loop_ro_2", 1110, 12, 1)  ' Word 0456      '' LOOP User Status register
        ''' <summary>
        ''' Bits 13..15 of word 1110, values 0..7. The UV threshold sits at bits 9..11 of the same
        ''' word.
        ''' </summary>
        Public L0_VOUT_OV_FAULT_THRESH As stRegisterList = New stRegisterList("L0_vout_ov_fault_thresh", 1110, 13, 3)  ' Word 0456      '' VOUT OV threshold


        Public L0_D2A_ECS_GAIN As stRegisterList = New stRegisterList("L0_d2a_ecs_gain", 1064, 1, 3)  ' Word 0428      '' d2a_ecs_gain Trim
        Public L0_DAC_RESOLUTION As stRegisterList = New stRegisterList("L0_dac_resolution", 1062, 0, 1)  ' Word 0426      '' dac_resolution Trim
        Public L0_GPR_LOOP_TRIM_0 As stRegisterList = New stRegisterList("L0_gpr_loop_trim_0", 1026, 0, 1)  ' Word 0402      '' VID_FUL: Valid both in Rocky and Kinetics controller
        Public L0_DRIVER_DEAD_TIME_TRIM As stRegisterList = New stRegisterList("L0_driver_dead_time_trim", 1028, 0, 5)  ' Word 404      '' L0_driver_dead_time_trim Trim
        Public L0_GPR_LOOP_USR_0 As stRegisterList = New stRegisterList("L0_gpr_loop_usr_0", 1058, 0, 2)  ' Word 0422      '' LOOP User Status register
        Public L0_GPR_LOOP_USR_1 As stRegisterList = New stRegisterList("L0_gpr_loop_usr_1", 1058, 8, 2)  ' Word 0422      '' LOOP User Status register
        Public L0_LE_TH As stRegisterList = New stRegisterList("L0_le_th", 1060, 0, 2)  ' Word 424      '' L0_le_th Trim
        Public L0_COARSE_CST_ADJ As stRegisterList = New stRegisterList("L0_coarse_cst_adj", 1060, 2, 3)  ' Word 424      '' coarse_cst_adj Trim
        Public L0_FINE_CST_ADJ As stRegisterList = New stRegisterList("L0_fine_cst_adj", 1060, 5, 3)  ' Word 424      '' fine_cst_adj Trim
        Public L0_KPWM As stRegisterList = New stRegisterList("L0_kpwm", 1060, 12, 4)  ' Word 424      '' kpwm Trim
        Public L0_D2A_PWS_DRV_SEL As stRegisterList = New stRegisterList("L0_d2a_pws_drv_sel", 1064, 0, 1)  ' Word 428      '' d2a_pws_drv_sel Trim
        Public L0_GPR_LOOP_USR_3 As stRegisterList = New stRegisterList("L0_gpr_loop_usr_3", 1064, 4, 4)  ' Word 428      '' LOOP User Status register
        ''' <summary>
        ''' Low byte of word +80. IOUT_STARTUP_REF_CODE is the high byte.
        ''' </summary>
        Public L0_PULSE_DELAY As stRegisterList = New stRegisterList("L0_pulse_delay", 1104, 0, 8)  ' Word 0450      '' Number of clock cycles between gate dislights
        Public L0_IOUT_STARTUP_REF_CODE As stRegisterList = New stRegisterList("L0_iout_startup_ref_code", 1104, 8, 8)  ' Word 0450      '' Minimum  start up current ref code for the group
        ''' <summary>
        ''' The sticky code is the low byte and the non-sticky code the high byte of word +82.
        ''' CLEAR_STICKY_CODES is bit 15 of word +114.
        ''' </summary>
        Public L0_FAIL_CODE_STICKY As stRegisterList = New stRegisterList("L0_fail_code_sticky", 1106, 0, 8)  ' Word 0452      '' Sticky Fail code for LOOP
        Public L0_FAIL_CODE_NONSTICK As stRegisterList = New stRegisterList("L0_fail_code_nonstick", 1106, 8, 8)  ' Word 0452      '' Non-sticky Fail code for LOOP
        ''' <summary>
        ''' Bits 7..15 hold 9 bits, values 0..511. This is the same position and width as VID_DIRECT
        ''' in word +112, so a value read here can be written there without shifting.
        ''' </summary>
        Public L0_VID_DECODE As stRegisterList = New stRegisterList("L0_vid_decode", 1108, 7, 9)  ' Word 0454      '' VID value that the device is running on Full VID is recorded here
        Public L0_PS_MODE As stRegisterList = New stRegisterList("L0_ps_mode", 1110, 0, 1)  ' Word 0456      '' Indicate which power state is asserted
        Public L0_VIN_LOW As stRegisterList = New stRegisterList("L0_vin_low", 1110, 1, 1)  ' Word 0456      '' VIN ADC reading is low
        Public L0_VIN_HIGH As stRegisterList = New stRegisterList("L0_vin_high", 1110, 2, 1)  ' Word 0456      '' VIN ADC reading is high
        Public L0_C_COMP_OUT As stRegisterList = New stRegisterList("L0_c_comp_out", 1110, 3, 1)  ' Word 0456      '' Output of the comparator for the dithering feature
        ''' <summary>
        ''' Bits 4..7 of word +86, states 0..15.
        ''' </summary>
        Public L0_SST_CURR_STATE As stRegisterList = New stRegisterList("L0_sst_curr_state", 1110, 4, 4)  ' Word 0456      '' State of the SST controller
#End Region

#Region "Loop 0 Read / Write"
        ''' <summary>
        ''' Besides words +112 and +114, this region also declares fields in words +32..+40.
        ''' </summary>
        Public L0_GPR_LOOP_RW_0 As stRegisterList = New stRegisterList("L0_gpr_loop_rw_0", 1136, 0, 4)  ' Word 0470      '' LOOP General purpose R_W bits
        Public L0_VOUT_UV_BY_ADC As stRegisterList = New stRegisterList("L0_vout_uv_by_adc", 1136, 4, 1)  ' Word 0470      '' Vout_uv cleared by Vout ADC
        Public L0_CS_AAF_EN_LOOP1 As stRegisterList = New stRegisterList("L0_cs_aaf_en_loop1", 1136, 5, 1)  ' Word 0470      '' Enable anti-alias filter
        ''' <summary>
        ''' This is bit 6 of word 1136 (mask 0x0040). VID_DIRECT fills bits 7..15 of the same word,
        ''' so one write can set both. Enable plus VID 0x1FF gives 0x0040 + 0xFF80 = 0xFFC0.
        ''' </summary>
        Public L0_VID_DIRECT_EN As stRegisterList = New stRegisterList("L0_vid_direct_en", 1136, 6, 1)  ' Word 0470      '' Enable the VID direct write from FPGA register
        ''' <summary>
        ''' Word +38 is fully packed: bit 0 DAC_RESOLUTION, bits 1..3 here, bits 4..7 DIODE_EMU_PW,
        ''' bit 8 VIN_UVP_EN, bit 9 FIXED_OVP_THRESH and bits 10..15 INDUCTOR_NI_THRESH.
        ''' </summary>
        Public L0_DIODE_EMU_THRESH As stRegisterList = New stRegisterList("L0_diode_emu_thresh", 1062, 1, 3)  ' Word 0426      '' Threshold of 3 state comparator when ISNSN < 0
        Public L0_DIODE_EMU_PW As stRegisterList = New stRegisterList("L0_diode_emu_pw", 1062, 4, 4)  ' Word 0426      '' Pulse wdith of coarse and fine dithering pulses
        Public L0_INDUCTOR_NI_THRESH As stRegisterList = New stRegisterList("L0_inductor_ni_thresh", 1062, 10, 6)  ' Word 0426      '' Required current change to shut off dithering pulses
        ''' <summary>
        ''' Bit 15 of word +114 (mask 0x8000). It is the only field declared in that word.
        ''' </summary>
        Public L0_CLEAR_STICKY_CODES As stRegisterList = New stRegisterList("L0_clear_sticky_codes", 1138, 15, 1)  ' Word 0472      '' Clear the sticky fail code and alert bit
        Public L0_FIXED_OVP_THRESH As stRegisterList = New stRegisterList("L0_fixed_ovp_thresh", 1062, 9, 1)  ' Word 0426      '' OVP threshold to prevent setting the FSET gate
        Public L0_VIN_UVP_EN As stRegisterList = New stRegisterList("L0_vin_uvp_en", 1062, 8, 1)  ' Word 0426      '' Enable VIN UVP according to the setting
        ''' <summary>
        ''' 9 bits (mask 0xFF80), values 0..511.
        ''' </summary>
        Public L0_VID_DIRECT As stRegisterList = New stRegisterList("L0_vid_direct", 1136, 7, 9)  ' Word 0470      '' Full VID will be held in this register
        ''' <summary>
        ''' Word +32 is fully packed: IIN_OFFSET in bits 0..7, NUMBER_IN_GROUP in bits 8..11 and
        ''' INTERLEAVE_ORDER in bits 12..15.
        ''' </summary>
        Public L0_IIN_OFFSET As stRegisterList = New stRegisterList("L0_iin_offset", 1056, 0, 8)  ' Word 0420
        Public L0_DUTYC_ADJ As stRegisterList = New stRegisterList("L0_dutyc_adj", 1064, 8, 4)  ' Word 0428
        ''' <summary>
        ''' KP is bits 2..7 and KI is bits 10..15 of word +34, each 0..63. GPR_LOOP_USR_0 and _1
        ''' fill bits 0..1 and 8..9.
        ''' </summary>
        Public L0_KP As stRegisterList = New stRegisterList("L0_kp", 1058, 2, 6)  ' Word 0422
        Public L0_KI As stRegisterList = New stRegisterList("L0_ki", 1058, 10, 6)  ' Word 0422
        ''' <summary>
        ''' Word +36 is fully packed: LE_TH 0..1, COARSE_CST_ADJ 2..4, FINE_CST_ADJ 5..7, KPOLE1
        ''' 8..11 and KPWM 12..15.
        ''' </summary>
        Public L0_KPOLE1 As stRegisterList = New stRegisterList("L0_kpole1", 1060, 8, 4)  ' Word 0424
        ''' <summary>
        ''' Word +40 is fully packed: PWS_DRV_SEL 0, ECS_GAIN 1..3, GPR_LOOP_USR_3 4..7, DUTYC_ADJ
        ''' 8..11 and this field 12..15.
        ''' </summary>
        Public L0_DE_OFF_TIME_ADJ As stRegisterList = New stRegisterList("L0_de_off_time_adj", 1064, 12, 4)  ' Word 0428
        Public L0_NUMBER_IN_GROUP As stRegisterList = New stRegisterList("L0_number_in_group", 1056, 8, 4)  ' Word 0420
        Public L0_INTERLEAVE_ORDER As stRegisterList = New stRegisterList("L0_interleave_order", 1056, 12, 4)  ' Word 0420

#End Region

#End Region

#Region "Loop 1"

#Region "Loop 1 Trim"
        ''' <summary>
        ''' Same layout as loop 0 shifted by 1024: each L1 address is the L0 address + 1024, for
        ''' example 1058 becomes 2082.
        ''' </summary>
        Public L1_D2A_AFE_COARSE_VID_TRIM As stRegisterList = New stRegisterList("L1_d2a_afe_coarse_vid_trim", 2048, 0, 2)  ' Word 0800      '' D2A_AFE_COARSE_VID_TRIM
        Public L1_D2A_ICS_OCPTRIM As stRegisterList = New stRegisterList("L1_d2a_ics_ocptrim", 2048, 2, 6)  ' Word 0800      '' d2a_ics_ocptrim Trim
        Public L1_D2A_ICS_CSA_GAIN As stRegisterList = New stRegisterList("L1_d2a_ics_csa_gain", 2048, 8, 2)  ' Word 0800      '' d2a_ics_csa_gain Trim
        Public L1_D2A_ICS_CSA_OSTRIM As stRegisterList = New stRegisterList("L1_d2a_ics_csa_ostrim", 2048, 10, 6)  ' Word 0800      '' d2a_ics_csa_ostrim Trim
        Public L1_D2A_ECS_OS_TRIM As stRegisterList = New stRegisterList("L1_d2a_ecs_os_trim", 2050, 1, 3)  ' Word 0802      '' d2a_ecs_os_trim Trim
        Public L1_D2A_ECS_GM_TRIM As stRegisterList = New stRegisterList("L1_d2a_ecs_gm_trim", 2050, 4, 4)  ' Word 0802      '' d2a_ecs_gm_trim Trim
        Public L1_D2A_AFE_OS_TRIM As stRegisterList = New stRegisterList("L1_d2a_afe_os_trim", 2050, 8, 8)  ' Word 0802      '' D2A_AFE_OS_TRIM
        Public L1_D2A_BCT_VID_TRIM As stRegisterList = New stRegisterList("L1_d2a_bct_vid_trim", 2052, 5, 6)  ' Word 0804      '' d2a_bct_vid_trim Trim
        Public L1_VADC_OFFSET_TRIM As stRegisterList = New stRegisterList("L1_vadc_offset_trim", 2052, 11, 5)  ' Word 0804      '' NDRIFT for LOOP volt ADC
        Public L1_ICS_SCALE As stRegisterList = New stRegisterList("L1_ics_scale", 2054, 8, 8)  ' Word 806      '' L1_ics_scale Trim
#End Region

#Region "Loop 1 User"
        Public L1_GPR_LOOP_RO_0 As stRegisterList = New stRegisterList("L1_gpr_loop_ro_0", 2132, 0, 7)  ' Word 0854      '' LOOP User Status register
        Public L1_GPR_LOOP_RO_1 As stRegisterList = New stRegisterList("L1_gpr_loop_ro_1", 2134, 8, 1)  ' Word 0856      '' LOOP User Status register
        Public L1_VOUT_UV_FAULT_THRESH As stRegisterList = New stRegisterList("L1_vout_uv_fault_thresh", 2134, 9, 3)  ' Word 0856      '' VOUT UV threshold
        Public L1_GPR_LOOP_RO_2 As stRegisterList = New stRegisterList("L1_gpr_loop_ro_2", 2134, 12, 1)  ' Word 0856      '' LOOP User Status register
        Public L1_VOUT_OV_FAULT_THRESH As stRegisterList = New stRegisterList("L1_vout_ov_fault_thresh", 2134, 13, 3)  ' Word 0856      '' VOUT OV threshold
        Public L1_D2A_ECS_GAIN As stRegisterList = New stRegisterList("L1_d2a_ecs_gain", 2088, 1, 3)  ' Word 0828      '' d2a_ecs_gain Trim
        Public L1_DAC_RESOLUTION As stRegisterList = New stRegisterList("L1_dac_resolution", 2086, 0, 1)  ' Word 0826      '' dac_resolution Trim
        Public L1_GPR_LOOP_TRIM_0 As stRegisterList = New stRegisterList("L1_gpr_loop_trim_0", 2050, 0, 1)  ' Word 0802      '' VID_FUL: Valid both in Rocky and Kinetics controller
        Public L1_DRIVER_DEAD_TIME_TRIM As stRegisterList = New stRegisterList("L1_driver_dead_time_trim", 2052, 0, 5)  ' Word 804      '' L1_driver_dead_time_trim Trim
        Public L1_GPR_LOOP_USR_0 As stRegisterList = New stRegisterList("L1_gpr_loop_usr_0", 2082, 0, 2)  ' Word 0822      '' LOOP User Status register
        Public L1_GPR_LOOP_USR_1 As stRegisterList = New stRegisterList("L1_gpr_loop_usr_1", 2082, 8, 2)  ' Word 0822      '' LOOP User Status register
        Public L1_LE_TH As stRegisterList = New stRegisterList("L1_le_th", 2084, 0, 2)  ' Word 824      '' L1_le_th Trim
        Public L1_COARSE_CST_ADJ As stRegisterList = New stRegisterList("L1_coarse_cst_adj", 2084, 2, 3)  ' Word 824      '' coarse_cst_adj Trim
        Public L1_FINE_CST_ADJ As stRegisterList = New stRegisterList("L1_fine_cst_adj", 2084, 5, 3)  ' Word 824      '' fine_cst_adj Trim
        Public L1_KPWM As stRegisterList = New stRegisterList("L1_kpwm", 2084, 12, 4)  ' Word 824      '' kpwm Trim
        Public L1_D2A_PWS_DRV_SEL As stRegisterList = New stRegisterList("L1_d2a_pws_drv_sel", 2088, 0, 1)  ' Word 828      '' d2a_pws_drv_sel Trim
        Public L1_GPR_LOOP_USR_3 As stRegisterList = New stRegisterList("L1_gpr_loop_usr_3", 2088, 4, 4)  ' Word 828      '' LOOP User Status register
        Public L1_PULSE_DELAY As stRegisterList = New stRegisterList("L1_pulse_delay", 2128, 0, 8)  ' Word 0850      '' Number of clock cycles between gate dislights
        Public L1_IOUT_STARTUP_REF_CODE As stRegisterList = New stRegisterList("L1_iout_startup_ref_code", 2128, 8, 8)  ' Word 0850      '' Minimum  start up current ref code for the group
        Public L1_FAIL_CODE_STICKY As stRegisterList = New stRegisterList("L1_fail_code_sticky", 2130, 0, 8)  ' Word 0852      '' Sticky Fail code for LOOP
        Public L1_FAIL_CODE_NONSTICK As stRegisterList = New stRegisterList("L1_fail_code_nonstick", 2130, 8, 8)  ' Word 0852      '' Non-sticky Fail code for LOOP
        Public L1_VID_DECODE As stRegisterList = New stRegisterList("L1_vid_decode", 2132, 7, 9)  ' Word 0854      '' VID value that the device is running on Full VID is recorded here
        Public L1_PS_MODE As stRegisterList = New stRegisterList("L1_ps_mode", 2134, 0, 1)  ' Word 0856      '' Indicate which power state is asserted
        Public L1_VIN_LOW As stRegisterList = New stRegisterList("L1_vin_low", 2134, 1, 1)  ' Word 0856      '' VIN ADC reading is low
        Public L1_VIN_HIGH As stRegisterList = New stRegisterList("L1_vin_high", 2134, 2, 1)  ' Word 0856      '' VIN ADC reading is high
        Public L1_C_COMP_OUT As stRegisterList = New stRegisterList("L1_c_comp_out", 2134, 3, 1)  ' Word 0856      '' Output of the comparator for the dithering feature
        Public L1_SST_CURR_STATE As stRegisterList = New stRegisterList("L1_sst_curr_state", 2134, 4, 4)  ' Word 0856      '' State of the SST controller
#End Region

#Region "Loop 1 Read / Write"
        Public L1_GPR_LOOP_RW_0 As stRegisterList = New stRegisterList("L1_gpr_loop_rw_0", 2160, 0, 4)  ' Word 0870      '' LOOP General purpose R_W bits
        Public L1_VOUT_UV_BY_ADC As stRegisterList = New stRegisterList("L1_vout_uv_by_adc", 2160, 4, 1)  ' Word 0870      '' Vout_uv cleared by Vout ADC
        Public L1_CS_AAF_EN_LOOP1 As stRegisterList = New stRegisterList("L1_cs_aaf_en_loop1", 2160, 5, 1)  ' Word 0870      '' Enable anti-alias filter
        Public L1_VID_DIRECT_EN As stRegisterList = New stRegisterList("L1_vid_direct_en", 2160, 6, 1)  ' Word 0870      '' Enable the VID direct write from FPGA register
        Public L1_DIODE_EMU_THRESH As stRegisterList = New stRegisterList("L1_diode_emu_thresh", 2086, 1, 3)  ' Word 0826      '' Threshold of 3 state comparator when ISNSN < 0
        Public L1_DIODE_EMU_PW As stRegisterList = New stRegisterList("L1_diode_emu_pw", 2086, 4, 4)  ' Word 0826      '' Pulse wdith of coarse and fine dithering pulses
        Public L1_INDUCTOR_NI_THRESH As stRegisterList = New stRegisterList("L1_inductor_ni_thresh", 2086, 10, 6)  ' Word 0826      '' Required current change to shut off dithering pulses
        Public L1_CLEAR_STICKY_CODES As stRegisterList = New stRegisterList("L1_clear_sticky_codes", 2162, 15, 1)  ' Word 0872      '' Clear the sticky fail code and alert bit
        Public L1_FIXED_OVP_THRESH As stRegisterList = New stRegisterList("L1_fixed_ovp_thresh", 2086, 9, 1)  ' Word 0826      '' OVP threshold to prevent setting the FSET gate
        Public L1_VIN_UVP_EN As stRegisterList = New stRegisterList("L1_vin_uvp_en", 2086, 8, 1)  ' Word 0826      '' Enable VIN UVP according to the setting
        Public L1_VID_DIRECT As stRegisterList = New stRegisterList("L1_vid_direct", 2160, 7, 9)  ' Word 0870      '' Full VID will be held in this register
        Public L1_IIN_OFFSET As stRegisterList = New stRegisterList("L1_iin_offset", 2080, 0, 8)  ' Word 0820
        Public L1_DUTYC_ADJ As stRegisterList = New stRegisterList("L1_dutyc_adj", 2088, 8, 4)  ' Word 0828
        Public L1_KP As stRegisterList = New stRegisterList("L1_kp", 2082, 2, 6)  ' Word 0822
        Public L1_KI As stRegisterList = New stRegisterList("L1_ki", 2082, 10, 6)  ' Word 0822
        Public L1_KPOLE1 As stRegisterList = New stRegisterList("L1_kpole1", 2084, 8, 4)  ' Word 0824
        Public L1_DE_OFF_TIME_ADJ As stRegisterList = New stRegisterList("L1_de_off_time_adj", 2088, 12, 4)  ' Word 0828
        Public L1_NUMBER_IN_GROUP As stRegisterList = New stRegisterList("L1_number_in_group", 2080, 8, 4)  ' Word 0820
        Public L1_INTERLEAVE_ORDER As stRegisterList = New stRegisterList("L1_interleave_order", 2080, 12, 4)  ' Word 0820

#End Region

#End Region

#Region "Loop 2"

#Region "Loop 2 Trim"
        ''' <summary>
        ''' Same layout as loop 0 shifted by 2048, for example 1058 becomes 3106.
        ''' </summary>
        Public L2_D2A_AFE_COARSE_VID_TRIM As stRegisterList = New stRegisterList("L2_d2a_afe_coarse_vid_trim", 3072, 0, 2)  ' Word 0C00      '' D2A_AFE_COARSE_VID_TRIM
        Public L2_D2A_ICS_OCPTRIM As stRegisterList = New stRegisterList("L2_d2a_ics_ocptrim", 3072, 2, 6)  ' Word 0C00      '' d2a_ics_ocptrim Trim
        Public L2_D2A_ICS_CSA_GAIN As stRegisterList = New stRegisterList("L2_d2a_ics_csa_gain", 3072, 8, 2)  ' Word 0C00      '' d2a_ics_csa_gain Trim
        Public L2_D2A_ICS_CSA_OSTRIM As stRegisterList = New stRegisterList("L2_d2a_ics_csa_ostrim", 3072, 10, 6)  ' Word 0C00      '' d2a_ics_csa_ostrim Trim
        Public L2_D2A_ECS_OS_TRIM As stRegisterList = New stRegisterList("L2_d2a_ecs_os_trim", 3074, 1, 3)  ' Word 0C02      '' d2a_ecs_os_trim Trim
        Public L2_D2A_ECS_GM_TRIM As stRegisterList = New stRegisterList("L2_d2a_ecs_gm_trim", 3074, 4, 4)  ' Word 0C02      '' d2a_ecs_gm_trim Trim
        Public L2_D2A_AFE_OS_TRIM As stRegisterList = New stRegisterList("L2_d2a_afe_os_trim", 3074, 8, 8)  ' Word 0C02      '' D2A_AFE_OS_TRIM
        Public L2_D2A_BCT_VID_TRIM As stRegisterList = New stRegisterList("L2_d2a_bct_vid_trim", 3076, 5, 6)  ' Word 0C04      '' d2a_bct_vid_trim Trim
        Public L2_VADC_OFFSET_TRIM As stRegisterList = New stRegisterList("L2_vadc_offset_trim", 3076, 11, 5)  ' Word 0C04      '' NDRIFT for LOOP volt ADC
        Public L2_ICS_SCALE As stRegisterList = New stRegisterList("L2_ics_scale", 3078, 8, 8)  ' Word C06      '' L2_ics_scale Trim
#End Region

#Region "Loop 2 User"
        Public L2_GPR_LOOP_RO_0 As stRegisterList = New stRegisterList("L2_gpr_loop_ro_0", 3156, 0, 7)  ' Word 0C54      '' LOOP User Status register
        Public L2_GPR_LOOP_RO_1 As stRegisterList = New stRegisterList("L2_gpr_loop_ro_1", 3158, 8, 1)  ' Word 0C56      '' LOOP User Status register
        Public L2_VOUT_UV_FAULT_THRESH As stRegisterList = New stRegisterList("L2_vout_uv_fault_thresh", 3158, 9, 3)  ' Word 0C56      '' VOUT UV threshold
        Public L2_GPR_LOOP_RO_2 As stRegisterList = New stRegisterList("L2_gpr_loop_ro_2", 3158, 12, 1)  ' Word 0C56      '' LOOP User Status register
        Public L2_VOUT_OV_FAULT_THRESH As stRegisterList = New stRegisterList("L2_vout_ov_fault_thresh", 3158, 13, 3)  ' Word 0C56      '' VOUT OV threshold
        Public L2_D2A_ECS_GAIN As stRegisterList = New stRegisterList("L2_d2a_ecs_gain", 3112, 1, 3)  ' Word 0C28      '' d2a_ecs_gain Trim
        Public L2_DAC_RESOLUTION As stRegisterList = New stRegisterList("L2_dac_resolution", 3110, 0, 1)  ' Word 0C26      '' dac_resolution Trim
        Public L2_GPR_LOOP_TRIM_0 As stRegisterList = New stRegisterList("L2_gpr_loop_trim_0", 3074, 0, 1)  ' Word 0C02      '' VID_FUL: Valid both in Rocky and Kinetics controller
        Public L2_DRIVER_DEAD_TIME_TRIM As stRegisterList = New stRegisterList("L2_driver_dead_time_trim", 3076, 0, 5)  ' Word C04      '' L2_driver_dead_time_trim Trim
        Public L2_GPR_LOOP_USR_0 As stRegisterList = New stRegisterList("L2_gpr_loop_usr_0", 3106, 0, 2)  ' Word 0C22      '' LOOP User Status register
        Public L2_GPR_LOOP_USR_1 As stRegisterList = New stRegisterList("L2_gpr_loop_usr_1", 3106, 8, 2)  ' Word 0C22      '' LOOP User Status register
        Public L2_LE_TH As stRegisterList = New stRegisterList("L2_le_th", 3108, 0, 2)  ' Word C24      '' L2_le_th Trim
        Public L2_COARSE_CST_ADJ As stRegisterList = New stRegisterList("L2_coarse_cst_adj", 3108, 2, 3)  ' Word C24      '' coarse_cst_adj Trim
        Public L2_FINE_CST_ADJ As stRegisterList = New stRegisterList("L2_fine_cst_adj", 3108, 5, 3)  ' Word C24      '' fine_cst_adj Trim
        Public L2_KPWM As stRegisterList = New stRegisterList("L2_kpwm", 3108, 12, 4)  ' Word C24      '' kpwm Trim
        Public L2_D2A_PWS_DRV_SEL As stRegisterList = New stRegisterList("L2_d2a_pws_drv_sel", 3112, 0, 1)  ' Word C28      '' d2a_pws_drv_sel Trim
        Public L2_GPR_LOOP_USR_3 As stRegisterList = New stRegisterList("L2_gpr_loop_usr_3", 3112, 4, 4)  ' Word C28      '' LOOP User Status register
        Public L2_PULSE_DELAY As stRegisterList = New stRegisterList("L2_pulse_delay", 3152, 0, 8)  ' Word 0C50      '' Number of clock cycles between gate dislights
        Public L2_IOUT_STARTUP_REF_CODE As stRegisterList = New stRegisterList("L2_iout_startup_ref_code", 3152, 8, 8)  ' Word 0C50      '' Minimum  start up current ref code for the group
        Public L2_FAIL_CODE_STICKY As stRegisterList = New stRegisterList("L2_fail_code_sticky", 3154, 0, 8)  ' Word 0C52      '' Sticky Fail code for LOOP
        Public L2_FAIL_CODE_NONSTICK As stRegisterList = New stRegisterList("L2_fail_code_nonstick", 3154, 8, 8)  ' Word 0C52      '' Non-sticky Fail code for LOOP
        Public L2_VID_DECODE As stRegisterList = New stRegisterList("L2_vid_decode", 3156, 7, 9)  ' Word 0C54      '' VID value that the device is running on Full VID is recorded here
        Public L2_PS_MODE As stRegisterList = New stRegisterList("L2_ps_mode", 3158, 0, 1)  ' Word 0C56      '' Indicate which power state is asserted
        Public L2_VIN_LOW As stRegisterList = New stRegisterList("L2_vin_low", 3158, 1, 1)  ' Word 0C56      '' VIN ADC reading is low
        Public L2_VIN_HIGH As stRegisterList = New stRegisterList("L2_vin_high", 3158, 2, 1)  ' Word 0C56      '' VIN ADC reading is high
        Public L2_C_COMP_OUT As stRegisterList = New stRegisterList("L2_c_comp_out", 3158, 3, 1)  ' Word 0C56      '' Output of the comparator for the dithering feature
        Public L2_SST_CURR_STATE As stRegisterList = New stRegisterList("L2_sst_curr_state", 3158, 4, 4)  ' Word 0C56      '' State of the SST controller
#End Region

#Region "Loop 2 Read / Write"
        Public L2_GPR_LOOP_RW_0 As stRegisterList = New stRegisterList("L2_gpr_loop_rw_0", 3184, 0, 4)  ' Word 0C70      '' LOOP General purpose R_W bits
        Public L2_VOUT_UV_BY_ADC As stRegisterList = New stRegisterList("L2_vout_uv_by_adc", 3184, 4, 1)  ' Word 0C70      '' Vout_uv cleared by Vout ADC
        Public L2_CS_AAF_EN_LOOP1 As stRegisterList = New stRegisterList("L2_cs_aaf_en_loop1", 3184, 5, 1)  ' Word 0C70      '' Enable anti-alias filter
        Public L2_VID_DIRECT_EN As stRegisterList = New stRegisterList("L2_vid_direct_en", 3184, 6, 1)  ' Word 0C70      '' Enable the VID direct write from FPGA register
        Public L2_DIODE_EMU_THRESH As stRegisterList = New stRegisterList("L2_diode_emu_thresh", 3110, 1, 3)  ' Word 0C26      '' Threshold of 3 state comparator when ISNSN < 0
        Public L2_DIODE_EMU_PW As stRegisterList = New stRegisterList("L2_diode_emu_pw", 3110, 4, 4)  ' Word 0C26      '' Pulse wdith of coarse and fine dithering pulses
        Public L2_INDUCTOR_NI_THRESH As stRegisterList = New stRegisterList("L2_inductor_ni_thresh", 3110, 10, 6)  ' Word 0C26      '' Required current change to shut off dithering pulses
        Public L2_CLEAR_STICKY_CODES As stRegisterList = New stRegisterList("L2_clear_sticky_codes", 3186, 15, 1)  ' Word 0C72      '' Clear the sticky fail code and alert bit
        Public L2_FIXED_OVP_THRESH As stRegisterList = New stRegisterList("L2_fixed_ovp_thresh", 3110, 9, 1)  ' Word 0C26      '' OVP threshold to prevent setting the FSET gate
        Public L2_VIN_UVP_EN As stRegisterList = New stRegisterList("L2_vin_uvp_en", 3110, 8, 1)  ' Word 0C26      '' Enable VIN UVP according to the setting
        Public L2_VID_DIRECT As stRegisterList = New stRegisterList("L2_vid_direct", 3184, 7, 9)  ' Word 0C70      '' Full VID will be held in this register
        Public L2_IIN_OFFSET As stRegisterList = New stRegisterList("L2_iin_offset", 3104, 0, 8)  ' Word 0C20
        Public L2_DUTYC_ADJ As stRegisterList = New stRegisterList("L2_dutyc_adj", 3112, 8, 4)  ' Word 0C28
        Public L2_KP As stRegisterList = New stRegisterList("L2_kp", 3106, 2, 6)  ' Word 0C22
        Public L2_KI As stRegisterList = New stRegisterList("L2_ki", 3106, 10, 6)  ' Word 0C22
        Public L2_KPOLE1 As stRegisterList = New stRegisterList("L2_kpole1", 3108, 8, 4)  ' Word 0C24
        Public L2_DE_OFF_TIME_ADJ As stRegisterList = New stRegisterList("L2_de_off_time_adj", 3112, 12, 4)  ' Word 0C28
        Public L2_NUMBER_IN_GROUP As stRegisterList = New stRegisterList("L2_number_in_group", 3104, 8, 4)  ' Word 0C20
        Public L2_INTERLEAVE_ORDER As stRegisterList = New stRegisterList("L2_interleave_order", 3104, 12, 4)  ' Word 0C20

#End Region

#End Region

#Region "Loop 3"

#Region "Loop 3 Trim"
        ''' <summary>
        ''' Same layout as loop 0 shifted by 3072, for example 1058 becomes 4130.
        ''' </summary>
        Public L3_D2A_AFE_COARSE_VID_TRIM As stRegisterList = New stRegisterList("L3_d2a_afe_coarse_vid_trim", 4096, 0, 2)  ' Word 1000      '' D2A_AFE_COARSE_VID_TRIM
        Public L3_D2A_ICS_OCPTRIM As stRegisterList = New stRegisterList("L3_d2a_ics_ocptrim", 4096, 2, 6)  ' Word 1000      '' d2a_ics_ocptrim Trim
        Public L3_D2A_ICS_CSA_GAIN As stRegisterList = New stRegisterList("L3_d2a_ics_csa_gain", 4096, 8, 2)  ' Word 1000      '' d2a_ics_csa_gain Trim
        Public L3_D2A_ICS_CSA_OSTRIM As stRegisterList = New stRegisterList("L3_d2a_ics_csa_ostrim", 4096, 10, 6)  ' Word 1000      '' d2a_ics_csa_ostrim Trim
        Public L3_D2A_ECS_OS_TRIM As stRegisterList = New stRegisterList("L3_d2a_ecs_os_trim", 4098, 1, 3)  ' Word 1002      '' d2a_ecs_os_trim Trim
        Public L3_D2A_ECS_GM_TRIM As stRegisterList = New stRegisterList("L3_d2a_ecs_gm_trim", 4098, 4, 4)  ' Word 1002      '' d2a_ecs_gm_trim Trim
        Public L3_D2A_AFE_OS_TRIM As stRegisterList = New stRegisterList("L3_d2a_afe_os_trim", 4098, 8, 8)  ' Word 1002      '' D2A_AFE_OS_TRIM
        Public L3_D2A_BCT_VID_TRIM As stRegisterList = New stRegisterList("L3_d2a_bct_vid_trim", 4100, 5, 6)  ' Word 1004      '' d2a_bct_vid_trim Trim
        Public L3_VADC_OFFSET_TRIM As stRegisterList = New stRegisterList("L3_vadc_offset_trim", 4100, 11, 5)  ' Word 1004      '' NDRIFT for LOOP volt ADC
        Public L3_ICS_SCALE As stRegisterList = New stRegisterList("L3_ics_scale", 4102, 8, 8)  ' Word 1006      '' L3_ics_scale Trim
#End Region

#Region "Loop 3 User"
        Public L3_GPR_LOOP_RO_0 As stRegisterList = New stRegisterList("L3_gpr_loop_ro_0", 4180, 0, 7)  ' Word 1054      '' LOOP User Status register
        Public L3_GPR_LOOP_RO_1 As stRegisterList = New stRegisterList("L3_gpr_loop_ro_1", 4182, 8, 1)  ' Word 1056      '' LOOP User Status register
        Public L3_VOUT_UV_FAULT_THRESH As stRegisterList = New stRegisterList("L3_vout_uv_fault_thresh", 4182, 9, 3)  ' Word 1056      '' VOUT UV threshold
        Public L3_GPR_LOOP_RO_2 As stRegisterList = New stRegisterList("L3_gpr_loop_ro_2", 4182, 12, 1)  ' Word 1056      '' LOOP User Status register
        Public L3_VOUT_OV_FAULT_THRESH As stRegisterList = New stRegisterList("L3_vout_ov_fault_thresh", 4182, 13, 3)  ' Word 1056      '' VOUT OV threshold
        Public L3_D2A_ECS_GAIN As stRegisterList = New stRegisterList("L3_d2a_ecs_gain", 4136, 1, 3)  ' Word 1028      '' d2a_ecs_gain Trim
        Public L3_DAC_RESOLUTION As stRegisterList = New stRegisterList("L3_dac_resolution", 4134, 0, 1)  ' Word 1026      '' dac_resolution Trim
        Public L3_GPR_LOOP_TRIM_0 As stRegisterList = New stRegisterList("L3_gpr_loop_trim_0", 4098, 0, 1)  ' Word 1002      '' VID_FUL: Valid both in Rocky and Kinetics controller
        Public L3_DRIVER_DEAD_TIME_TRIM As stRegisterList = New stRegisterList("L3_driver_dead_time_trim", 4100, 0, 5)  ' Word 1004      '' L3_driver_dead_time_trim Trim
        Public L3_GPR_LOOP_USR_0 As stRegisterList = New stRegisterList("L3_gpr_loop_usr_0", 4130, 0, 2)  ' Word 1022      '' LOOP User Status register
        Public L3_GPR_LOOP_USR_1 As stRegisterList = New stRegisterList("L3_gpr_loop_usr_1", 4130, 8, 2)  ' Word 1022      '' LOOP User Status register
        Public L3_LE_TH As stRegisterList = New stRegisterList("L3_le_th", 4132, 0, 2)  ' Word 1024      '' L3_le_th Trim
        Public L3_COARSE_CST_ADJ As stRegisterList = New stRegisterList("L3_coarse_cst_adj", 4132, 2, 3)  ' Word 1024      '' coarse_cst_adj Trim
        Public L3_FINE_CST_ADJ As stRegisterList = New stRegisterList("L3_fine_cst_adj", 4132, 5, 3)  ' Word 1024      '' fine_cst_adj Trim
        Public L3_KPWM As stRegisterList = New stRegisterList("L3_kpwm", 4132, 12, 4)  ' Word 1024      '' kpwm Trim
        Public L3_D2A_PWS_DRV_SEL As stRegisterList = New stRegisterList("L3_d2a_pws_drv_sel", 4136, 0, 1)  ' Word 1028      '' d2a_pws_drv_sel Trim
        Public L3_GPR_LOOP_USR_3 As stRegisterList = New stRegisterList("L3_gpr_loop_usr_3", 4136, 4, 4)  ' Word 1028      '' LOOP User Status register
        Public L3_PULSE_DELAY As stRegisterList = New stRegisterList("L3_pulse_delay", 4176, 0, 8)  ' Word 1050      '' Number of clock cycles between gate dislights
        Public L3_IOUT_STARTUP_REF_CODE As stRegisterList = New stRegisterList("L3_iout_startup_ref_code", 4176, 8, 8)  ' Word 1050      '' Minimum  start up current ref code for the group
        Public L3_FAIL_CODE_STICKY As stRegisterList = New stRegisterList("L3_fail_code_sticky", 4178, 0, 8)  ' Word 1052      '' Sticky Fail code for LOOP
        Public L3_FAIL_CODE_NONSTICK As stRegisterList = New stRegisterList("L3_fail_code_nonstick", 4178, 8, 8)  ' Word 1052      '' Non-sticky Fail code for LOOP
        Public L3_VID_DECODE As stRegisterList = New stRegisterList("L3_vid_decode", 4180, 7, 9)  ' Word 1054      '' VID value that the device is running on Full VID is recorded here
        Public L3_PS_MODE As stRegisterList = New stRegisterList("L3_ps_mode", 4182, 0, 1)  ' Word 1056      '' Indicate which power state is asserted
        Public L3_VIN_LOW As stRegisterList = New stRegisterList("L3_vin_low", 4182, 1, 1)  ' Word 1056      '' VIN ADC reading is low
        Public L3_VIN_HIGH As stRegisterList = New stRegisterList("L3_vin_high", 4182, 2, 1)  ' Word 1056      '' VIN ADC reading is high
        Public L3_C_COMP_OUT As stRegisterList = New stRegisterList("L3_c_comp_out", 4182, 3, 1)  ' Word 1056      '' Output of the comparator for the dithering feature
        Public L3_SST_CURR_STATE As stRegisterList = New stRegisterList("L3_sst_curr_state", 4182, 4, 4)  ' Word 1056      '' State of the SST controller
#End Region

#Region "Loop 3 Read / Write"
        Public L3_GPR_LOOP_RW_0 As stRegisterList = New stRegisterList("L3_gpr_loop_rw_0", 4208, 0, 4)  ' Word 1070      '' LOOP General purpose R_W bits
        Public L3_VOUT_UV_BY_ADC As stRegisterList = New stRegisterList("L3_vout_uv_by_adc", 4208, 4, 1)  ' Word 1070      '' Vout_uv cleared by Vout ADC
        Public L3_CS_AAF_EN_LOOP1 As stRegisterList = New stRegisterList("L3_cs_aaf_en_loop1", 4208, 5, 1)  ' Word 1070      '' Enable anti-alias filter
        Public L3_VID_DIRECT_EN As stRegisterList = New stRegisterList("L3_vid_direct_en", 4208, 6, 1)  ' Word 1070      '' Enable the VID direct write from FPGA register
        Public L3_DIODE_EMU_THRESH As stRegisterList = New stRegisterList("L3_diode_emu_thresh", 4134, 1, 3)  ' Word 1026      '' Threshold of 3 state comparator when ISNSN < 0
        Public L3_DIODE_EMU_PW As stRegisterList = New stRegisterList("L3_diode_emu_pw", 4134, 4, 4)  ' Word 1026      '' Pulse wdith of coarse and fine dithering pulses
        Public L3_INDUCTOR_NI_THRESH As stRegisterList = New stRegisterList("L3_inductor_ni_thresh", 4134, 10, 6)  ' Word 1026      '' Required current change to shut off dithering pulses
        Public L3_CLEAR_STICKY_CODES As stRegisterList = New stRegisterList("L3_clear_sticky_codes", 4210, 15, 1)  ' Word 1072      '' Clear the sticky fail code and alert bit
        Public L3_FIXED_OVP_THRESH As stRegisterList = New stRegisterList("L3_fixed_ovp_thresh", 4134, 9, 1)  ' Word 1026      '' OVP threshold to prevent setting the FSET gate
        Public L3_VIN_UVP_EN As stRegisterList = New stRegisterList("L3_vin_uvp_en", 4134, 8, 1)  ' Word 1026      '' Enable VIN UVP according to the setting
        Public L3_VID_DIRECT As stRegisterList = New stRegisterList("L3_vid_direct", 4208, 7, 9)  ' Word 1070      '' Full VID will be held in this register
        Public L3_IIN_OFFSET As stRegisterList = New stRegisterList("L3_iin_offset", 4128, 0, 8)  ' Word 1020
        Public L3_DUTYC_ADJ As stRegisterList = New stRegisterList("L3_dutyc_adj", 4136, 8, 4)  ' Word 1028
        Public L3_KP As stRegisterList = New stRegisterList("L3_kp", 4130, 2, 6)  ' Word 1022
        Public L3_KI As stRegisterList = New stRegisterList("L3_ki", 4130, 10, 6)  ' Word 1022
        Public L3_KPOLE1 As stRegisterList = New stRegisterList("L3_kpole1", 4132, 8, 4)  ' Word 1024
        Public L3_DE_OFF_TIME_ADJ As stRegisterList = New stRegisterList("L3_de_off_time_adj", 4136, 12, 4)  ' Word 1028
        Public L3_NUMBER_IN_GROUP As stRegisterList = New stRegisterList("L3_number_in_group", 4128, 8, 4)  ' Word 1020
        Public L3_INTERLEAVE_ORDER As stRegisterList = New stRegisterList("L3_interleave_order", 4128, 12, 4)  ' Word 1020

#End Region

#End Region

#Region " LDO Registers"


#Region "LDO Trim Registers"

        ''' <summary>
        ''' The LDO fields sit at base 5120 = 1024 * 5 and use the same section offsets as a loop:
        ''' trim +0..+4, user +32, read-only +80 and read/write +112..+114.
        ''' </summary>
        Public LDO_TRACK_SOURCE_AMP_OFFSET As stRegisterList = New stRegisterList("ldo_track_source_amp_offset", 5120, 0, 8)  ' Word 1400      ''   0400  Track Source Amp offset
        Public LDO_TRACK_SINK_AMP_OFFSET As stRegisterList = New stRegisterList("ldo_track_sink_amp_offset", 5120, 8, 8)  ' Word 1400      ''   0400  Track Sink Amp offset
        Public LDO_STANDARD_SOURCE_AMP_OFFSET As stRegisterList = New stRegisterList("ldo_standard_source_amp_offset", 5122, 0, 8)  ' Word 1402      ''   0402  Standard Source Amp offset
        Public LDO_SOURCE_IREPORT_GAIN As stRegisterList = New stRegisterList("ldo_source_Ireport_gain", 5122, 8, 8)  ' Word 1402      ''   0402  source current report gain
        ''' <summary>
        ''' Bits 8..9 of word 5124. No field in this class uses bits 0..7 of that word.
        ''' </summary>
        Public GPR_LDO_TRIM_0 As stRegisterList = New stRegisterList("gpr_ldo_trim_0", 5124, 8, 2)  ' Word 1404      ''   0404  LDO GPR bits
        Public LDO_SOURCE_IREPORT_OFFSET As stRegisterList = New stRegisterList("ldo_source_Ireport_offset", 5124, 10, 6)  ' Word 1404      ''   0404  source current report offset

#End Region

#Region "LDO Read Only Registers"

        ''' <summary>
        ''' Same split as the loop fail codes: the sticky code is the low byte and the non-sticky
        ''' code the high byte. LDO_CLEAR_STICKY_CODES is bit 15 of word 5234.
        ''' </summary>
        Public LDO_FAIL_CODE_STICKY As stRegisterList = New stRegisterList("ldo_fail_code_sticky", 5200, 0, 8)  ' Word 1450      ''   0450  LDO fail code(sticky)
        Public LDO_FAIL_CODE_NONSTICK As stRegisterList = New stRegisterList("ldo_fail_code_nonstick", 5200, 8, 8)  ' Word 1450      ''   0450  LDO fail code(nonstick)

#End Region

#Region "LDO Read/Write Registers"

        ''' <summary>
        ''' Word 5232 is fully packed: bits 0..9 here, bits 10..11 LDO_ATB_SEL and bits 12..15
        ''' LDO_ATB_EN.
        ''' </summary>
        Public GPR_LDO_RW_0 As stRegisterList = New stRegisterList("gpr_ldo_rw_0", 5232, 0, 10)  ' Word 1470      ''   0470  LDO GPR bits
        Public LDO_ATB_SEL As stRegisterList = New stRegisterList("ldo_atb_sel", 5232, 10, 2)  ' Word 1470      ''   0470  LDO ATB select
        Public LDO_ATB_EN As stRegisterList = New stRegisterList("ldo_atb_en", 5232, 12, 4)  ' Word 1470      ''   0470  LDO ATB enable
        Public LDO_CLEAR_STICKY_CODES As stRegisterList = New stRegisterList("ldo_clear_sticky_codes", 5234, 15, 1)  ' Word 1472      ''   0472  LDO clear sticky codes
        ''' <summary>
        ''' Word 5152 is fully packed: bits 0..7 are one- and two-bit controls, and LDO_TARGET_VOUT
        ''' fills bits 8..15.
        ''' </summary>
        Public LDO_AAF_EN As stRegisterList = New stRegisterList("ldo_aaf_en", 5152, 0, 1)  ' Word 1420      ''   0420  LDO anti-alias filter enable
        Public LDO_POLEZERO_CONFIG As stRegisterList = New stRegisterList("ldo_polezero_config", 5152, 1, 2)  ' Word 1420      ''   0420  LDO pole-zero configuration
        Public LDO_IREPORT_DISABLE As stRegisterList = New stRegisterList("ldo_ireport_disable", 5152, 3, 1)  ' Word 1420      ''   0420  LDO current report disable
        Public LDO_FOLDBACK_OPTION As stRegisterList = New stRegisterList("ldo_foldback_option", 5152, 4, 1)  ' Word 1420      ''   0420  LDO fold back option
        Public LDO_BOOST_DISABLE As stRegisterList = New stRegisterList("ldo_boost_disable", 5152, 5, 1)  ' Word 1420      ''   0420  LDO boost disable
        Public LDO_DISABLE As stRegisterList = New stRegisterList("ldo_disable", 5152, 6, 1)  ' Word 1420      ''   0420  LDO disable
        Public LDO_TRACK_CONFIG As stRegisterList = New stRegisterList("ldo_track_config", 5152, 7, 1)  ' Word 1420      ''   0420  LDO tracking configuration
        ''' <summary>
        ''' The high byte of word 5152, values 0..255.
        ''' </summary>
        Public LDO_TARGET_VOUT As stRegisterList = New stRegisterList("ldo_target_vout", 5152, 8, 8)  ' Word 1420      ''   0420  LDO target VOUT

#End Region


#End Region
    End Class

End Module
