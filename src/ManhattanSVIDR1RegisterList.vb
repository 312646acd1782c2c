' Defines the register map of one device's 256-byte MTP address space as a single shared object.
' Address bounds split the space into trim, user, manufacture, read-only and read-write areas.
' Each named field records a register name, a byte address and two small numbers that place it
' within that byte. Fields sharing a byte split its eight bits without gaps or overlaps, except at
' 0x77–0x7E, where PVID and SVID fields cover the same bytes. The constructor gathers the user and
' manufacture fields into the overriding ConversionRegisterList for the base class to consume.
Option Explicit On
''' <summary>
''' Members of a VB Module are implicitly Shared and reachable without qualification, so everything
''' below is process-wide and has exactly one copy.
''' </summary>
Module ManhattanSVIDR1RegisterList
    ''' <summary>
    ''' The single instance the rest of the program reads. It is built on first use of the module,
    ''' which runs every field initializer below and then Sub New. Code that needs a second,
    ''' independent map has to construct its own ManhattanSVIDR1RegisterClass.
    ''' </summary>
    Public ManhattanSVIDR1 As New ManhattanSVIDR1RegisterClass
    ''' <summary>
    ''' Holds the layout as plain public instance fields. The only link to DeviceRegisterClass is
    ''' the overridden ConversionRegisterList, filled in the constructor.
    ''' </summary>
    Public Class ManhattanSVIDR1RegisterClass
        Inherits DeviceRegisterClass

        ''' <summary>
        ''' Area bounds are inclusive byte addresses. The trim area starts at 0, which is why
        ''' MtpTrimLength below is End + 1 instead of End − Start + 1.
        ''' </summary>
        Public MtpTrimStart As Integer = 0, MtpTrimEnd As Integer = &H1F ' Trim is 0-31
        ''' <summary>
        ''' The user area runs 0x20–0x87, which gives 104 bytes. Addresses 0x88 and 0x89 fall
        ''' between the user and manufacture areas and belong to neither, and no field below uses
        ''' them.
        ''' </summary>
        Public MtpUserStart As Integer = &H20, MtpUserEnd As Integer = &H87 ' User area is 32-135
        ''' <summary>
        ''' The manufacture area is only 0x8A–0x8F, six bytes, yet it holds several packed control
        ''' bytes (0x8E and 0x8F) that the conversion list relies on.
        ''' </summary>
        Public MtpMfrStart As Integer = &H8A, MtpMfrEnd As Integer = &H8F ' Manufacture area is 138-143
        ''' <summary>
        ''' The read-only area ends at 0xA7. The next area begins at 0xB0, so 0xA8–0xAF is outside
        ''' every range here.
        ''' </summary>
        Public MtpReadOnlyStart As Integer = &H90, MtpReadOnlyEnd As Integer = &HA7 ' Read only area is 144-167
        ''' <summary>
        ''' The read-write area ends at 0xFD, so the identification bytes at 0xFA–0xFD fall
        ''' numerically inside this range as well.
        ''' </summary>
        Public MtpReadWriteStart As Integer = &HB0, MtpReadWriteEnd As Integer = &HFD ' Read write area is 176-253
        ''' <summary>
        ''' VB runs field initializers in declaration order, so these lengths see the bounds already
        ''' set above. Moving a length line above its bounds would compute it from zeros. Trim: 0x1F
        ''' + 1 = 32.
        ''' </summary>
        Public MtpTrimLength As Integer = MtpTrimEnd + 1
        ''' <summary>
        ''' User length: 0x87 − 0x20 + 1 = 135 − 32 + 1 = 104 bytes.
        ''' </summary>
        Public MtpUserLength As Integer = MtpUserEnd - MtpUserStart + 1
        ''' <summary>
        ''' Manufacture length: 0x8F − 0x8A + 1 = 143 − 138 + 1 = 6 bytes.
        ''' </summary>
        Public MtpMfrLength As Integer = MtpMfrEnd - MtpMfrStart + 1
        ''' <summary>
        ''' Read-only length: 0xA7 − 0x90 + 1 = 167 − 144 + 1 = 24 bytes.
        ''' </summary>
        Public MtpReadOnlyLength As Integer = MtpReadOnlyEnd - MtpReadOnlyStart + 1
        ''' <summary>
        ''' Read-write length: 0xFD − 0xB0 + 1 = 253 − 176 + 1 = 78 bytes. These lengths are fixed
        ''' at construction and do not follow later changes to the public bound fields.
        ''' </summary>
        Public MtpReadWriteLength As Integer = MtpReadWriteEnd - MtpReadWriteStart + 1
        ' addr: 0   
        Public TM_BG_TRIM As New stRegisterList("tm_bg_trim", &H0, 2, 6)
        'addr: 1
        Public GPR_TRIM_0 As New stRegisterList("gpr_trim_0", &H1, 0, 3)
        ''' <summary>
        ''' The last two arguments act as a first bit and a bit count. GPR_TRIM_0 takes bits 0–2 of
        ''' byte 1 and this field takes bits 3–7, so 3 + 5 fills the byte.
        ''' </summary>
        Public TM_IREF_TRIM As New stRegisterList("tm_iref_trim", &H1, 3, 5)
        'addr: 2
        Public TM_OSC_TRIM As New stRegisterList("tm_osc_trim", &H2, 0, 8)
        'addr: 3
        Public TM_DAC1_TRIM_FINE As New stRegisterList("tm_dac1_trim_fine", &H3, 1, 1)
        ''' <summary>
        ''' Byte 3 holds a one-bit fine trim at bit 1 and a six-bit trim at bits 2–7. Bit 0 is not
        ''' assigned to any field.
        ''' </summary>
        Public TM_DAC1_TRIM As New stRegisterList("tm_dac1_trim", &H3, 2, 6)
        'addr: 4
        Public TM_DAC2_TRIM_FINE As New stRegisterList("tm_dac2_trim_fine", &H4, 1, 1)
        ''' <summary>
        ''' Byte 4 has the same layout as byte 3, with bit 0 unassigned.
        ''' </summary>
        Public TM_DAC2_TRIM As New stRegisterList("tm_dac2_trim", &H4, 2, 6)
        'addr: 5
        Public TM_DAC1_GAIN_FINE As New stRegisterList("tm_dac1_gain_fine", &H5, 1, 1)
        ''' <summary>
        ''' Byte 5 repeats the fine/coarse split: fine at bit 1, six-bit value at bits 2–7.
        ''' </summary>
        Public TM_DAC1_GAIN As New stRegisterList("tm_dac1_gain", &H5, 2, 6)
        'addr: 6
        Public TM_DAC2_GAIN_FINE As New stRegisterList("tm_dac2_gain_fine", &H6, 1, 1)
        ''' <summary>
        ''' Byte 6 uses the same split, completing four identical bytes from 0x03 to 0x06.
        ''' </summary>
        Public TM_DAC2_GAIN As New stRegisterList("tm_dac2_gain", &H6, 2, 6)
        'addr: 7
        Public TM_RS_TRIM As New stRegisterList("tm_rs_trim", &H7, 2, 6)
        'addr: 8 
        Public TM_ER_TRIM As New stRegisterList("tm_er_trim", &H8, 2, 6)
        'addr: 9				
        Public TM_TM_TRIM As New stRegisterList("tm_tm_trim", &H9, 2, 6)
        'addr: 10
        Public TM_DB_TRIM As New stRegisterList("tm_db_trim", &HA, 2, 6)
        'addr: 11
        Public DA_DRIVER_SEL As New stRegisterList("da_driver_sel", &HB, 0, 3)
        ''' <summary>
        ''' Byte 0x0B: a three-bit field at bits 0–2 and a five-bit field at bits 3–7.
        ''' </summary>
        Public TM_CSA_REF As New stRegisterList("tm_csa_ref", &HB, 3, 5)
        'addr: 12
        Public TM_CSA_OS1 As New stRegisterList("tm_csa_os1", &HC, 0, 8)
        'addr: 13
        Public TM_CORR_UNIT0 As New stRegisterList("tm_corr_unit0", &HD, 0, 3)
        ''' <summary>
        ''' Bytes 0x0D through 0x0F each pair a three-bit low field with a five-bit field from bit 3
        ''' upward.
        ''' </summary>
        Public TM_CSA_OS2 As New stRegisterList("tm_csa_os2", &HD, 3, 5)
        'addr: 14
        Public TM_CORR_UNIT1 As New stRegisterList("tm_corr_unit1", &HE, 0, 3)
        ''' <summary>
        ''' Same 3 + 5 split as byte 0x0D.
        ''' </summary>
        Public TM_CSA_OS3 As New stRegisterList("tm_csa_os3", &HE, 3, 5)
        'addr: 15
        Public TM_OCP_OS_TRIM_654 As New stRegisterList("tm_ocp_os_trim_654", &HF, 0, 3)
        ''' <summary>
        ''' Same 3 + 5 split as bytes 0x0D and 0x0E.
        ''' </summary>
        Public TM_CSA_OS4 As New stRegisterList("tm_csa_os4", &HF, 3, 5)
        'addr: 16
        Public TM_OCP_OS_TRIM_321 As New stRegisterList("tm_ocp_os_trim_321", &H10, 0, 3)
        ''' <summary>
        ''' Byte 0x10 is split three ways: bits 0–2, a single bit 3, then bits 4–7 for the next
        ''' field.
        ''' </summary>
        Public TM_CSA_G1 As New stRegisterList("tm_csa_g1", &H10, 3, 1)
        ''' <summary>
        ''' Four bits from bit 4, filling byte 0x10 to bit 7 (4 + 4 = 8).
        ''' </summary>
        Public TM_CSA_G2 As New stRegisterList("tm_csa_g2", &H10, 4, 4)
        'addr: 17
        Public DA_RDSON As New stRegisterList("da_rdson", &H11, 0, 3)
        ''' <summary>
        ''' Byte 0x11: bits 0–2 and bits 3–7.
        ''' </summary>
        Public TM_OC_SET_TRIM As New stRegisterList("tm_oc_set_trim", &H11, 3, 5)
        'addr: 18
        Public SVID_PVID_SEL As New stRegisterList("svid_pvid_sel", &H12, 0, 1)
        ''' <summary>
        ''' A one-bit field at bit 0 with a seven-bit field above it, bits 1–7.
        ''' </summary>
        Public TM_OCP_GAIN As New stRegisterList("tm_ocp_gain", &H12, 1, 7)
        'addr: 19
        Public TM_OTP_INPEN As New stRegisterList("tm_otp_inpen", &H13, 0, 1)
        ''' <summary>
        ''' Byte 0x13 packs three fields: bit 0, bits 1–2 and, on the next line, bits 3–7.
        ''' </summary>
        Public TM_AOT_TRIM As New stRegisterList("tm_aot_trim", &H13, 1, 2)
        ''' <summary>
        ''' Starting at bit 3 with five bits, this ends exactly at bit 7.
        ''' </summary>
        Public TM_DCM_TRIM As New stRegisterList("tm_dcm_trim", &H13, 3, 5)
        'addr: 20
        Public TM_OCP_OS_TRIM_0 As New stRegisterList("tm_ocp_os_trim_0", &H14, 1, 1)
        ''' <summary>
        ''' Byte 0x14: one bit at bit 1 and six bits at 2–7. Bit 0 is unassigned.
        ''' </summary>
        Public MISC_ADC_GAIN As New stRegisterList("misc_adc_gain", &H14, 2, 6)
        'addr: 21
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", &H15, 0, 8)
        'addr: 22
        Public PRODUCT_ID_OTP As New stRegisterList("product_id_otp", &H16, 0, 8)
        'addr: 23
        Public Q2_VT As New stRegisterList("q2_vt", &H17, 0, 4)
        ''' <summary>
        ''' Byte 0x17 splits into two nibbles. This field is the upper nibble, bits 4–7. The same
        ''' four-bit-at-bit-4 shape reappears in the manufacture area at 0x8B.
        ''' </summary>
        Public TM_SLOPE_5V_HIGH As New stRegisterList("tm_slope_5v_high", &H17, 4, 4)
        'addr: 24
        Public TM_SLOPE_5V_LOW As New stRegisterList("tm_slope_5v_low", &H18, 0, 8)
        'addr: 25
        Public DA_VCC_LDO As New stRegisterList("da_vcc_ldo", &H19, 0, 1)
        ''' <summary>
        ''' Byte 0x19: one bit at bit 0, then a seven-bit value in bits 1–7.
        ''' </summary>
        Public TEMP_GAIN As New stRegisterList("temp_gain", &H19, 1, 7)
        'addr: 26
        Public TM_IOCP_PPM As New stRegisterList("tm_iocp_ppm", &H1A, 0, 1)
        ''' <summary>
        ''' Byte 0x1A has the same 1 + 7 layout as byte 0x19.
        ''' </summary>
        Public TEMP_OFFSET As New stRegisterList("temp_offset", &H1A, 1, 7)
        'addr: 27
        Public TM_IMON As New stRegisterList("tm_imon", &H1B, 0, 8)
        'addr: 0X1C
        Public TRIM_CURRENT_OFFSET As New stRegisterList("trim_current_offset", &H1C, 2, 6)
        'addr: 0X1D
        Public CURRENT_MAX As New stRegisterList("current_max", &H1D, 1, 7)
        'addr: 0X1E
        Public IOUT_OFFSET_TRIM As New stRegisterList("iout_offset_trim", &H1E, 0, 8)
        'addr: 0X1F
        Public TEST_CURRENT_RATIO As New stRegisterList("test_current_ratio", &H1F, 0, 8)
        '         RO region: OTP Trim
        ' Addr: 144 =     &H90
        Public ADC2_RFLAG As New stRegisterList("adc2_rflag", &H90, 5, 3)
        ' Addr: 145 =     &H91
        Public V12_SUPPLY As New stRegisterList("v12_supply", &H91, 0, 8)
        ' Addr: 146 =     &H92
        Public OUTPUT_VOLTAGE_MSB As New stRegisterList("output_voltage_msb", &H92, 5, 3)
        ' Addr: 147 =     &H93
        Public OUTPUT_VOLTAGE_LSB As New stRegisterList("output_voltage_lsb", &H93, 0, 8)
        ' Addr: 148 =     &H94
        Public TEMP_BYTE As New stRegisterList("temp_byte", &H94, 0, 8)
        ' Addr: 149 =     &H95
        Public FAIL_CODE_NONSTICK As New stRegisterList("fail_code_nonstick", &H95, 0, 8)
        ' Addr: 150 =     &H96
        Public FAIL_CODE_STICKY As New stRegisterList("fail_code_sticky", &H96, 0, 8)
        ' Addr: 151 =     &H97
        Public OTP_STATE As New stRegisterList("otp_state", &H97, 0, 5)
        ''' <summary>
        ''' Byte 0x97 holds a five-bit value at bits 0–4 and three single-bit flags at bits 5, 6 and
        ''' 7.
        ''' </summary>
        Public TRIM_CRC_FLAG As New stRegisterList("trim_crc_flag", &H97, 5, 1)
        ''' <summary>
        ''' Bit 6 of 0x97, between the trim flag (bit 5) and the manufacture flag (bit 7).
        ''' </summary>
        Public USR_CRC_FLAG As New stRegisterList("usr_crc_flag", &H97, 6, 1)
        ''' <summary>
        ''' Top bit of 0x97. The three flags sit side by side, so each is read in isolation.
        ''' </summary>
        Public MFR_CRC_FLAG As New stRegisterList("mfr_crc_flag", &H97, 7, 1)
        ' Addr: 152 =     &H98
        Public GPR_RO_1 As New stRegisterList("gpr_ro_1", &H98, 0, 2)
        ''' <summary>
        ''' Byte 0x98 splits 2 + 3 + 3: bits 0–1, bits 2–4 and bits 5–7.
        ''' </summary>
        Public OTP_TRIM_PTR As New stRegisterList("otp_trim_ptr", &H98, 2, 3)
        ''' <summary>
        ''' Bits 5–7 of 0x98, completing the byte.
        ''' </summary>
        Public OTP_MFR_PTR As New stRegisterList("otp_mfr_ptr", &H98, 5, 3)
        '           addr: 153 =     &H99
        Public OTP_LOADED As New stRegisterList("otp_loaded", &H99, 0, 1)
        ''' <summary>
        ''' Byte 0x99: bit 0, then three bits 1–3, then the next field's four bits 4–7.
        ''' </summary>
        Public RETRY_COUNTER As New stRegisterList("retry_counter", &H99, 1, 3)
        ''' <summary>
        ''' Upper nibble of 0x99, bits 4–7.
        ''' </summary>
        Public OTP_USR_PTR As New stRegisterList("otp_usr_ptr", &H99, 4, 4)
        'addr: 154=    &H9A
        Public USR_CRC As New stRegisterList("usr_crc", &H9A, 0, 8)
        'addr  155    &H9B
        Public SAMPLED_ADDR_OFFSET As New stRegisterList("sampled_addr_offset", &H9B, 4, 4)
        'addr: 156 =     &H9C
        Public CURRENT_IN As New stRegisterList("current_in", &H9C, 0, 8)
        'addr: 157 =     &H9D
        Public MISC_ADC_OUTPUT_S1_HIGH As New stRegisterList("misc_adc_output_s1_high", &H9D, 0, 8)
        'addr: 158 =     &H9E
        Public MISC_ADC_OUTPUT_S1_LOW As New stRegisterList("misc_adc_output_s1_low", &H9E, 0, 8)
        'addr: 159 =     &H9F
        Public VIN_FILT_HIGH As New stRegisterList("vin_filt_high", &H9F, 0, 8)
        'addr: 160=     &HA0
        Public VIN_FILT_LOW As New stRegisterList("vin_filt_low", &HA0, 0, 8)
        'addr: 161 =    &HA1
        Public V_GS_LSB As New stRegisterList("v_gs_LSB", &HA1, 0, 8)
        'addr: 162 =    &HA2
        Public SVID_DEBUG_DATA As New stRegisterList("svid_debug_data", &HA2, 0, 8)
        'addr: 163 =    &HA3
        Public OUTPUT_CURRENT As New stRegisterList("output_current", &HA3, 0, 8)
        'addr: 164 =     &HA4
        Public RO_FPGA1 As New stRegisterList("ro_fpga1", &HA4, 0, 8)
        'addr: 165 =     &HA5
        Public RO_FPGA2 As New stRegisterList("ro_fpga2", &HA5, 0, 8)
        'addr: 166 =     &HA6
        Public RO_FPGA3 As New stRegisterList("ro_fpga3", &HA6, 0, 8)
        'addr: 167 =     &HA7
        Public RO_FPGA4 As New stRegisterList("ro_fpga4", &HA7, 0, 8)
        'addr: 250 =     &HFA
        Public SILICON_VER As New stRegisterList("silicon_ver", &HFA, 0, 8)
        'addr: 251 =     &HFB
        Public PRODUCT_ID As New stRegisterList("product_id", &HFB, 0, 8)
        'addr: 252 =     &HFC
        Public MFR_ID_RO_BYTE0 As New stRegisterList("mfr_id_ro_byte0", &HFC, 0, 8)
        'addr: 253 =     &HFD
        Public MFR_ID_RO_BYTE1 As New stRegisterList("mfr_id_ro_byte1", &HFD, 0, 8)
        '*******************************************************************************************
        'addr: 129
        Public AOT_CS_DISABLE As New stRegisterList("aot_cs_disable", &H81, 0, 1)
        Public TEST_IN_PROGRESS_RMAP As New stRegisterList("test_in_progress_rmap", &HB6, 5, 1)
        '          Addr: 142 =     &H8E
        Public PMB_NAK_CML_WHILE_OTP_BUSY As New stRegisterList("pmb_nak_cml_while_otp_busy", &H8E, 1, 1)
        ''' <summary>
        ''' Byte 0x8E is filled one bit per field across its seven upper bits. Bit 1 is
        ''' PMB_NAK_CML_WHILE_OTP_BUSY above, bit 2 is DISABLE_OCP and bit 4 is
        ''' DISABLE_OVP_WHEN_ENABLE_LOW. Bit 0 is unassigned.
        ''' </summary>
        Public DISABLE_VIN_GOOD_FAULT As New stRegisterList("disable_vin_good_fault", &H8E, 3, 1)
        ''' <summary>
        ''' Bit 5 of 0x8E.
        ''' </summary>
        Public LOW_POWER_ON_ENABLE As New stRegisterList("low_power_on_enable", &H8E, 5, 1)
        ''' <summary>
        ''' Bit 6 of 0x8E, adjacent to the enable at bit 7.
        ''' </summary>
        Public LEAVE_OTP_CLOCK_EN As New stRegisterList("leave_otp_clock_en", &H8E, 6, 1)
        ''' <summary>
        ''' Top bit of 0x8E.
        ''' </summary>
        Public OTP_CLOCK_EN As New stRegisterList("otp_clock_en", &H8E, 7, 1)
        ' Addr: 143 =     &H8F
        Public DTB_SELECT As New stRegisterList("dtb_select", &H8F, 1, 3)
        ''' <summary>
        ''' Byte 0x8F: DTB_SELECT holds bits 1–3, this bit 4, I2C_SPEED bit 5 and PEC_MODE bits 6–7.
        ''' Bit 0 is unassigned.
        ''' </summary>
        Public PMBUS_TIMEOUT_DISABLE As New stRegisterList("pmbus_timeout_disable", &H8F, 4, 1)
        ' ********************************************************************************************
        ' addr: 176 =     &HB0
        Public OTP_COMMAND As New stRegisterList("otp_command", &HB0, 0, 8)
        ' addr: 177 =    &HB1
        Public OTP_CRC_BYTE As New stRegisterList("otp_crc_byte", &HB1, 0, 8)
        'addr: 178 =     &HB2
        Public PIN_ALERT_THRESH As New stRegisterList("pin_alert_thresh", &HB2, 0, 1)
        ''' <summary>
        ''' Byte 0xB2 uses bits 0, 6 and 7 only. Bits 1–5 have no field.
        ''' </summary>
        Public PREVENT_OTP_READ As New stRegisterList("prevent_otp_read", &HB2, 6, 1)
        ''' <summary>
        ''' Top bit of 0xB2.
        ''' </summary>
        Public IR_LOCK As New stRegisterList("ir_lock", &HB2, 7, 1)
        'addr: 179=     &HB3
        Public CML_STATUS_CLEAR As New stRegisterList("cml_status_clear", &HB3, 0, 1)
        ''' <summary>
        ''' Byte 0xB3 is eight single-bit fields, bit 0 through bit 7 in declaration order, so each
        ''' status group maps to its own bit.
        ''' </summary>
        Public VOUT_STATUS_CLEAR As New stRegisterList("vout_status_clear", &HB3, 1, 1)
        ''' <summary>
        ''' Bit 2 of 0xB3.
        ''' </summary>
        Public IOUT_STATUS_CLEAR As New stRegisterList("iout_status_clear", &HB3, 2, 1)
        ''' <summary>
        ''' Bit 3 of 0xB3.
        ''' </summary>
        Public INPUT_STATUS_CLEAR As New stRegisterList("input_status_clear", &HB3, 3, 1)
        ''' <summary>
        ''' Bit 4 of 0xB3.
        ''' </summary>
        Public MFR_STATUS_CLEAR As New stRegisterList("mfr_status_clear", &HB3, 4, 1)
        ''' <summary>
        ''' Bit 5 of 0xB3.
        ''' </summary>
        Public TEMP_STATUS_CLEAR As New stRegisterList("temp_status_clear", &HB3, 5, 1)
        ''' <summary>
        ''' Bit 6 of 0xB3.
        ''' </summary>
        Public STATUS_CLEAR As New stRegisterList("status_clear", &HB3, 6, 1)
        ''' <summary>
        ''' Bit 7 of 0xB3, the last bit of the byte.
        ''' </summary>
        Public CLEAR_STICKY_CODES As New stRegisterList("clear_sticky_codes", &HB3, 7, 1)
        ''addr: 180=     &HB4
        Public SCAN_MODE_EN As New stRegisterList("scan_mode_en", &HB4, 7, 1)
        ''addr: 181=     &HB5
        Public COUNTER_OFFSET_REG As New stRegisterList("counter_offset_reg", &HB5, 0, 8)
        ''addr: 182=     &HB6
        Public GPR_RW_0 As New stRegisterList("gpr_rw_0", &HB6, 0, 4)
        ''' <summary>
        ''' Bit 6 of 0xB6. Together with FORCE_OTP_LOADED (bit 7), TEST_IN_PROGRESS_RMAP (bit 5),
        ''' VIN_UVP_EN (bit 4) and GPR_RW_0 (bits 0–3), this covers all eight bits.
        ''' </summary>
        Public TEST_RST_IS_NULL As New stRegisterList("test_rst_is_null", &HB6, 6, 1)
        ''' <summary>
        ''' Top bit of 0xB6.
        ''' </summary>
        Public FORCE_OTP_LOADED As New stRegisterList("force_otp_loaded", &HB6, 7, 1)

        ' Addr: 183 =     &HB7
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", &HB7, 4, 1)
        ''' <summary>
        ''' Byte 0xB7 uses bit 4 for the freeze flag and bits 5–7 for this three-bit select. Bits
        ''' 0–3 are unassigned.
        ''' </summary>
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", &HB7, 5, 3)
        ' Addr: 184 =     &HB8
        Public FILTER_STG1_BYPASS As New stRegisterList("filter_stg1_bypass", &HB8, 6, 1)
        ''' <summary>
        ''' Byte 0xB8 uses only bits 6 and 7.
        ''' </summary>
        Public FILTER_STG2_BYPASS As New stRegisterList("filter_stg2_bypass", &HB8, 7, 1)
        'addr: 185 = &HB9
        Public ANALOG_TEST_CTRL As New stRegisterList("analog_test_ctrl", &HB9, 0, 8)
        'addr: 186
        Public RW_FPGA1 As New stRegisterList("rw_fpga1", &HBA, 0, 8)
        'addr: 187
        Public RW_FPGA2 As New stRegisterList("rw_fpga2", &HBB, 0, 8)
        'addr: 188
        Public RW_FPGA3 As New stRegisterList("rw_fpga3", &HBC, 0, 8)
        'addr: 189
        Public RW_FPGA4 As New stRegisterList("rw_fpga4", &HBD, 0, 8)
        'addr: 190	
        Public RW_FPGA5 As New stRegisterList("rw_fpga5", &HBE, 0, 8)
        'addr: 191
        Public RW_FPGA6 As New stRegisterList("rw_fpga6", &HBF, 0, 8)

        'addr: 192
        Public RW_FPGA7 As New stRegisterList("rw_fpga7", &HC0, 0, 8)
        'addr: 193
        Public RW_FPGA8 As New stRegisterList("rw_fpga8", &HC1, 0, 8)
        '******************************************
        ' Addr: 113 =     &H71
        Public OCP_CLEAR_CYCLES As New stRegisterList("ocp_clear_cycles", &H71, 5, 3)
        ' 142 =     &H8E
        Public DISABLE_OCP As New stRegisterList("disable_ocp", &H8E, 2, 1)
        ''' <summary>
        ''' Bit 4 of 0xB6 ... rather, bit 4 of 0x8E, sitting between DISABLE_VIN_GOOD_FAULT (bit 3)
        ''' and LOW_POWER_ON_ENABLE (bit 5).
        ''' </summary>
        Public DISABLE_OVP_WHEN_ENABLE_LOW As New stRegisterList("disable_ovp_when_enable_low", &H8E, 4, 1)
        ' Fault Limit    =     &H44
        Public IOUT_OC_FAULT_LIMIT_HIGH As New stRegisterList("iout_oc_fault_limit_high", &H44, 0, 8)
        ' Fault Limit    =     &H45
        Public IOUT_OC_FAULT_LIMIT_LOW As New stRegisterList("iout_oc_fault_limit_low", &H45, 0, 8)
        ' Fault Response =     &H46
        Public IOUT_OC_FAULT_RESPONSE As New stRegisterList("iout_oc_fault_response", &H46, 0, 8)
        ' Warning Limit  =     &H47
        Public IOUT_OC_WARN_LIMIT_HIGH As New stRegisterList("iout_oc_warn_limit_high", &H47, 0, 8)
        ' Warning Limit  =     &H48
        Public IOUT_OC_WARN_LIMIT_LOW As New stRegisterList("iout_oc_warn_limit_low", &H48, 0, 8)

        ' Temperature Command uint short = unsigned 8 bit integer
        ' Fault Limit    =     &H49
        Public OT_FAULT_LIMIT_HIGH As New stRegisterList("ot_fault_limit_high", &H49, 0, 8)
        ' Fault Limit    =     &H4A
        Public OT_FAULT_LIMIT_LOW As New stRegisterList("ot_fault_limit_low", &H4A, 0, 8)
        ' Fault Response =     &H4B
        Public OT_FAULT_RESPONSE As New stRegisterList("ot_fault_response", &H4B, 0, 8)
        ' Warning Limit  =     &H4C
        Public OT_WARN_LIMIT_HIGH As New stRegisterList("ot_warn_limit_high", &H4C, 0, 8)
        ' Warning Limit  =     &H4D
        Public OT_WARN_LIMIT_LOW As New stRegisterList("ot_warn_limit_low", &H4D, 0, 8)


        ''' <summary>
        ''' Sixteen-bit quantities are split into two full-byte fields. Throughout this block the
        ''' _HIGH half sits at the lower address (0x51) and the _LOW half at the next (0x52).
        ''' </summary>
        Public VIN_UV_WARN_LIMIT_HIGH As New stRegisterList("vin_uv_warn_limit_high", &H51, 0, 8)
        ''' <summary>
        ''' Low half of the pair started at 0x51.
        ''' </summary>
        Public VIN_UV_WARN_LIMIT_LOW As New stRegisterList("vin_uv_warn_limit_low", &H52, 0, 8)

        ' Fault Limit    =     &H3A
        Public VOUT_OV_FAULT_LIMIT_HIGH As New stRegisterList("vout_ov_fault_limit_high", &H3A, 0, 8)
        ' Fault Limit    =     &H3B
        Public VOUT_OV_FAULT_LIMIT_LOW As New stRegisterList("vout_ov_fault_limit_low", &H3B, 0, 8)
        ' Fault Response =     &H3C
        Public VOUT_OV_FAULT_RESPONSE As New stRegisterList("vout_ov_fault_response", &H3C, 0, 8)
        ' Warning Limit  =     &H3D
        Public VOUT_OV_WARN_LIMIT_HIGH As New stRegisterList("vout_ov_warn_limit_high", &H3D, 0, 8)
        ' Warning Limit  =     &H3E
        Public VOUT_OV_WARN_LIMIT_LOW As New stRegisterList("vout_ov_warn_limit_low", &H3E, 0, 8)


        ' Warning Limit  =     &H3F
        Public VOUT_UV_WARN_LIMIT_HIGH As New stRegisterList("vout_uv_warn_limit_high", &H3F, 0, 8)
        ' Warning Limit  =     &H40
        Public VOUT_UV_WARN_LIMIT_LOW As New stRegisterList("vout_uv_warn_limit_low", &H40, 0, 8)


        ' Fault Limit    =     &H41
        Public VOUT_UV_FAULT_LIMIT_HIGH As New stRegisterList("vout_uv_fault_limit_high", &H41, 0, 8)
        ' Fault Limit    =     &H42
        Public VOUT_UV_FAULT_LIMIT_LOW As New stRegisterList("vout_uv_fault_limit_low", &H42, 0, 8)
        ' Fault Response =     &H43
        Public VOUT_UV_FAULT_RESPONSE As New stRegisterList("vout_uv_fault_response", &H43, 0, 8)
        'addr: 32
        Public MFR_FCCM As New stRegisterList("mfr_fccm", &H20, 0, 1)
        'addr: 50	
        Public FREQUENCY_SWITCH_HIGH As New stRegisterList("frequency_switch_high", &H32, 0, 8)
        'addr: 51	
        Public FREQUENCY_SWITCH_LOW As New stRegisterList("frequency_switch_low", &H33, 0, 8)
        Public GPR_USR_0 As New stRegisterList("gpr_usr_0", &H84, 1, 3)

        ' Addr: 32 =     &H20
        Public PMBUS_ADDRESS As New stRegisterList("pmbus_address", &H20, 1, 7)
        ' Addr: 33 =     &H21
        Public I2C_DISABLE_ADDR_OFFSET As New stRegisterList("i2c_disable_addr_offset", &H21, 0, 1)
        ''' <summary>
        ''' Byte 0x21: bit 0 is a one-bit flag and the seven-bit address sits in bits 1–7. 0x20 has
        ''' the same shape, with MFR_FCCM at bit 0 and PMBUS_ADDRESS at bits 1–7.
        ''' </summary>
        Public I2C_ADDRESS As New stRegisterList("i2c_address", &H21, 1, 7)
        ';Addr: 114 =     &H72
        Public I2C_INPUTS_USE_LVT As New stRegisterList("i2c_inputs_use_lvt", &H72, 1, 1)
        ''' <summary>
        ''' Byte 0x72: bits 1, 2 and 3 are single flags. Bit 0 is unassigned.
        ''' </summary>
        Public I2C_SCL_FILT_SEL As New stRegisterList("i2c_scl_filt_sel", &H72, 2, 1)
        ''' <summary>
        ''' Bit 3 of 0x72.
        ''' </summary>
        Public I2C_SDA_FILT_SEL As New stRegisterList("i2c_sda_filt_sel", &H72, 3, 1)
        ''' <summary>
        ''' Two-bit field at bits 4–5.
        ''' </summary>
        Public I2C_SCL_DLY_SEL As New stRegisterList("i2c_scl_dly_sel", &H72, 4, 2)
        ''' <summary>
        ''' Two-bit field at bits 6–7, completing 0x72.
        ''' </summary>
        Public I2C_SDA_DLY_SEL As New stRegisterList("i2c_sda_dly_sel", &H72, 6, 2)
        ' Addr: 143 =     &H8F
        Public I2C_SPEED As New stRegisterList("i2c_speed", &H8F, 5, 1)
        ''' <summary>
        ''' Bits 6–7 of 0x8F, the top of the byte shared with DTB_SELECT, PMBUS_TIMEOUT_DISABLE and
        ''' I2C_SPEED.
        ''' </summary>
        Public PEC_MODE As New stRegisterList("pec_mode", &H8F, 6, 2)
        '***************************************************************************************************
        'addr: 98	
        Public MFR_TPGDLY_HIGH As New stRegisterList("mfr_tpgdly_high", &H62, 0, 8)
        'addr: 99	
        Public MFR_TPGDLY_LOW As New stRegisterList("mfr_tpgdly_low", &H63, 0, 8)
        'addr: 100	
        Public MFR_ID_BYTE0 As New stRegisterList("mfr_id_byte0", &H64, 0, 8)
        'addr: 101	
        Public MFR_ID_BYTE1 As New stRegisterList("mfr_id_byte1", &H65, 0, 8)
        ''addr: 107	
        Public MFR_MODEL_BYTE0 As New stRegisterList("mfr_model_byte0", &H6B, 0, 8)
        'addr: 108	
        Public MFR_MODEL_BYTE1 As New stRegisterList("mfr_model_byte1", &H6C, 0, 8)
        'addr: 109	
        Public MFR_MODEL_BYTE2 As New stRegisterList("mfr_model_byte2", &H6D, 0, 8)
        'addr: 110	
        Public MFR_REVISION_BYTE0 As New stRegisterList("mfr_revision_byte0", &H6E, 0, 8)
        'addr: 111	
        Public MFR_REVISION_BYTE1 As New stRegisterList("mfr_revision_byte1", &H6F, 0, 8)
        'addr: 112	
        Public MFR_REVISION_BYTE2 As New stRegisterList("mfr_revision_byte2", &H70, 0, 8)
        '************************************************************************************
        ''addr: &H8A=138	
        Public RDSON_TC As New stRegisterList("rdson_tc", &H8A, 2, 6)
        'addr: 139 =&H8B
        Public SLOPE_5V_HIGH As New stRegisterList("slope_5v_high", &H8B, 4, 4)
        'addr: 140 =     &H8C
        Public SLOPE_5V_LOW As New stRegisterList("slope_5v_low", &H8C, 0, 8)
        '*************************************************************************************************** 
        'addr: 56  =  &H38
        Public IOUT_CAL_OFFSET_HIGH As New stRegisterList("iout_cal_offset_high", &H38, 0, 8)
        'addr: 57	
        Public IOUT_CAL_OFFSET_LOW As New stRegisterList("iout_cal_offset_low", &H39, 0, 8)
        '************************************************************************************
        'addr: 102	
        Public MASK_CML_STATUS As New stRegisterList("mask_cml_status", &H66, 0, 8)
        'addr: 103	
        Public MASK_INPUT_STATUS As New stRegisterList("mask_input_status", &H67, 0, 8)
        'addr: 104	
        Public MASK_IOUT_STATUS As New stRegisterList("mask_iout_status", &H68, 0, 8)
        'addr: 105	
        Public MASK_TEMP_STATUS As New stRegisterList("mask_temp_status", &H69, 0, 8)
        'addr: 106	
        Public MASK_VOUT_STATUS As New stRegisterList("mask_vout_status", &H6A, 0, 8)
        '****************************************************************************
        Public SVID_PVID_MODE As New stRegisterList("svid_pvid_mode", &H75, 1, 1)
        ''' <summary>
        ''' Full-byte field at 0x22. Together with 0x23 below, these sit between VOUT_LOW and the
        ''' block starting at 0x24.
        ''' </summary>
        Public OPERATION As New stRegisterList("operation", &H22, 0, 8)
        ''' <summary>
        ''' Full-byte field at 0x23.
        ''' </summary>
        Public ON_OFF_CONFIG As New stRegisterList("on_off_config", &H23, 0, 8)
        ''' <summary>
        ''' Byte 0x81 is eight single bits. Bit 0 is AOT_CS_DISABLE, this is bit 1, the next is bit
        ''' 2, and bits 3–7 are the SVID alert, lock and ready flags further down.
        ''' </summary>
        Public DEBOUNCE_DELAY_PVID As New stRegisterList("debounce_delay_PVID", &H81, 1, 1)
        ''' <summary>
        ''' Bit 2 of 0x81.
        ''' </summary>
        Public DEBOUNCE_DELAY_EN As New stRegisterList("debounce_delay_EN", &H81, 2, 1)
        '***********************************************************
        ' addr: 83
        Public POWER_GOOD_ON_HIGH As New stRegisterList("power_good_on_high", &H53, 0, 8)
        'addr: 84
        Public POWER_GOOD_ON_LOW As New stRegisterList("power_good_on_low", &H54, 0, 8)
        'addr: 85
        Public POWER_GOOD_OFF_HIGH As New stRegisterList("power_good_off_high", &H55, 0, 8)
        'addr: 86
        Public POWER_GOOD_OFF_LOW As New stRegisterList("power_good_off_low", &H56, 0, 8)
        '***********************************************************
        'addr: 113
        Public AOT_EXIT_DLY As New stRegisterList("aot_exit_dly", &H71, 0, 3)
        'addr: 130
        Public PS4_ACK_RESPONSE As New stRegisterList("ps4_ack_response", &H82, 3, 1)
        ' Addr: 117 =     &H75
        Public VBOOT_PVID_DELAY_SEL As New stRegisterList("vboot_pvid_delay_sel", &H75, 0, 1)
        ' Addr: 119 =     &H77
        Public PVID_V0 As New stRegisterList("pvid_v0", &H77, 0, 8)
        ' Addr: 120 =     &H78
        Public PVID_V1 As New stRegisterList("pvid_v1", &H78, 0, 8)
        ' Addr: 121 =     &H79
        Public PVID_V2 As New stRegisterList("pvid_v2", &H79, 0, 8)
        ' Addr: 122 =     &H7A
        Public PVID_V3 As New stRegisterList("pvid_v3", &H7A, 0, 8)
        ' Addr: 123 =     &H7B
        Public PVID_V4 As New stRegisterList("pvid_v4", &H7B, 0, 8)
        ' Addr: 124 =     &H7C
        Public PVID_V5 As New stRegisterList("pvid_v5", &H7C, 0, 8)
        ' Addr: 125 =     &H7D
        Public PVID_V6 As New stRegisterList("pvid_v6", &H7D, 0, 8)
        ' Addr: 126 =     &H7E
        Public PVID_V7 As New stRegisterList("pvid_v7", &H7E, 0, 8)
        ' Addr: 128 =     &H80
        Public PVID_VRDY_CONTROL As New stRegisterList("pvid_vrdy_control", &H80, 1, 1)
        ''' <summary>
        ''' Bit 0 of 0x82. Bits 1–3 are SVID and PS4 flags, and bits 4–7 are SVID_IIN_OFFSET.
        ''' </summary>
        Public PVID_IGNORE_VBOOT As New stRegisterList("pvid_ignore_vboot", &H82, 0, 1)
        ''' <summary>
        ''' Bits 3–4 of 0x71, between AOT_EXIT_DLY (bits 0–2) and OCP_CLEAR_CYCLES (bits 5–7).
        ''' </summary>
        Public ZERO_DELAY_START_VALUE As New stRegisterList("zero_delay_start_value", &H71, 3, 2)
        '-----------------------------------------------------
        ' Addr: 118 =     &H76
        Public SVID_VBOOT As New stRegisterList("svid_vboot", &H76, 0, 8)
        ' Addr: 120 =     &H78
        Public SVID_TIMEOUT_VALUE As New stRegisterList("svid_timeout_value", &H78, 0, 8)
        ' Addr: 121 =     &H79
        Public SVID_VOUT_MAX As New stRegisterList("svid_vout_max", &H79, 0, 8)
        ' Addr: 122 =     &H7A
        Public SVID_ICC_MAX As New stRegisterList("svid_icc_max", &H7A, 0, 8)
        ' Addr: 123 =     &H7B
        Public SVID_PWR_IN_MAX As New stRegisterList("svid_pwr_in_max", &H7B, 0, 8)
        ' Addr: 124 =     &H7C
        Public SVID_TEMP_MAX As New stRegisterList("svid_temp_max", &H7C, 2, 6)
        ''' <summary>
        ''' Bit 0 of 0x7F. SVID_PS_OVERRIDE takes bit 1 and USER_TEMP_OFFSET takes bits 2–7.
        ''' </summary>
        Public SVID_HYSTERESIS_EN As New stRegisterList("svid_hysteresis_en", &H7F, 0, 1)
        ''' <summary>
        ''' Bit 0 of 0x80. PVID_VRDY_CONTROL is bit 1, and the slow and fast slew-rate fields hold
        ''' bits 2–3 and 4–7.
        ''' </summary>
        Public SVID_SETTLED_AFTER_DECAY_0V As New stRegisterList("svid_settled_after_decay_0v", &H80, 0, 1)
        ''' <summary>
        ''' Bit 6 of 0x81.
        ''' </summary>
        Public SVID_LOCK_VID As New stRegisterList("svid_lock_vid", &H81, 6, 1)
        ''' <summary>
        ''' Top bit of 0x81.
        ''' </summary>
        Public SVID_VR_READY_0V As New stRegisterList("svid_vr_ready_0v", &H81, 7, 1)
        ''' <summary>
        ''' Bit 1 of 0x82.
        ''' </summary>
        Public SVID_V12_CLEAR_REGISTER_ENABLE As New stRegisterList("svid_v12_clear_register_enable", &H82, 1, 1)
        ''' <summary>
        ''' Bit 2 of 0x82. PS4_ACK_RESPONSE is bit 3.
        ''' </summary>
        Public SVID_DISABLE_PS_IN_DVID As New stRegisterList("svid_disable_ps_in_dvid", &H82, 2, 1)
        ' Addr: 125 =     &H7D
        Public SVID_VOUT_OFFSET As New stRegisterList("svid_vout_offset", &H7D, 0, 8)
        ' Addr: 126 =     &H7E
        Public SVID_CURRENT_OFFSET As New stRegisterList("svid_current_offset", &H7E, 3, 5)
        ''' <summary>
        ''' This lives at 0x82, not 0x7E, and fills bits 4–7 of that byte.
        ''' </summary>
        Public SVID_IIN_OFFSET As New stRegisterList("svid_iin_offset", &H82, 4, 4)
        ''' <summary>
        ''' Bits 0–2 of 0x7E, below SVID_CURRENT_OFFSET (bits 3–7). PVID_V7 covers all eight bits of
        ''' this same byte, and both are in ConversionRegisterList, so one byte is exposed under two
        ''' layouts.
        ''' </summary>
        Public SVID_PS_OVERRIDE_VAL As New stRegisterList("svid_ps_override_val", &H7E, 0, 3)
        ' Addr: 127 =     &H7F
        Public SVID_PS_OVERRIDE As New stRegisterList("svid_ps_override", &H7F, 1, 1)
        ' Addr: 124 =     &H7C
        Public SVID_SLEW_RATE_SLOW_DFLT As New stRegisterList("svid_slew_rate_slow_dflt", &H7C, 0, 2)
        ' Addr: 131 =     &H83
        Public SVID_VID_STEP_SEL As New stRegisterList("svid_vid_step_sel", &H83, 0, 1)
        ' Addr: 131 =     &H83
        Public SVID_DELAY_SKEW As New stRegisterList("svid_delay_skew", &H83, 4, 2)
        ' Addr: 133 =     &H85
        Public SVID_VOUT_PG_OFFSET_SEL As New stRegisterList("svid_vout_pg_offset_sel", &H85, 0, 2)
        ' Addr: 117 =     &H75
        Public SVID_ALLCALL_ADDR_0E As New stRegisterList("svid_allcall_addr_0E", &H75, 2, 1)
        ''' <summary>
        ''' Bit 3 of 0x75. Bits 0 and 1 are VBOOT_PVID_DELAY_SEL and SVID_PVID_MODE, and bit 2 is
        ''' the 0E flag above.
        ''' </summary>
        Public SVID_ALLCALL_ADDR_0F As New stRegisterList("svid_allcall_addr_0F", &H75, 3, 1)
        ''' <summary>
        ''' Upper nibble of 0x75, bits 4–7.
        ''' </summary>
        Public SVID_LOCAL_ADDRESS As New stRegisterList("svid_local_address", &H75, 4, 4)
        ' Addr: 119 =     &H77
        Public SVID_ALERT_DELAY As New stRegisterList("svid_alert_delay", &H77, 0, 8)
        ' Addr: 129 =     &H81
        Public SVID_AUTO_ALERT As New stRegisterList("svid_auto_alert", &H81, 3, 1)
        ''' <summary>
        ''' Bit 4 of 0x81.
        ''' </summary>
        Public SVID_ALERT_IN_DECAY As New stRegisterList("svid_alert_in_decay", &H81, 4, 1)
        ''' <summary>
        ''' Bit 5 of 0x81.
        ''' </summary>
        Public SVID_ALERT_ON_0V As New stRegisterList("svid_alert_on_0v", &H81, 5, 1)
        ' Addr: 131 =     &H83
        Public SVID_TCO_DELAY_MODE As New stRegisterList("svid_tco_delay_mode", &H83, 1, 1)
        ''' <summary>
        ''' Byte 0x83: bit 0 step select, bit 1 delay mode, bits 2–3 this field, bits 4–5
        ''' SVID_DELAY_SKEW.
        ''' </summary>
        Public SVID_GLITCH_EATER_DEL As New stRegisterList("svid_glitch_eater_del", &H83, 2, 2)
        ''' <summary>
        ''' Bits 6–7 of 0x83, completing the byte.
        ''' </summary>
        Public SVID_FILTER_CORNER As New stRegisterList("svid_filter_corner", &H83, 6, 2)
        '***************************************************
        Public SVID_SLEW_RATE_SLOW As New stRegisterList("svid_slew_rate_slow", &H80, 2, 2)
        ' Addr: 128 =     &H80
        Public SVID_SLEW_RATE_FAST As New stRegisterList("svid_slew_rate_fast", &H80, 4, 4)
        ' Addr: 132 =     &H84
        Public VR125_MODE As New stRegisterList("vr125_mode", &H84, 7, 1)
        ''' <summary>
        ''' Bit 0 of 0x84. The mode flags are declared out of bit order: 7, 0, 6, 4, 5.
        ''' </summary>
        Public PS4_ENABLE As New stRegisterList("ps4_enable", &H84, 0, 1)
        ''' <summary>
        ''' Bit 6 of 0x84.
        ''' </summary>
        Public VR126_MODE As New stRegisterList("vr126_mode", &H84, 6, 1)
        ''' <summary>
        ''' Bit 4 of 0x84.
        ''' </summary>
        Public IMVP8_MODE As New stRegisterList("imvp8_mode", &H84, 4, 1)
        ''' <summary>
        ''' Bit 5 of 0x84.
        ''' </summary>
        Public VR13_MODE As New stRegisterList("vr13_mode", &H84, 5, 1)
        '********************************************
        'addr: 127	
        Public USER_TEMP_OFFSET As New stRegisterList("user_temp_offset", &H7F, 2, 6)
        'addr: 94
        Public TOFF_DELAY_HIGH As New stRegisterList("toff_delay_high", &H5E, 0, 8)
        'addr: 95
        Public TOFF_DELAY_LOW As New stRegisterList("toff_delay_low", &H5F, 0, 8)
        'addr: 96
        Public TOFF_FALL_HIGH As New stRegisterList("toff_fall_high", &H60, 0, 8)
        'addr: 97
        Public TOFF_FALL_LOW As New stRegisterList("toff_fall_low", &H61, 0, 8)
        'addr: 87
        Public TON_DELAY_HIGH As New stRegisterList("ton_delay_high", &H57, 0, 8)
        'addr: 88
        Public TON_DELAY_LOW As New stRegisterList("ton_delay_low", &H58, 0, 8)
        'addr: 89
        Public TON_RISE_HIGH As New stRegisterList("ton_rise_high", &H59, 0, 8)
        'addr: 90
        Public TON_RISE_LOW As New stRegisterList("ton_rise_low", &H5A, 0, 8)
        'addr: 91
        Public TON_MAX_FAULT_LIMIT_HIGH As New stRegisterList("ton_max_fault_limit_high", &H5B, 0, 8)
        'addr: 92
        Public TON_MAX_FAULT_LIMIT_LOW As New stRegisterList("ton_max_fault_limit_low", &H5C, 0, 8)

        'addr: 93
        Public TON_MAX_FAULT_RESPONSE As New stRegisterList("ton_max_fault_response", &H5D, 0, 8)
        ''' <summary>
        ''' VIN on/off thresholds occupy 0x34–0x37 with the _HIGH half at the lower address of each
        ''' pair.
        ''' </summary>
        Public VIN_OFF_HIGH As New stRegisterList("vin_off_high", &H36, 0, 8)
        ''' <summary>
        ''' Low half of the pair at 0x36.
        ''' </summary>
        Public VIN_OFF_LOW As New stRegisterList("vin_off_low", &H37, 0, 8)
        ''' <summary>
        ''' High half at 0x34.
        ''' </summary>
        Public VIN_ON_HIGH As New stRegisterList("vin_on_high", &H34, 0, 8)
        ''' <summary>
        ''' Low half at 0x35.
        ''' </summary>
        Public VIN_ON_LOW As New stRegisterList("vin_on_low", &H35, 0, 8)
        ' Addr: 78 =     &H4E
        Public VIN_OV_FAULT_LIMIT_HIGH As New stRegisterList("vin_ov_fault_limit_high", &H4E, 0, 8)
        ' Addr: 79 =     &H4F
        Public VIN_OV_FAULT_LIMIT_LOW As New stRegisterList("vin_ov_fault_limit_low", &H4F, 0, 8)
        ' Addr: 80 =     &H50
        Public VIN_OV_FAULT_RESPONSE As New stRegisterList("vin_ov_fault_response", &H50, 0, 8)
        ''' <summary>
        ''' Bit 4 of the read-write byte 0xB6. It is not placed in ConversionRegisterList.
        ''' </summary>
        Public VIN_UVP_EN As New stRegisterList("vin_uvp_en", &HB6, 4, 1)

        ''' <summary>
        ''' Unlike the _HIGH/_LOW pairs elsewhere, this pair puts _L at the lower address (0x73) and
        ''' _H at 0x74. Each uses bits 1–7, leaving bit 0 of both bytes unassigned.
        ''' </summary>
        Public POLE_RISING_L As New stRegisterList("pole_rising_l", &H73, 1, 7)
        ''' <summary>
        ''' High part at 0x74, bits 1–7.
        ''' </summary>
        Public POLE_RISING_H As New stRegisterList("pole_rising_h", &H74, 1, 7)
        ''' <summary>
        ''' Bits 2–7 of 0x85. SVID_VOUT_PG_OFFSET_SEL holds bits 0–1 of the same byte.
        ''' </summary>
        Public ZERO_CENTER_H As New stRegisterList("zero_center_h", &H85, 2, 6)
        ''' <summary>
        ''' Full byte at 0x86, the address after ZERO_CENTER_H.
        ''' </summary>
        Public ZERO_CENTER_L As New stRegisterList("zero_center_l", &H86, 0, 8)
        ''' <summary>
        ''' Bits 1–7 of 0x87, the last byte of the user area.
        ''' </summary>
        Public POLE_FALLING As New stRegisterList("pole_falling", &H87, 1, 7)
        ' Addr: 36 =     &H24
        Public VOUT_HIGH As New stRegisterList("vout_high", &H24, 0, 8)
        ' Addr: 37 =     &H25
        Public VOUT_LOW As New stRegisterList("vout_low", &H25, 0, 8)
        ' Addr: 42 =     &H2A
        Public VOUT_MARGIN_HIGH_HIGH As New stRegisterList("vout_margin_high_high", &H2A, 0, 8)
        ' Addr: 43 =     &H2B
        Public VOUT_MARGIN_HIGH_LOW As New stRegisterList("vout_margin_high_low", &H2B, 0, 8)
        ' Addr: 44 =     &H2C
        Public VOUT_MARGIN_LOW_HIGH As New stRegisterList("vout_margin_low_high", &H2C, 0, 8)
        ' Addr: 45 =     &H2D
        Public VOUT_MARGIN_LOW_LOW As New stRegisterList("vout_margin_low_low", &H2D, 0, 8)
        ' Addr: 40 =     &H28
        Public VOUT_MAX_HIGH As New stRegisterList("vout_max_high", &H28, 0, 8)
        ' Addr: 41 =     &H29
        Public VOUT_MAX_LOW As New stRegisterList("vout_max_low", &H29, 0, 8)
        'addr: 141
        Public VOUT_OFFSET As New stRegisterList("vout_offset", &H8D, 0, 8)
        ''' <summary>
        ''' Loop scale pair at 0x30/0x31, high half first.
        ''' </summary>
        Public VOUT_SCALE_LOOP_HIGH As New stRegisterList("vout_scale_loop_high", &H30, 0, 8)
        ''' <summary>
        ''' Low half at 0x31.
        ''' </summary>
        Public VOUT_SCALE_LOOP_LOW As New stRegisterList("vout_scale_loop_low", &H31, 0, 8)
        ''' <summary>
        ''' Transition rate pair at 0x2E/0x2F, high half first.
        ''' </summary>
        Public VOUT_TRANSITION_RATE_HIGH As New stRegisterList("vout_transition_rate_high", &H2E, 0, 8)
        ''' <summary>
        ''' Low half at 0x2F.
        ''' </summary>
        Public VOUT_TRANSITION_RATE_LOW As New stRegisterList("vout_transition_rate_low", &H2F, 0, 8)

        ' Addr: 38 =     &H26
        Public VOUT_TRIM_HIGH As New stRegisterList("vout_trim_high", &H26, 0, 8)
        ' Addr: 39 =     &H27
        Public VOUT_TRIM_LOW As New stRegisterList("vout_trim_low", &H27, 0, 8)
        '********************************************************************
        '***************************************************************
        Public Overrides Property ConversionRegisterList As List(Of stRegisterList)

        ''' <summary>
        ''' Field initializers have already run when this body executes, so every field named below
        ''' is constructed before it is added to the list.
        ''' </summary>
        Sub New()

            ' Replaces the auto-property's initial Nothing with the fields whose addresses all lie
            ' in 0x20–0x8F, the user and manufacture areas. No trim, read-only or read-write field
            ' is included. The PVID entries and the SVID entries at 0x77–0x7E address the same
            ' bytes, so a consumer iterating the list meets those bytes more than once under
            ' different names and bit layouts.
            ConversionRegisterList = New List(Of stRegisterList) From {
            AOT_CS_DISABLE,
            PMB_NAK_CML_WHILE_OTP_BUSY, DISABLE_VIN_GOOD_FAULT, LOW_POWER_ON_ENABLE, LEAVE_OTP_CLOCK_EN, OTP_CLOCK_EN, DTB_SELECT, PMBUS_TIMEOUT_DISABLE,
            OCP_CLEAR_CYCLES, DISABLE_OCP, DISABLE_OVP_WHEN_ENABLE_LOW, IOUT_OC_FAULT_LIMIT_HIGH, IOUT_OC_FAULT_LIMIT_LOW, IOUT_OC_FAULT_RESPONSE, IOUT_OC_WARN_LIMIT_HIGH, IOUT_OC_WARN_LIMIT_LOW,
            OT_FAULT_LIMIT_HIGH, OT_FAULT_LIMIT_LOW, OT_FAULT_RESPONSE, OT_WARN_LIMIT_HIGH, OT_WARN_LIMIT_LOW, VIN_UV_WARN_LIMIT_HIGH, VIN_UV_WARN_LIMIT_LOW, VOUT_OV_FAULT_LIMIT_HIGH, VOUT_OV_FAULT_LIMIT_LOW,
            VOUT_OV_FAULT_RESPONSE, VOUT_OV_WARN_LIMIT_HIGH, VOUT_OV_WARN_LIMIT_LOW, VOUT_UV_WARN_LIMIT_HIGH, VOUT_UV_WARN_LIMIT_LOW, VOUT_UV_FAULT_LIMIT_HIGH, VOUT_UV_FAULT_LIMIT_LOW, VOUT_UV_FAULT_RESPONSE,
            MFR_FCCM, FREQUENCY_SWITCH_HIGH, FREQUENCY_SWITCH_LOW, GPR_USR_0,
            PMBUS_ADDRESS, I2C_DISABLE_ADDR_OFFSET, I2C_ADDRESS, I2C_INPUTS_USE_LVT, I2C_SCL_FILT_SEL, I2C_SDA_FILT_SEL, I2C_SCL_DLY_SEL, I2C_SDA_DLY_SEL, I2C_SPEED, PEC_MODE,
            MFR_TPGDLY_HIGH, MFR_TPGDLY_LOW, MFR_ID_BYTE0, MFR_ID_BYTE1, MFR_MODEL_BYTE0, MFR_MODEL_BYTE1, MFR_MODEL_BYTE2, MFR_REVISION_BYTE0, MFR_REVISION_BYTE1, MFR_REVISION_BYTE2,
            RDSON_TC, SLOPE_5V_HIGH, SLOPE_5V_LOW,
            IOUT_CAL_OFFSET_HIGH, IOUT_CAL_OFFSET_LOW, MASK_CML_STATUS, MASK_INPUT_STATUS, MASK_IOUT_STATUS, MASK_TEMP_STATUS, MASK_VOUT_STATUS,
            SVID_PVID_MODE, OPERATION, ON_OFF_CONFIG, DEBOUNCE_DELAY_PVID, DEBOUNCE_DELAY_EN,
            POWER_GOOD_ON_HIGH, POWER_GOOD_ON_LOW, POWER_GOOD_OFF_HIGH, POWER_GOOD_OFF_LOW,
            AOT_EXIT_DLY, PS4_ACK_RESPONSE, VBOOT_PVID_DELAY_SEL, PVID_V0, PVID_V1, PVID_V2, PVID_V3, PVID_V4, PVID_V5, PVID_V6, PVID_V7, PVID_VRDY_CONTROL, PVID_IGNORE_VBOOT, ZERO_DELAY_START_VALUE,
            SVID_VBOOT, SVID_TIMEOUT_VALUE, SVID_VOUT_MAX, SVID_ICC_MAX, SVID_PWR_IN_MAX, SVID_TEMP_MAX, SVID_HYSTERESIS_EN, SVID_SETTLED_AFTER_DECAY_0V, SVID_LOCK_VID, SVID_VR_READY_0V, SVID_V12_CLEAR_REGISTER_ENABLE, SVID_DISABLE_PS_IN_DVID, SVID_VID_STEP_SEL, SVID_DELAY_SKEW,
            SVID_VOUT_PG_OFFSET_SEL,
            SVID_ALLCALL_ADDR_0E, SVID_ALLCALL_ADDR_0F, SVID_LOCAL_ADDRESS, SVID_ALERT_DELAY, SVID_AUTO_ALERT, SVID_ALERT_IN_DECAY, SVID_ALERT_ON_0V, SVID_TCO_DELAY_MODE, SVID_GLITCH_EATER_DEL, SVID_FILTER_CORNER,
            SVID_VOUT_OFFSET, SVID_CURRENT_OFFSET, SVID_IIN_OFFSET,
            SVID_PS_OVERRIDE_VAL, SVID_PS_OVERRIDE, SVID_SLEW_RATE_SLOW_DFLT, SVID_SLEW_RATE_SLOW, SVID_SLEW_RATE_FAST, VR125_MODE, PS4_ENABLE, VR126_MODE, IMVP8_MODE, VR13_MODE,
            USER_TEMP_OFFSET,
            TOFF_DELAY_HIGH, TOFF_DELAY_LOW, TOFF_FALL_HIGH, TOFF_FALL_LOW,
            TON_DELAY_HIGH, TON_DELAY_LOW, TON_RISE_HIGH, TON_RISE_LOW, TON_MAX_FAULT_LIMIT_HIGH, TON_MAX_FAULT_LIMIT_LOW, TON_MAX_FAULT_RESPONSE,
            VIN_OFF_HIGH, VIN_OFF_LOW, VIN_ON_HIGH, VIN_ON_LOW, VIN_OV_FAULT_LIMIT_HIGH, VIN_OV_FAULT_LIMIT_LOW, VIN_OV_FAULT_RESPONSE,
            POLE_RISING_L, POLE_RISING_H, ZERO_CENTER_H, ZERO_CENTER_L, POLE_FALLING,
            VOUT_HIGH, VOUT_LOW, VOUT_MARGIN_HIGH_HIGH, VOUT_MARGIN_HIGH_LOW, VOUT_MARGIN_LOW_HIGH, VOUT_MARGIN_LOW_LOW, VOUT_MAX_HIGH, VOUT_MAX_LOW, VOUT_OFFSET, VOUT_SCALE_LOOP_HIGH, VOUT_SCALE_LOOP_LOW, VOUT_TRANSITION_RATE_HIGH, VOUT_TRANSITION_RATE_LOW, VOUT_TRIM_HIGH, VOUT_TRIM_LOW
            }
        End Sub
    End Class
End Module
