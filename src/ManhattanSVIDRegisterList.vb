''' <summary>
''' Describes one device's register map as a single shared object, with no bus access here. It holds
''' five inclusive address ranges with byte counts derived from them, plus one named entry per
''' register field. Each entry is built from a lower-case name, a byte address and two small numbers
''' that give a field's starting bit and bit width within that byte. The constructor creates the
''' entries first and then gathers those located in the user and manufacturer ranges into
''' ConversionRegisterList. That list overrides the member of the same name on DeviceRegisterClass,
''' so inherited code can walk just that subset. Everything is reached through the module-level
''' ManhattanSVID instance.
''' </summary>
Module ManhattanSVIDRegisterList

    ''' <summary>
    ''' Declared at module level, so this one instance is shared by every caller and is constructed
    ''' the first time the module is touched. A change made through it to an entry, a bound or the
    ''' list is therefore seen by all code that uses ManhattanSVID.
    ''' </summary>
    Public ManhattanSVID As New ManhattanSVIDRegisterClass

    ''' <summary>
    ''' Pure data apart from construction: public range bounds, one public field per register entry,
    ''' and the ConversionRegisterList override that Sub New fills.
    ''' </summary>
    Public Class ManhattanSVIDRegisterClass
        Inherits DeviceRegisterClass

        ''' <summary>
        ''' Inclusive byte-address bounds of the trim block. The first entries built in Sub New,
        ''' gpr_trim_1 at &amp;H0 through test_current_ratio at &amp;H1F, all lie inside it.
        ''' </summary>
        Public MtpTrimStart As Integer = &H0
        Public MtpTrimEnd As Integer = &H1F
        ''' <summary>
        ''' User block, &amp;H20 to &amp;H83 inclusive. Most ConversionRegisterList entries sit
        ''' here, from mfr_fccm and pmbus_address at &amp;H20 up to the mode bits at &amp;H83.
        ''' </summary>
        Public MtpUserStart As Integer = &H20
        Public MtpUserEnd As Integer = &H83
        ''' <summary>
        ''' Manufacturer block, &amp;H8D to &amp;H8F. The bytes &amp;H84 to &amp;H8C fall in no
        ''' block, and no entry built in Sub New uses them.
        ''' </summary>
        Public MtpMfrStart As Integer = &H8D
        Public MtpMfrEnd As Integer = &H8F
        ''' <summary>
        ''' Read-only block, &amp;H90 to &amp;HA6, holding the status, OTP-state and readout entries
        ''' such as v12_supply at &amp;H91 and ro_fpga4 at &amp;HA6.
        ''' </summary>
        Public MtpReadOnlyStart As Integer = &H90
        Public MtpReadOnlyEnd As Integer = &HA6
        ''' <summary>
        ''' Read-write block, &amp;HB0 to &amp;HFD. Its entries cluster at &amp;HB0–&amp;HC1 and at
        ''' &amp;HFA–&amp;HFD, so silicon_ver, product_id and the two mfr_id bytes fall inside this
        ''' block by address.
        ''' </summary>
        Public MtpReadWriteStart As Integer = &HB0
        Public MtpReadWriteEnd As Integer = &HFD

        ''' <summary>
        ''' The lengths are field initializers, computed once per instance in declaration order, so
        ''' they see the bounds above. Assigning a bound later leaves its length stale. This one is
        ''' End + 1 = &amp;H1F + 1 = 32, which matches End − Start + 1 only while MtpTrimStart stays
        ''' 0.
        ''' </summary>
        Public MtpTrimLength As Integer = MtpTrimEnd + 1
        ''' <summary>
        ''' Both bounds are inclusive, hence the + 1: (&amp;H83 − &amp;H20) + 1 = 99 + 1 = 100
        ''' bytes.
        ''' </summary>
        Public MtpUserLength As Integer = (MtpUserEnd - MtpUserStart) + 1
        ''' <summary>
        ''' (&amp;H8F − &amp;H8D) + 1 = 2 + 1 = 3 bytes, one per manufacturer address.
        ''' </summary>
        Public MtpMfrLength As Integer = (MtpMfrEnd - MtpMfrStart) + 1
        ''' <summary>
        ''' (&amp;HA6 − &amp;H90) + 1 = 22 + 1 = 23 bytes.
        ''' </summary>
        Public MtpReadOnlyLength As Integer = (MtpReadOnlyEnd - MtpReadOnlyStart) + 1
        ''' <summary>
        ''' (&amp;HFD − &amp;HB0) + 1 = 77 + 1 = 78 bytes. This count includes the &amp;HC2–&amp;HF9
        ''' stretch, which has no entries.
        ''' </summary>
        Public MtpReadWriteLength As Integer = (MtpReadWriteEnd - MtpReadWriteStart) + 1

        ''' <summary>
        ''' Each entry field stays unassigned until Sub New builds it. Many fields share one byte
        ''' address. Before moving an entry's address or bit span, check the other entries at that
        ''' address so their bit spans do not collide.
        ''' </summary>
        Public GPR_TRIM_1 As stRegisterList
        Public TM_BG_TRIM As stRegisterList
        Public GPR_TRIM_2 As stRegisterList
        Public TM_IREF_TRIM As stRegisterList
        Public TM_OSC_TRIM As stRegisterList
        Public GPR_TRIM_3 As stRegisterList
        Public TM_DAC1_TRIM_FINE As stRegisterList
        Public TM_DAC1_TRIM As stRegisterList
        Public GPR_TRIM_4 As stRegisterList
        Public TM_DAC2_TRIM_FINE As stRegisterList
        Public TM_DAC2_TRIM As stRegisterList
        Public GPR_TRIM_5 As stRegisterList
        Public TM_DAC1_GAIN_FINE As stRegisterList
        Public TM_DAC1_GAIN As stRegisterList
        Public GPR_TRIM_6 As stRegisterList
        Public TM_DAC2_GAIN_FINE As stRegisterList
        Public TM_DAC2_GAIN As stRegisterList
        Public GPR_TRIM_7 As stRegisterList
        Public TM_RS_TRIM As stRegisterList
        Public GPR_TRIM_8 As stRegisterList
        Public TM_ER_TRIM As stRegisterList
        Public GPR_TRIM_9 As stRegisterList
        Public TM_TM_TRIM As stRegisterList
        Public GPR_TRIM_10 As stRegisterList
        Public TM_DB_TRIM As stRegisterList
        ''' <summary>
        ''' Shares byte &amp;HB with TM_CSA_REF: bits 0–2 here and bits 3–7 there.
        ''' </summary>
        Public DA_DRIVER_SEL As stRegisterList
        Public TM_CSA_REF As stRegisterList
        Public TM_CSA_OS1 As stRegisterList
        Public GPR_TRIM_11 As stRegisterList
        Public TM_CSA_OS2 As stRegisterList
        Public GPR_TRIM_12 As stRegisterList
        Public TM_CSA_OS3 As stRegisterList
        Public GPR_TRIM_13 As stRegisterList
        Public TM_CSA_OS4 As stRegisterList
        Public GPR_TRIM_14 As stRegisterList
        Public TM_CSA_G1 As stRegisterList
        Public TM_CSA_G2 As stRegisterList
        ''' <summary>
        ''' Shares byte &amp;H11 with TM_OC_SET_TRIM, in the same 3 + 5 split as &amp;HB.
        ''' </summary>
        Public DA_RDSON As stRegisterList
        Public TM_OC_SET_TRIM As stRegisterList
        ''' <summary>
        ''' A trim-block bit at &amp;H12 bit 0. The similarly named SVID_PVID_MODE is a separate
        ''' entry at &amp;H74 bit 1 in the user block.
        ''' </summary>
        Public SVID_PVID_SEL As stRegisterList
        Public TM_OCVOS As stRegisterList
        Public TM_OTP_INPEN As stRegisterList
        Public TM_AOT_TRIM As stRegisterList
        Public TM_DCM_TRIM As stRegisterList
        Public GPR_TRIM_16 As stRegisterList
        Public MISC_ADC_GAIN As stRegisterList
        Public MISC_ADC_OFFSET As stRegisterList
        ''' <summary>
        ''' Trim-block byte &amp;H16. PRODUCT_ID, further down, is a separate entry at &amp;HFB in
        ''' the read-write block.
        ''' </summary>
        Public PRODUCT_ID_OTP As stRegisterList
        Public Q2_VT As stRegisterList
        Public TM_SLOPE_5V_HIGH As stRegisterList
        Public TM_SLOPE_5V_LOW As stRegisterList
        Public DA_VCC_LDO As stRegisterList
        Public TEMP_GAIN As stRegisterList
        Public TM_IOCP_PPM As stRegisterList
        Public TEMP_OFFSET As stRegisterList
        Public TM_IMON As stRegisterList
        Public TM_CORR_UNIT As stRegisterList
        Public GPR_TRIM_18 As stRegisterList
        ''' <summary>
        ''' Bits 1–7 of &amp;H1D, a 7-bit span holding 0 to 127; bit 0 belongs to GPR_TRIM_18.
        ''' </summary>
        Public CURRENT_MAX As stRegisterList
        Public IOUT_OFFSET_TRIM As stRegisterList
        Public TEST_CURRENT_RATIO As stRegisterList
        ''' <summary>
        ''' Covers only the top three bits of &amp;H90. Bits 0–4 of that byte have no entry.
        ''' </summary>
        Public ADC2_RFLAG As stRegisterList
        Public V12_SUPPLY As stRegisterList
        Public OUTPUT_VOLTAGE As stRegisterList
        Public OUTPUT_CURRENT_BYTE1 As stRegisterList
        Public TEMP_BYTE As stRegisterList
        Public FAIL_CODE_NONSTICK As stRegisterList
        Public FAIL_CODE_STICKY As stRegisterList
        Public OTP_STATE As stRegisterList
        Public TRIM_CRC_FLAG As stRegisterList
        Public USR_CRC_FLAG As stRegisterList
        Public MFR_CRC_FLAG As stRegisterList
        Public GPR_RO_1 As stRegisterList
        Public OTP_TRIM_PTR As stRegisterList
        Public OTP_MFR_PTR As stRegisterList
        Public OTP_LOADED As stRegisterList
        Public RETRY_COUNTER As stRegisterList
        Public OTP_USR_PTR As stRegisterList
        Public USR_CRC As stRegisterList
        ''' <summary>
        ''' Upper nibble of &amp;H9B only; the lower nibble has no entry.
        ''' </summary>
        Public SAMPLED_ADDR_OFFSET As stRegisterList
        Public CURRENT_IN As stRegisterList
        Public MISC_ADC_OUTPUT_S1_HIGH As stRegisterList
        Public MISC_ADC_OUTPUT_S1_LOW As stRegisterList
        Public VIN_FILT_HIGH As stRegisterList
        Public VIN_FILT_LOW As stRegisterList
        Public V_GS_LSB As stRegisterList
        Public SVID_DEBUG_DATA As stRegisterList
        Public RO_FPGA1 As stRegisterList
        Public RO_FPGA2 As stRegisterList
        Public RO_FPGA3 As stRegisterList
        Public RO_FPGA4 As stRegisterList
        Public SILICON_VER As stRegisterList
        Public PRODUCT_ID As stRegisterList
        ''' <summary>
        ''' The LSB/MSB bytes here sit at &amp;HFC/&amp;HFD with the low byte first. The _HIGH/_LOW
        ''' pairs elsewhere put the high half at the lower address, for example MFR_ID_HIGH at
        ''' &amp;H64 and MFR_ID_LOW at &amp;H65.
        ''' </summary>
        Public MFR_ID_LSB As stRegisterList
        Public MFR_ID_MSB As stRegisterList
        ''' <summary>
        ''' Bit 0 of &amp;H80 and the first ConversionRegisterList entry. Byte &amp;H80 is split
        ''' into eight one-bit entries spread across the declarations: this bit, the two debounce
        ''' bits, the three alert bits, SVID_LOCK_VID and SVID_VR_READY_0V.
        ''' </summary>
        Public AOT_CS_DISABLE As stRegisterList
        ''' <summary>
        ''' Bit 5 of &amp;HB6 in the read-write block. It is declared among manufacturer entries but
        ''' is not placed in ConversionRegisterList.
        ''' </summary>
        Public TEST_IN_PROGRESS_RMAP As stRegisterList
        Public GPR_USR_2 As stRegisterList
        ''' <summary>
        ''' Byte &amp;H8D is split into eight single bits. DISABLE_OCP (bit 2) and
        ''' DISABLE_OVP_WHEN_ENABLE_LOW (bit 4) are declared much further down, so search by address
        ''' rather than by position in this list.
        ''' </summary>
        Public GPR_MFR_0 As stRegisterList
        Public PMB_NAK_CML_WHILE_OTP_BUSY As stRegisterList
        Public DISABLE_VIN_GOOD_FAULT As stRegisterList
        Public LOW_POWER_ON_ENABLE As stRegisterList
        Public LEAVE_OTP_CLOCK_EN As stRegisterList
        Public OTP_CLOCK_EN As stRegisterList
        Public GPR_MFR_1 As stRegisterList
        Public DTB_SELECT As stRegisterList
        ''' <summary>
        ''' First byte of the read-write block, &amp;HB0, as a whole byte.
        ''' </summary>
        Public OTP_COMMAND As stRegisterList
        Public OTP_CRC_BYTE As stRegisterList
        Public PIN_ALERT_THRESH As stRegisterList
        Public GPR_RW_1 As stRegisterList
        Public PREVENT_OTP_READ As stRegisterList
        Public IR_LOCK As stRegisterList
        ''' <summary>
        ''' Byte &amp;HB3 is split into eight one-bit entries, bits 0 through 7, ending with
        ''' CLEAR_STICKY_CODES at bit 7.
        ''' </summary>
        Public CML_STATUS_CLEAR As stRegisterList
        Public VOUT_STATUS_CLEAR As stRegisterList
        Public IOUT_STATUS_CLEAR As stRegisterList
        Public INPUT_STATUS_CLEAR As stRegisterList
        Public MFR_STATUS_CLEAR As stRegisterList
        Public TEMP_STATUS_CLEAR As stRegisterList
        Public STATUS_CLEAR As stRegisterList
        Public CLEAR_STICKY_CODES As stRegisterList
        ''' <summary>
        ''' Bit 7 of &amp;HB4; bits 0–6 of the same byte belong to GPR_RW_2, declared far below.
        ''' </summary>
        Public SCAN_MODE_EN As stRegisterList
        Public COUNTER_OFFSET_REG As stRegisterList
        Public GPR_RW_3 As stRegisterList
        Public TEST_RST_IS_NULL As stRegisterList
        Public FORCE_OTP_LOADED As stRegisterList
        Public GPR_RW_4 As stRegisterList
        Public MISC_ADC_FREEZE As stRegisterList
        Public MISC_ADC_SEL As stRegisterList
        Public GPR_RW_5 As stRegisterList
        Public FILTER_STG1_BYPASS As stRegisterList
        Public FILTER_STG2_BYPASS As stRegisterList
        Public ANALOG_TEST_CTRL As stRegisterList
        Public RW_FPGA1 As stRegisterList
        Public RW_FPGA2 As stRegisterList
        Public RW_FPGA3 As stRegisterList
        Public RW_FPGA4 As stRegisterList
        Public RW_FPGA5 As stRegisterList
        Public RW_FPGA6 As stRegisterList
        Public RW_FPGA7 As stRegisterList
        Public RW_FPGA8 As stRegisterList
        ''' <summary>
        ''' Bits 5–7 of &amp;H6D. AOT_EXIT_DLY holds bits 0–2 and ZERO_DELAY_START_VALUE bits 3–4,
        ''' so together they fill the byte.
        ''' </summary>
        Public OCP_CLEAR_CYCLES As stRegisterList
        Public DISABLE_OCP As stRegisterList
        Public DISABLE_OVP_WHEN_ENABLE_LOW As stRegisterList
        ''' <summary>
        ''' In every _HIGH/_LOW pair the high half sits one address below the low half. Here that is
        ''' &amp;H44 then &amp;H45, followed by the single-byte response at &amp;H46.
        ''' </summary>
        Public IOUT_OC_FAULT_LIMIT_HIGH As stRegisterList
        Public IOUT_OC_FAULT_LIMIT_LOW As stRegisterList
        Public IOUT_OC_FAULT_RESPONSE As stRegisterList
        Public IOUT_OC_WARN_LIMIT_HIGH As stRegisterList
        Public IOUT_OC_WARN_LIMIT_LOW As stRegisterList
        Public OT_FAULT_LIMIT_HIGH As stRegisterList
        Public OT_FAULT_LIMIT_LOW As stRegisterList
        Public OT_FAULT_RESPONSE As stRegisterList
        Public OT_WARN_LIMIT_HIGH As stRegisterList
        Public OT_WARN_LIMIT_LOW As stRegisterList
        Public VIN_UV_WARN_LIMIT_HIGH As stRegisterList
        Public VIN_UV_WARN_LIMIT_LOW As stRegisterList
        Public VOUT_OV_FAULT_LIMIT_HIGH As stRegisterList
        Public VOUT_OV_FAULT_LIMIT_LOW As stRegisterList
        Public VOUT_OV_FAULT_RESPONSE As stRegisterList
        Public VOUT_OV_WARN_LIMIT_HIGH As stRegisterList
        Public VOUT_OV_WARN_LIMIT_LOW As stRegisterList
        Public VOUT_UV_WARN_LIMIT_HIGH As stRegisterList
        Public VOUT_UV_WARN_LIMIT_LOW As stRegisterList
        Public VOUT_UV_FAULT_LIMIT_HIGH As stRegisterList
        Public VOUT_UV_FAULT_LIMIT_LOW As stRegisterList
        Public VOUT_UV_FAULT_RESPONSE As stRegisterList
        ''' <summary>
        ''' Bit 0 of &amp;H20; PMBUS_ADDRESS takes the remaining bits 1–7 of that byte.
        ''' </summary>
        Public MFR_FCCM As stRegisterList
        Public FREQUENCY_SWITCH_HIGH As stRegisterList
        Public FREQUENCY_SWITCH_LOW As stRegisterList
        Public GPR_USR_0 As stRegisterList
        ''' <summary>
        ''' Declared among the user-block entries, but its address is &amp;HB4 in the read-write
        ''' block, and it is left out of ConversionRegisterList.
        ''' </summary>
        Public GPR_RW_2 As stRegisterList
        ''' <summary>
        ''' A 7-bit span at &amp;H20 bits 1–7, so its value ranges from 0 to 127.
        ''' </summary>
        Public PMBUS_ADDRESS As stRegisterList
        Public I2C_DISABLE_ADDR_OFFSET As stRegisterList
        ''' <summary>
        ''' Same shape as PMBUS_ADDRESS, one byte up at &amp;H21 bits 1–7. Bit 0 is
        ''' I2C_DISABLE_ADDR_OFFSET.
        ''' </summary>
        Public I2C_ADDRESS As stRegisterList
        Public I2C_SCL_DLY_SEL As stRegisterList
        Public I2C_SDA_DLY_SEL As stRegisterList
        Public I2C_SCL_FILT_SEL As stRegisterList
        Public I2C_SDA_FILT_SEL As stRegisterList
        ''' <summary>
        ''' Bits 5–6 of &amp;H8E, two bits giving 0 to 3; bit 7 is I2C_SPEED.
        ''' </summary>
        Public PEC_MODE As stRegisterList
        Public I2C_SPEED As stRegisterList
        Public PMBUS_TIMEOUT_VALUE As stRegisterList
        ''' <summary>
        ''' The high half is only 4 bits (&amp;H6E bits 4–7) and the low half a full byte at
        ''' &amp;H6F, so the pair spans 4 + 8 = 12 bits. TM_SLOPE_5V_HIGH/LOW at &amp;H17/&amp;H18
        ''' in the trim block has the same shape.
        ''' </summary>
        Public SLOPE_5V_HIGH As stRegisterList
        Public SLOPE_5V_LOW As stRegisterList
        Public RDSON_TC As stRegisterList
        Public IOUT_CAL_OFFSET_HIGH As stRegisterList
        Public IOUT_CAL_OFFSET_LOW As stRegisterList
        ''' <summary>
        ''' The five mask bytes are contiguous, &amp;H68 through &amp;H6C, one full byte each.
        ''' </summary>
        Public MASK_CML_STATUS As stRegisterList
        Public MASK_INPUT_STATUS As stRegisterList
        Public MASK_IOUT_STATUS As stRegisterList
        Public MASK_TEMP_STATUS As stRegisterList
        Public MASK_VOUT_STATUS As stRegisterList
        Public MFR_TPGDLY_HIGH As stRegisterList
        Public MFR_TPGDLY_LOW As stRegisterList
        Public MFR_ID_HIGH As stRegisterList
        Public MFR_ID_LOW As stRegisterList
        Public MFR_MODEL As stRegisterList
        Public MFR_REVISION As stRegisterList
        ''' <summary>
        ''' &amp;H74 bit 1. The rest of &amp;H74 is VBOOT_PVID_DELAY_SEL (bit 0), the two allcall
        ''' bits (2, 3) and SVID_LOCAL_ADDRESS (4–7).
        ''' </summary>
        Public SVID_PVID_MODE As stRegisterList
        Public OPERATION As stRegisterList
        Public ON_OFF_CONFIG As stRegisterList
        Public DEBOUNCE_DELAY_PVID As stRegisterList
        Public DEBOUNCE_DELAY_EN As stRegisterList
        Public POWER_GOOD_ON_HIGH As stRegisterList
        Public POWER_GOOD_ON_LOW As stRegisterList
        Public POWER_GOOD_OFF_HIGH As stRegisterList
        Public POWER_GOOD_OFF_LOW As stRegisterList
        Public AOT_EXIT_DLY As stRegisterList
        Public PS4_ACK_RESPONSE As stRegisterList
        Public VBOOT_PVID_DELAY_SEL As stRegisterList
        ''' <summary>
        ''' PVID_V0 to PVID_V7 take whole bytes &amp;H76 to &amp;H7D. Those same addresses also
        ''' carry SVID entries: SVID_ALERT_DELAY, SVID_TIMEOUT_VALUE, SVID_VOUT_MAX, SVID_ICC_MAX,
        ''' SVID_PWR_IN_MAX, SVID_TEMP_MAX with SVID_SLEW_RATE_SLOW_DFLT, SVID_VOUT_OFFSET, and
        ''' SVID_PS_OVERRIDE_VAL with SVID_CURRENT_OFFSET. Both sets are listed in
        ''' ConversionRegisterList.
        ''' </summary>
        Public PVID_V0 As stRegisterList
        Public PVID_V1 As stRegisterList
        Public PVID_V2 As stRegisterList
        Public PVID_V3 As stRegisterList
        Public PVID_V4 As stRegisterList
        Public PVID_V5 As stRegisterList
        Public PVID_V6 As stRegisterList
        Public PVID_V7 As stRegisterList
        Public PVID_VRDY_CONTROL As stRegisterList
        Public PVID_IGNORE_VBOOT As stRegisterList
        Public ZERO_DELAY_START_VALUE As stRegisterList
        Public SVID_VBOOT As stRegisterList
        Public SVID_TIMEOUT_VALUE As stRegisterList
        Public SVID_VOUT_MAX As stRegisterList
        Public SVID_ICC_MAX As stRegisterList
        Public SVID_PWR_IN_MAX As stRegisterList
        ''' <summary>
        ''' Bits 2–7 of &amp;H7B, where SVID_SLEW_RATE_SLOW_DFLT holds bits 0–1 and PVID_V5 names
        ''' the whole byte.
        ''' </summary>
        Public SVID_TEMP_MAX As stRegisterList
        Public SVID_HYSTERESIS_EN As stRegisterList
        Public SVID_SETTLED_AFTER_DECAY_0V As stRegisterList
        Public SVID_LOCK_VID As stRegisterList
        Public SVID_VR_READY_0V As stRegisterList
        Public SVID_V12_CLEAR_REGISTER_ENABLE As stRegisterList
        Public SVID_DISABLE_PS_IN_DVID As stRegisterList
        Public SVID_VID_STEP_SEL As stRegisterList
        Public SVID_DELAY_SKEW As stRegisterList
        Public SVID_ALLCALL_ADDR_0E As stRegisterList
        Public SVID_ALLCALL_ADDR_0F As stRegisterList
        ''' <summary>
        ''' Top nibble of &amp;H74, a 4-bit span holding 0 to 15.
        ''' </summary>
        Public SVID_LOCAL_ADDRESS As stRegisterList
        Public SVID_ALERT_DELAY As stRegisterList
        Public SVID_AUTO_ALERT As stRegisterList
        Public SVID_ALERT_IN_DECAY As stRegisterList
        Public SVID_ALERT_ON_0V As stRegisterList
        Public SVID_TCO_DELAY_MODE As stRegisterList
        Public SVID_GLITCH_EATER_DEL As stRegisterList
        Public SVID_FILTER_CORNER As stRegisterList
        Public SVID_VOUT_OFFSET As stRegisterList
        Public SVID_CURRENT_OFFSET As stRegisterList
        Public SVID_TEMP_OFFSET As stRegisterList
        Public SVID_IIN_OFFSET As stRegisterList
        Public SVID_PS_OVERRIDE_VAL As stRegisterList
        Public SVID_PS_OVERRIDE As stRegisterList
        Public SVID_SLEW_RATE_SLOW_DFLT As stRegisterList
        Public SVID_SLEW_RATE_SLOW As stRegisterList
        Public SVID_SLEW_RATE_FAST As stRegisterList
        ''' <summary>
        ''' Byte &amp;H83: PS4_ENABLE is bit 0, GPR_USR_2 bits 1–3, and the four mode flags bits 4–7
        ''' (IMVP8 4, VR13 5, VR126 6, VR125 7). &amp;H83 is the last byte of the user block.
        ''' </summary>
        Public VR125_MODE As stRegisterList
        Public PS4_ENABLE As stRegisterList
        Public VR126_MODE As stRegisterList
        Public IMVP8_MODE As stRegisterList
        Public VR13_MODE As stRegisterList
        ''' <summary>
        ''' The TON entries fill &amp;H57–&amp;H5D and the TOFF entries &amp;H5E–&amp;H61, in the
        ''' same high-then-low order as other pairs.
        ''' </summary>
        Public TOFF_DELAY_HIGH As stRegisterList
        Public TOFF_DELAY_LOW As stRegisterList
        Public TOFF_FALL_HIGH As stRegisterList
        Public TOFF_FALL_LOW As stRegisterList
        Public TON_DELAY_HIGH As stRegisterList
        Public TON_DELAY_LOW As stRegisterList
        Public TON_RISE_HIGH As stRegisterList
        Public TON_RISE_LOW As stRegisterList
        Public TON_MAX_FAULT_LIMIT_HIGH As stRegisterList
        Public TON_MAX_FAULT_LIMIT_LOW As stRegisterList
        Public TON_MAX_FAULT_RESPONSE As stRegisterList
        Public VIN_OFF_HIGH As stRegisterList
        Public VIN_OFF_LOW As stRegisterList
        Public VIN_ON_HIGH As stRegisterList
        Public VIN_ON_LOW As stRegisterList
        Public VIN_OV_FAULT_LIMIT_HIGH As stRegisterList
        Public VIN_OV_FAULT_LIMIT_LOW As stRegisterList
        Public VIN_OV_FAULT_RESPONSE As stRegisterList
        ''' <summary>
        ''' Bit 4 of &amp;HB6 in the read-write block; like TEST_IN_PROGRESS_RMAP, it is not in
        ''' ConversionRegisterList.
        ''' </summary>
        Public VIN_UVP_EN As stRegisterList
        Public VIDDAC_POLE_RISE_RANGE As stRegisterList
        Public VIDDAC_POLE_RISE As stRegisterList
        Public VIDDAC_POLE_FALL As stRegisterList
        ''' <summary>
        ''' VOUT_HIGH at &amp;H24 opens the whole-byte pairs running through VOUT_SCALE_LOOP_LOW at
        ''' &amp;H31.
        ''' </summary>
        Public VOUT_HIGH As stRegisterList
        Public VOUT_LOW As stRegisterList
        Public VOUT_MARGIN_HIGH_HIGH As stRegisterList
        Public VOUT_MARGIN_HIGH_LOW As stRegisterList
        Public VOUT_MARGIN_LOW_HIGH As stRegisterList
        Public VOUT_MARGIN_LOW_LOW As stRegisterList
        Public VOUT_MAX_HIGH As stRegisterList
        Public VOUT_MAX_LOW As stRegisterList
        ''' <summary>
        ''' A single byte at &amp;H72 with no _HIGH/_LOW partner.
        ''' </summary>
        Public VOUT_OFFSET As stRegisterList
        Public VOUT_SCALE_LOOP_HIGH As stRegisterList
        Public VOUT_SCALE_LOOP_LOW As stRegisterList
        Public VOUT_TRANSITION_RATE_HIGH As stRegisterList
        Public VOUT_TRANSITION_RATE_LOW As stRegisterList
        Public VOUT_TRIM_HIGH As stRegisterList
        Public VOUT_TRIM_LOW As stRegisterList

        ''' <summary>
        ''' Because no MyBase.New call is written, VB calls the parameterless base constructor
        ''' first. Only then do the field initializers above run and this body starts. Code running
        ''' inside the base constructor therefore sees the bounds as 0 and ConversionRegisterList as
        ''' Nothing.
        ''' </summary>
        Public Sub New()

            ' The last two arguments tile each byte. Here &H0 has a field at bit 0 with width 2
            ' and one at bit 2 with width 6, covering bits 0–7. Each field's start equals the
            ' previous field's start plus width.
            GPR_TRIM_1 = New stRegisterList("gpr_trim_1", &H0, 0, 2)
            TM_BG_TRIM = New stRegisterList("tm_bg_trim", &H0, 2, 6)
            GPR_TRIM_2 = New stRegisterList("gpr_trim_2", &H1, 0, 3)
            TM_IREF_TRIM = New stRegisterList("tm_iref_trim", &H1, 3, 5)
            ' A whole byte (start 0, width 8), so 0 to 255.
            TM_OSC_TRIM = New stRegisterList("tm_osc_trim", &H2, 0, 8)
            ' &H3 splits 1 + 1 + 6: bit 0 here, bit 1 TM_DAC1_TRIM_FINE, and bits 2–7
            ' TM_DAC1_TRIM. Bytes &H4 to &H6 repeat this shape.
            GPR_TRIM_3 = New stRegisterList("gpr_trim_3", &H3, 0, 1)
            TM_DAC1_TRIM_FINE = New stRegisterList("tm_dac1_trim_fine", &H3, 1, 1)
            TM_DAC1_TRIM = New stRegisterList("tm_dac1_trim", &H3, 2, 6)
            GPR_TRIM_4 = New stRegisterList("gpr_trim_4", &H4, 0, 1)
            TM_DAC2_TRIM_FINE = New stRegisterList("tm_dac2_trim_fine", &H4, 1, 1)
            TM_DAC2_TRIM = New stRegisterList("tm_dac2_trim", &H4, 2, 6)
            GPR_TRIM_5 = New stRegisterList("gpr_trim_5", &H5, 0, 1)
            TM_DAC1_GAIN_FINE = New stRegisterList("tm_dac1_gain_fine", &H5, 1, 1)
            TM_DAC1_GAIN = New stRegisterList("tm_dac1_gain", &H5, 2, 6)
            GPR_TRIM_6 = New stRegisterList("gpr_trim_6", &H6, 0, 1)
            TM_DAC2_GAIN_FINE = New stRegisterList("tm_dac2_gain_fine", &H6, 1, 1)
            TM_DAC2_GAIN = New stRegisterList("tm_dac2_gain", &H6, 2, 6)
            GPR_TRIM_7 = New stRegisterList("gpr_trim_7", &H7, 0, 2)
            TM_RS_TRIM = New stRegisterList("tm_rs_trim", &H7, 2, 6)
            GPR_TRIM_8 = New stRegisterList("gpr_trim_8", &H8, 0, 2)
            TM_ER_TRIM = New stRegisterList("tm_er_trim", &H8, 2, 6)
            GPR_TRIM_9 = New stRegisterList("gpr_trim_9", &H9, 0, 2)
            TM_TM_TRIM = New stRegisterList("tm_tm_trim", &H9, 2, 6)
            GPR_TRIM_10 = New stRegisterList("gpr_trim_10", &HA, 0, 2)
            TM_DB_TRIM = New stRegisterList("tm_db_trim", &HA, 2, 6)
            DA_DRIVER_SEL = New stRegisterList("da_driver_sel", &HB, 0, 3)
            TM_CSA_REF = New stRegisterList("tm_csa_ref", &HB, 3, 5)
            TM_CSA_OS1 = New stRegisterList("tm_csa_os1", &HC, 0, 8)
            GPR_TRIM_11 = New stRegisterList("gpr_trim_11", &HD, 0, 3)
            TM_CSA_OS2 = New stRegisterList("tm_csa_os2", &HD, 3, 5)
            GPR_TRIM_12 = New stRegisterList("gpr_trim_12", &HE, 0, 3)
            TM_CSA_OS3 = New stRegisterList("tm_csa_os3", &HE, 3, 5)
            GPR_TRIM_13 = New stRegisterList("gpr_trim_13", &HF, 0, 3)
            TM_CSA_OS4 = New stRegisterList("tm_csa_os4", &HF, 3, 5)
            GPR_TRIM_14 = New stRegisterList("gpr_trim_14", &H10, 0, 3)
            ' &H10 splits 3 + 1 + 4: GPR_TRIM_14 bits 0–2, this bit 3, and TM_CSA_G2 bits 4–7.
            TM_CSA_G1 = New stRegisterList("tm_csa_g1", &H10, 3, 1)
            TM_CSA_G2 = New stRegisterList("tm_csa_g2", &H10, 4, 4)
            DA_RDSON = New stRegisterList("da_rdson", &H11, 0, 3)
            TM_OC_SET_TRIM = New stRegisterList("tm_oc_set_trim", &H11, 3, 5)
            SVID_PVID_SEL = New stRegisterList("svid_pvid_sel", &H12, 0, 1)
            ' Bits 1–7 of &H12, a 7-bit span holding 0 to 127.
            TM_OCVOS = New stRegisterList("tm_ocvos", &H12, 1, 7)
            TM_OTP_INPEN = New stRegisterList("tm_otp_inpen", &H13, 0, 1)
            ' &H13 splits 1 + 2 + 5: TM_OTP_INPEN bit 0, this bits 1–2 (0 to 3), and TM_DCM_TRIM
            ' bits 3–7.
            TM_AOT_TRIM = New stRegisterList("tm_aot_trim", &H13, 1, 2)
            TM_DCM_TRIM = New stRegisterList("tm_dcm_trim", &H13, 3, 5)
            GPR_TRIM_16 = New stRegisterList("gpr_trim_16", &H14, 0, 2)
            MISC_ADC_GAIN = New stRegisterList("misc_adc_gain", &H14, 2, 6)
            MISC_ADC_OFFSET = New stRegisterList("misc_adc_offset", &H15, 0, 8)
            PRODUCT_ID_OTP = New stRegisterList("product_id_otp", &H16, 0, 8)
            Q2_VT = New stRegisterList("q2_vt", &H17, 0, 4)
            TM_SLOPE_5V_HIGH = New stRegisterList("tm_slope_5v_high", &H17, 4, 4)
            TM_SLOPE_5V_LOW = New stRegisterList("tm_slope_5v_low", &H18, 0, 8)
            DA_VCC_LDO = New stRegisterList("da_vcc_ldo", &H19, 0, 1)
            TEMP_GAIN = New stRegisterList("temp_gain", &H19, 1, 7)
            TM_IOCP_PPM = New stRegisterList("tm_iocp_ppm", &H1A, 0, 1)
            TEMP_OFFSET = New stRegisterList("temp_offset", &H1A, 1, 7)
            TM_IMON = New stRegisterList("tm_imon", &H1B, 0, 8)
            TM_CORR_UNIT = New stRegisterList("tm_corr_unit", &H1C, 0, 8)
            GPR_TRIM_18 = New stRegisterList("gpr_trim_18", &H1D, 0, 1)
            CURRENT_MAX = New stRegisterList("current_max", &H1D, 1, 7)
            IOUT_OFFSET_TRIM = New stRegisterList("iout_offset_trim", &H1E, 0, 8)
            TEST_CURRENT_RATIO = New stRegisterList("test_current_ratio", &H1F, 0, 8)
            ' The first read-only entry. Addresses jump from &H1F to &H90 here, skipping the user
            ' and manufacturer blocks.
            ADC2_RFLAG = New stRegisterList("adc2_rflag", &H90, 5, 3)
            V12_SUPPLY = New stRegisterList("v12_supply", &H91, 0, 8)
            OUTPUT_VOLTAGE = New stRegisterList("output_voltage", &H92, 0, 8)
            OUTPUT_CURRENT_BYTE1 = New stRegisterList("output_current_byte1", &H93, 0, 8)
            TEMP_BYTE = New stRegisterList("temp_byte", &H94, 0, 8)
            FAIL_CODE_NONSTICK = New stRegisterList("fail_code_nonstick", &H95, 0, 8)
            FAIL_CODE_STICKY = New stRegisterList("fail_code_sticky", &H96, 0, 8)
            ' &H97: OTP_STATE uses bits 0–4 (0 to 31), and the trim, user and manufacturer CRC
            ' flags take bits 5, 6 and 7.
            OTP_STATE = New stRegisterList("otp_state", &H97, 0, 5)
            TRIM_CRC_FLAG = New stRegisterList("trim_crc_flag", &H97, 5, 1)
            USR_CRC_FLAG = New stRegisterList("usr_crc_flag", &H97, 6, 1)
            MFR_CRC_FLAG = New stRegisterList("mfr_crc_flag", &H97, 7, 1)
            GPR_RO_1 = New stRegisterList("gpr_ro_1", &H98, 0, 2)
            ' Three-bit pointer, 0 to 7. OTP_MFR_PTR has the same width at bits 5–7, while
            ' OTP_USR_PTR at &H99 is four bits, 0 to 15.
            OTP_TRIM_PTR = New stRegisterList("otp_trim_ptr", &H98, 2, 3)
            OTP_MFR_PTR = New stRegisterList("otp_mfr_ptr", &H98, 5, 3)
            OTP_LOADED = New stRegisterList("otp_loaded", &H99, 0, 1)
            RETRY_COUNTER = New stRegisterList("retry_counter", &H99, 1, 3)
            OTP_USR_PTR = New stRegisterList("otp_usr_ptr", &H99, 4, 4)
            USR_CRC = New stRegisterList("usr_crc", &H9A, 0, 8)
            SAMPLED_ADDR_OFFSET = New stRegisterList("sampled_addr_offset", &H9B, 4, 4)
            CURRENT_IN = New stRegisterList("current_in", &H9C, 0, 8)
            MISC_ADC_OUTPUT_S1_HIGH = New stRegisterList("misc_adc_output_s1_high", &H9D, 0, 8)
            MISC_ADC_OUTPUT_S1_LOW = New stRegisterList("misc_adc_output_s1_low", &H9E, 0, 8)
            VIN_FILT_HIGH = New stRegisterList("vin_filt_high", &H9F, 0, 8)
            VIN_FILT_LOW = New stRegisterList("vin_filt_low", &HA0, 0, 8)
            V_GS_LSB = New stRegisterList("v_gs_LSB", &HA1, 0, 8)
            SVID_DEBUG_DATA = New stRegisterList("svid_debug_data", &HA2, 0, 8)
            RO_FPGA1 = New stRegisterList("ro_fpga1", &HA3, 0, 8)
            RO_FPGA2 = New stRegisterList("ro_fpga2", &HA4, 0, 8)
            RO_FPGA3 = New stRegisterList("ro_fpga3", &HA5, 0, 8)
            RO_FPGA4 = New stRegisterList("ro_fpga4", &HA6, 0, 8)
            ' Addresses jump from &HA6 to &HFA; the four identifier bytes &HFA–&HFD close the
            ' read-write block.
            SILICON_VER = New stRegisterList("silicon_ver", &HFA, 0, 8)
            PRODUCT_ID = New stRegisterList("product_id", &HFB, 0, 8)
            MFR_ID_LSB = New stRegisterList("mfr_id_lsb", &HFC, 0, 8)
            MFR_ID_MSB = New stRegisterList("mfr_id_msb", &HFD, 0, 8)
            ' From here the assignment order stops following address order, and entries for one
            ' byte are scattered. &H8D, for example, is assigned in two separate groups.
            AOT_CS_DISABLE = New stRegisterList("aot_cs_disable", &H80, 0, 1)
            ' Bit 5 of &HB6. GPR_RW_3 (bits 0–3), VIN_UVP_EN (bit 4), TEST_RST_IS_NULL (6) and
            ' FORCE_OTP_LOADED (7) complete the byte.
            TEST_IN_PROGRESS_RMAP = New stRegisterList("test_in_progress_rmap", &HB6, 5, 1)
            GPR_USR_2 = New stRegisterList("gpr_usr_2", &H83, 1, 3)
            GPR_MFR_0 = New stRegisterList("gpr_mfr_0", &H8D, 0, 1)
            PMB_NAK_CML_WHILE_OTP_BUSY = New stRegisterList("pmb_nak_cml_while_otp_busy", &H8D, 1, 1)
            DISABLE_VIN_GOOD_FAULT = New stRegisterList("disable_vin_good_fault", &H8D, 3, 1)
            LOW_POWER_ON_ENABLE = New stRegisterList("low_power_on_enable", &H8D, 5, 1)
            LEAVE_OTP_CLOCK_EN = New stRegisterList("leave_otp_clock_en", &H8D, 6, 1)
            OTP_CLOCK_EN = New stRegisterList("otp_clock_en", &H8D, 7, 1)
            GPR_MFR_1 = New stRegisterList("gpr_mfr_1", &H8E, 0, 2)
            DTB_SELECT = New stRegisterList("dtb_select", &H8E, 2, 3)
            ' Start of the read-write entries proper, &HB0 through &HC1.
            OTP_COMMAND = New stRegisterList("otp_command", &HB0, 0, 8)
            OTP_CRC_BYTE = New stRegisterList("otp_crc_byte", &HB1, 0, 8)
            PIN_ALERT_THRESH = New stRegisterList("pin_alert_thresh", &HB2, 0, 1)
            GPR_RW_1 = New stRegisterList("gpr_rw_1", &HB2, 1, 5)
            PREVENT_OTP_READ = New stRegisterList("prevent_otp_read", &HB2, 6, 1)
            IR_LOCK = New stRegisterList("ir_lock", &HB2, 7, 1)
            ' &HB3 is assigned bit by bit, 0 through 7, in eight consecutive lines.
            CML_STATUS_CLEAR = New stRegisterList("cml_status_clear", &HB3, 0, 1)
            VOUT_STATUS_CLEAR = New stRegisterList("vout_status_clear", &HB3, 1, 1)
            IOUT_STATUS_CLEAR = New stRegisterList("iout_status_clear", &HB3, 2, 1)
            INPUT_STATUS_CLEAR = New stRegisterList("input_status_clear", &HB3, 3, 1)
            MFR_STATUS_CLEAR = New stRegisterList("mfr_status_clear", &HB3, 4, 1)
            TEMP_STATUS_CLEAR = New stRegisterList("temp_status_clear", &HB3, 5, 1)
            STATUS_CLEAR = New stRegisterList("status_clear", &HB3, 6, 1)
            CLEAR_STICKY_CODES = New stRegisterList("clear_sticky_codes", &HB3, 7, 1)
            SCAN_MODE_EN = New stRegisterList("scan_mode_en", &HB4, 7, 1)
            COUNTER_OFFSET_REG = New stRegisterList("counter_offset_reg", &HB5, 0, 8)
            GPR_RW_3 = New stRegisterList("gpr_rw_3", &HB6, 0, 4)
            TEST_RST_IS_NULL = New stRegisterList("test_rst_is_null", &HB6, 6, 1)
            FORCE_OTP_LOADED = New stRegisterList("force_otp_loaded", &HB6, 7, 1)
            GPR_RW_4 = New stRegisterList("gpr_rw_4", &HB7, 0, 4)
            MISC_ADC_FREEZE = New stRegisterList("misc_adc_freeze", &HB7, 4, 1)
            MISC_ADC_SEL = New stRegisterList("misc_adc_sel", &HB7, 5, 3)
            GPR_RW_5 = New stRegisterList("gpr_rw_5", &HB8, 0, 6)
            FILTER_STG1_BYPASS = New stRegisterList("filter_stg1_bypass", &HB8, 6, 1)
            FILTER_STG2_BYPASS = New stRegisterList("filter_stg2_bypass", &HB8, 7, 1)
            ANALOG_TEST_CTRL = New stRegisterList("analog_test_ctrl", &HB9, 0, 8)
            RW_FPGA1 = New stRegisterList("rw_fpga1", &HBA, 0, 8)
            RW_FPGA2 = New stRegisterList("rw_fpga2", &HBB, 0, 8)
            RW_FPGA3 = New stRegisterList("rw_fpga3", &HBC, 0, 8)
            RW_FPGA4 = New stRegisterList("rw_fpga4", &HBD, 0, 8)
            RW_FPGA5 = New stRegisterList("rw_fpga5", &HBE, 0, 8)
            RW_FPGA6 = New stRegisterList("rw_fpga6", &HBF, 0, 8)
            RW_FPGA7 = New stRegisterList("rw_fpga7", &HC0, 0, 8)
            RW_FPGA8 = New stRegisterList("rw_fpga8", &HC1, 0, 8)
            ' &H6D bits 5–7. Its neighbours AOT_EXIT_DLY and ZERO_DELAY_START_VALUE are assigned
            ' much further down.
            OCP_CLEAR_CYCLES = New stRegisterList("ocp_clear_cycles", &H6D, 5, 3)
            ' Fills bit 2 of &H8D, between PMB_NAK_CML_WHILE_OTP_BUSY at bit 1 and
            ' DISABLE_VIN_GOOD_FAULT at bit 3.
            DISABLE_OCP = New stRegisterList("disable_ocp", &H8D, 2, 1)
            DISABLE_OVP_WHEN_ENABLE_LOW = New stRegisterList("disable_ovp_when_enable_low", &H8D, 4, 1)
            ' Current and temperature limits run &H44–&H4D; &H4E–&H50 belong to the VIN_OV entries
            ' assigned later.
            IOUT_OC_FAULT_LIMIT_HIGH = New stRegisterList("iout_oc_fault_limit_high", &H44, 0, 8)
            IOUT_OC_FAULT_LIMIT_LOW = New stRegisterList("iout_oc_fault_limit_low", &H45, 0, 8)
            IOUT_OC_FAULT_RESPONSE = New stRegisterList("iout_oc_fault_response", &H46, 0, 8)
            IOUT_OC_WARN_LIMIT_HIGH = New stRegisterList("iout_oc_warn_limit_high", &H47, 0, 8)
            IOUT_OC_WARN_LIMIT_LOW = New stRegisterList("iout_oc_warn_limit_low", &H48, 0, 8)
            OT_FAULT_LIMIT_HIGH = New stRegisterList("ot_fault_limit_high", &H49, 0, 8)
            OT_FAULT_LIMIT_LOW = New stRegisterList("ot_fault_limit_low", &H4A, 0, 8)
            OT_FAULT_RESPONSE = New stRegisterList("ot_fault_response", &H4B, 0, 8)
            OT_WARN_LIMIT_HIGH = New stRegisterList("ot_warn_limit_high", &H4C, 0, 8)
            OT_WARN_LIMIT_LOW = New stRegisterList("ot_warn_limit_low", &H4D, 0, 8)
            ' &H51–&H52, directly after the VIN_OV bytes at &H4E–&H50.
            VIN_UV_WARN_LIMIT_HIGH = New stRegisterList("vin_uv_warn_limit_high", &H51, 0, 8)
            VIN_UV_WARN_LIMIT_LOW = New stRegisterList("vin_uv_warn_limit_low", &H52, 0, 8)
            ' The VOUT OV and UV limits and responses take &H3A–&H43 contiguously.
            VOUT_OV_FAULT_LIMIT_HIGH = New stRegisterList("vout_ov_fault_limit_high", &H3A, 0, 8)
            VOUT_OV_FAULT_LIMIT_LOW = New stRegisterList("vout_ov_fault_limit_low", &H3B, 0, 8)
            VOUT_OV_FAULT_RESPONSE = New stRegisterList("vout_ov_fault_response", &H3C, 0, 8)
            VOUT_OV_WARN_LIMIT_HIGH = New stRegisterList("vout_ov_warn_limit_high", &H3D, 0, 8)
            VOUT_OV_WARN_LIMIT_LOW = New stRegisterList("vout_ov_warn_limit_low", &H3E, 0, 8)
            VOUT_UV_WARN_LIMIT_HIGH = New stRegisterList("vout_uv_warn_limit_high", &H3F, 0, 8)
            VOUT_UV_WARN_LIMIT_LOW = New stRegisterList("vout_uv_warn_limit_low", &H40, 0, 8)
            VOUT_UV_FAULT_LIMIT_HIGH = New stRegisterList("vout_uv_fault_limit_high", &H41, 0, 8)
            VOUT_UV_FAULT_LIMIT_LOW = New stRegisterList("vout_uv_fault_limit_low", &H42, 0, 8)
            VOUT_UV_FAULT_RESPONSE = New stRegisterList("vout_uv_fault_response", &H43, 0, 8)
            ' Bit 0 of &H20. PMBUS_ADDRESS, assigned a few lines below, fills bits 1–7.
            MFR_FCCM = New stRegisterList("mfr_fccm", &H20, 0, 1)
            FREQUENCY_SWITCH_HIGH = New stRegisterList("frequency_switch_high", &H32, 0, 8)
            FREQUENCY_SWITCH_LOW = New stRegisterList("frequency_switch_low", &H33, 0, 8)
            GPR_USR_0 = New stRegisterList("gpr_usr_0", &H71, 0, 2)
            ' Bits 0–6 of &HB4, completing the byte with SCAN_MODE_EN at bit 7.
            GPR_RW_2 = New stRegisterList("gpr_rw_2", &HB4, 0, 7)
            PMBUS_ADDRESS = New stRegisterList("pmbus_address", &H20, 1, 7)
            I2C_DISABLE_ADDR_OFFSET = New stRegisterList("i2c_disable_addr_offset", &H21, 0, 1)
            I2C_ADDRESS = New stRegisterList("i2c_address", &H21, 1, 7)
            I2C_SCL_DLY_SEL = New stRegisterList("i2c_scl_dly_sel", &H6E, 0, 2)
            I2C_SDA_DLY_SEL = New stRegisterList("i2c_sda_dly_sel", &H6E, 2, 2)
            I2C_SCL_FILT_SEL = New stRegisterList("i2c_scl_filt_sel", &H73, 0, 1)
            I2C_SDA_FILT_SEL = New stRegisterList("i2c_sda_filt_sel", &H73, 1, 1)
            ' Bits 5–6 of &H8E. GPR_MFR_1 (0–1), DTB_SELECT (2–4) and I2C_SPEED (7) fill the rest.
            PEC_MODE = New stRegisterList("pec_mode", &H8E, 5, 2)
            I2C_SPEED = New stRegisterList("i2c_speed", &H8E, 7, 1)
            PMBUS_TIMEOUT_VALUE = New stRegisterList("pmbus_timeout_value", &H8F, 0, 8)
            ' The 4-bit high half occupies bits 4–7 of &H6E. The two I2C delay selects hold bits
            ' 0–1 and 2–3.
            SLOPE_5V_HIGH = New stRegisterList("slope_5v_high", &H6E, 4, 4)
            SLOPE_5V_LOW = New stRegisterList("slope_5v_low", &H6F, 0, 8)
            RDSON_TC = New stRegisterList("rdson_tc", &H73, 2, 6)
            IOUT_CAL_OFFSET_HIGH = New stRegisterList("iout_cal_offset_high", &H38, 0, 8)
            IOUT_CAL_OFFSET_LOW = New stRegisterList("iout_cal_offset_low", &H39, 0, 8)
            MASK_CML_STATUS = New stRegisterList("mask_cml_status", &H68, 0, 8)
            MASK_INPUT_STATUS = New stRegisterList("mask_input_status", &H69, 0, 8)
            MASK_IOUT_STATUS = New stRegisterList("mask_iout_status", &H6A, 0, 8)
            MASK_TEMP_STATUS = New stRegisterList("mask_temp_status", &H6B, 0, 8)
            MASK_VOUT_STATUS = New stRegisterList("mask_vout_status", &H6C, 0, 8)
            MFR_TPGDLY_HIGH = New stRegisterList("mfr_tpgdly_high", &H62, 0, 8)
            MFR_TPGDLY_LOW = New stRegisterList("mfr_tpgdly_low", &H63, 0, 8)
            MFR_ID_HIGH = New stRegisterList("mfr_id_high", &H64, 0, 8)
            MFR_ID_LOW = New stRegisterList("mfr_id_low", &H65, 0, 8)
            MFR_MODEL = New stRegisterList("mfr_model", &H66, 0, 8)
            MFR_REVISION = New stRegisterList("mfr_revision", &H67, 0, 8)
            ' &H74 bit 1; this byte's other entries are assigned in separate places below.
            SVID_PVID_MODE = New stRegisterList("svid_pvid_mode", &H74, 1, 1)
            OPERATION = New stRegisterList("operation", &H22, 0, 8)
            ON_OFF_CONFIG = New stRegisterList("on_off_config", &H23, 0, 8)
            DEBOUNCE_DELAY_PVID = New stRegisterList("debounce_delay_PVID", &H80, 1, 1)
            DEBOUNCE_DELAY_EN = New stRegisterList("debounce_delay_EN", &H80, 2, 1)
            POWER_GOOD_ON_HIGH = New stRegisterList("power_good_on_high", &H53, 0, 8)
            POWER_GOOD_ON_LOW = New stRegisterList("power_good_on_low", &H54, 0, 8)
            POWER_GOOD_OFF_HIGH = New stRegisterList("power_good_off_high", &H55, 0, 8)
            POWER_GOOD_OFF_LOW = New stRegisterList("power_good_off_low", &H56, 0, 8)
            AOT_EXIT_DLY = New stRegisterList("aot_exit_dly", &H6D, 0, 3)
            PS4_ACK_RESPONSE = New stRegisterList("ps4_ack_response", &H81, 3, 1)
            VBOOT_PVID_DELAY_SEL = New stRegisterList("vboot_pvid_delay_sel", &H74, 0, 1)
            ' These eight whole-byte entries reuse the addresses of the SVID entries assigned
            ' next, so the same bytes &H76–&H7D appear under two names.
            PVID_V0 = New stRegisterList("pvid_v0", &H76, 0, 8)
            PVID_V1 = New stRegisterList("pvid_v1", &H77, 0, 8)
            PVID_V2 = New stRegisterList("pvid_v2", &H78, 0, 8)
            PVID_V3 = New stRegisterList("pvid_v3", &H79, 0, 8)
            PVID_V4 = New stRegisterList("pvid_v4", &H7A, 0, 8)
            PVID_V5 = New stRegisterList("pvid_v5", &H7B, 0, 8)
            PVID_V6 = New stRegisterList("pvid_v6", &H7C, 0, 8)
            PVID_V7 = New stRegisterList("pvid_v7", &H7D, 0, 8)
            PVID_VRDY_CONTROL = New stRegisterList("pvid_vrdy_control", &H7F, 1, 1)
            PVID_IGNORE_VBOOT = New stRegisterList("pvid_ignore_vboot", &H81, 0, 1)
            ZERO_DELAY_START_VALUE = New stRegisterList("zero_delay_start_value", &H6D, 3, 2)
            SVID_VBOOT = New stRegisterList("svid_vboot", &H75, 0, 8)
            ' Same byte (&H77) as PVID_V1.
            SVID_TIMEOUT_VALUE = New stRegisterList("svid_timeout_value", &H77, 0, 8)
            SVID_VOUT_MAX = New stRegisterList("svid_vout_max", &H78, 0, 8)
            SVID_ICC_MAX = New stRegisterList("svid_icc_max", &H79, 0, 8)
            SVID_PWR_IN_MAX = New stRegisterList("svid_pwr_in_max", &H7A, 0, 8)
            ' Bits 2–7 of &H7B, a 6-bit span of 0 to 63, sharing the byte with
            ' SVID_SLEW_RATE_SLOW_DFLT and PVID_V5.
            SVID_TEMP_MAX = New stRegisterList("svid_temp_max", &H7B, 2, 6)
            SVID_HYSTERESIS_EN = New stRegisterList("svid_hysteresis_en", &H7E, 0, 1)
            SVID_SETTLED_AFTER_DECAY_0V = New stRegisterList("svid_settled_after_decay_0v", &H7F, 0, 1)
            SVID_LOCK_VID = New stRegisterList("svid_lock_vid", &H80, 6, 1)
            SVID_VR_READY_0V = New stRegisterList("svid_vr_ready_0v", &H80, 7, 1)
            SVID_V12_CLEAR_REGISTER_ENABLE = New stRegisterList("svid_v12_clear_register_enable", &H81, 1, 1)
            SVID_DISABLE_PS_IN_DVID = New stRegisterList("svid_disable_ps_in_dvid", &H81, 2, 1)
            SVID_VID_STEP_SEL = New stRegisterList("svid_vid_step_sel", &H82, 0, 1)
            SVID_DELAY_SKEW = New stRegisterList("svid_delay_skew", &H82, 4, 2)
            SVID_ALLCALL_ADDR_0E = New stRegisterList("svid_allcall_addr_0E", &H74, 2, 1)
            SVID_ALLCALL_ADDR_0F = New stRegisterList("svid_allcall_addr_0F", &H74, 3, 1)
            ' Bits 4–7 of &H74, so 0 to 15.
            SVID_LOCAL_ADDRESS = New stRegisterList("svid_local_address", &H74, 4, 4)
            SVID_ALERT_DELAY = New stRegisterList("svid_alert_delay", &H76, 0, 8)
            SVID_AUTO_ALERT = New stRegisterList("svid_auto_alert", &H80, 3, 1)
            SVID_ALERT_IN_DECAY = New stRegisterList("svid_alert_in_decay", &H80, 4, 1)
            SVID_ALERT_ON_0V = New stRegisterList("svid_alert_on_0v", &H80, 5, 1)
            SVID_TCO_DELAY_MODE = New stRegisterList("svid_tco_delay_mode", &H82, 1, 1)
            SVID_GLITCH_EATER_DEL = New stRegisterList("svid_glitch_eater_del", &H82, 2, 2)
            SVID_FILTER_CORNER = New stRegisterList("svid_filter_corner", &H82, 6, 2)
            SVID_VOUT_OFFSET = New stRegisterList("svid_vout_offset", &H7C, 0, 8)
            SVID_CURRENT_OFFSET = New stRegisterList("svid_current_offset", &H7D, 3, 5)
            SVID_TEMP_OFFSET = New stRegisterList("svid_temp_offset", &H7E, 2, 6)
            SVID_IIN_OFFSET = New stRegisterList("svid_iin_offset", &H81, 4, 4)
            ' &H7D bits 0–2 (0 to 7), with SVID_CURRENT_OFFSET in bits 3–7 and PVID_V7 naming the
            ' whole byte.
            SVID_PS_OVERRIDE_VAL = New stRegisterList("svid_ps_override_val", &H7D, 0, 3)
            SVID_PS_OVERRIDE = New stRegisterList("svid_ps_override", &H7E, 1, 1)
            SVID_SLEW_RATE_SLOW_DFLT = New stRegisterList("svid_slew_rate_slow_dflt", &H7B, 0, 2)
            SVID_SLEW_RATE_SLOW = New stRegisterList("svid_slew_rate_slow", &H7F, 2, 2)
            SVID_SLEW_RATE_FAST = New stRegisterList("svid_slew_rate_fast", &H7F, 4, 4)
            ' Assigned out of bit order: 7, 0, 6, 4, 5. Together with GPR_USR_2 (1–3) they cover
            ' all of &H83.
            VR125_MODE = New stRegisterList("vr125_mode", &H83, 7, 1)
            PS4_ENABLE = New stRegisterList("ps4_enable", &H83, 0, 1)
            VR126_MODE = New stRegisterList("vr126_mode", &H83, 6, 1)
            IMVP8_MODE = New stRegisterList("imvp8_mode", &H83, 4, 1)
            VR13_MODE = New stRegisterList("vr13_mode", &H83, 5, 1)
            TOFF_DELAY_HIGH = New stRegisterList("toff_delay_high", &H5E, 0, 8)
            TOFF_DELAY_LOW = New stRegisterList("toff_delay_low", &H5F, 0, 8)
            TOFF_FALL_HIGH = New stRegisterList("toff_fall_high", &H60, 0, 8)
            TOFF_FALL_LOW = New stRegisterList("toff_fall_low", &H61, 0, 8)
            TON_DELAY_HIGH = New stRegisterList("ton_delay_high", &H57, 0, 8)
            TON_DELAY_LOW = New stRegisterList("ton_delay_low", &H58, 0, 8)
            TON_RISE_HIGH = New stRegisterList("ton_rise_high", &H59, 0, 8)
            TON_RISE_LOW = New stRegisterList("ton_rise_low", &H5A, 0, 8)
            TON_MAX_FAULT_LIMIT_HIGH = New stRegisterList("ton_max_fault_limit_high", &H5B, 0, 8)
            TON_MAX_FAULT_LIMIT_LOW = New stRegisterList("ton_max_fault_limit_low", &H5C, 0, 8)
            TON_MAX_FAULT_RESPONSE = New stRegisterList("ton_max_fault_response", &H5D, 0, 8)
            VIN_OFF_HIGH = New stRegisterList("vin_off_high", &H36, 0, 8)
            VIN_OFF_LOW = New stRegisterList("vin_off_low", &H37, 0, 8)
            VIN_ON_HIGH = New stRegisterList("vin_on_high", &H34, 0, 8)
            VIN_ON_LOW = New stRegisterList("vin_on_low", &H35, 0, 8)
            VIN_OV_FAULT_LIMIT_HIGH = New stRegisterList("vin_ov_fault_limit_high", &H4E, 0, 8)
            VIN_OV_FAULT_LIMIT_LOW = New stRegisterList("vin_ov_fault_limit_low", &H4F, 0, 8)
            VIN_OV_FAULT_RESPONSE = New stRegisterList("vin_ov_fault_response", &H50, 0, 8)
            ' Bit 4 of &HB6, completing that byte.
            VIN_UVP_EN = New stRegisterList("vin_uvp_en", &HB6, 4, 1)
            VIDDAC_POLE_RISE_RANGE = New stRegisterList("viddac_pole_rise_range", &H70, 0, 2)
            VIDDAC_POLE_RISE = New stRegisterList("viddac_pole_rise", &H70, 2, 6)
            VIDDAC_POLE_FALL = New stRegisterList("viddac_pole_fall", &H71, 2, 6)
            VOUT_HIGH = New stRegisterList("vout_high", &H24, 0, 8)
            VOUT_LOW = New stRegisterList("vout_low", &H25, 0, 8)
            VOUT_MARGIN_HIGH_HIGH = New stRegisterList("vout_margin_high_high", &H2A, 0, 8)
            VOUT_MARGIN_HIGH_LOW = New stRegisterList("vout_margin_high_low", &H2B, 0, 8)
            VOUT_MARGIN_LOW_HIGH = New stRegisterList("vout_margin_low_high", &H2C, 0, 8)
            VOUT_MARGIN_LOW_LOW = New stRegisterList("vout_margin_low_low", &H2D, 0, 8)
            VOUT_MAX_HIGH = New stRegisterList("vout_max_high", &H28, 0, 8)
            VOUT_MAX_LOW = New stRegisterList("vout_max_low", &H29, 0, 8)
            ' A single whole byte at &H72 between the VIDDAC pole bytes &H70/&H71 and the I2C
            ' filter byte &H73.
            VOUT_OFFSET = New stRegisterList("vout_offset", &H72, 0, 8)
            VOUT_SCALE_LOOP_HIGH = New stRegisterList("vout_scale_loop_high", &H30, 0, 8)
            VOUT_SCALE_LOOP_LOW = New stRegisterList("vout_scale_loop_low", &H31, 0, 8)
            VOUT_TRANSITION_RATE_HIGH = New stRegisterList("vout_transition_rate_high", &H2E, 0, 8)
            VOUT_TRANSITION_RATE_LOW = New stRegisterList("vout_transition_rate_low", &H2F, 0, 8)
            VOUT_TRIM_HIGH = New stRegisterList("vout_trim_high", &H26, 0, 8)
            VOUT_TRIM_LOW = New stRegisterList("vout_trim_low", &H27, 0, 8)

            ' The collection initializer copies each field's value at this point. That is why
            ' every entry must already be assigned above; one assigned after this line would enter
            ' the list unset. Each entry listed lies in the user or manufacturer block
            ' (&H20–&H8F). No trim, read-only or read-write address is included, so GPR_RW_2 and
            ' VIN_UVP_EN are absent.
            ConversionRegisterList = New List(Of stRegisterList) From {AOT_CS_DISABLE, _
               GPR_USR_2, _
               GPR_MFR_0, _
               PMB_NAK_CML_WHILE_OTP_BUSY, _
               DISABLE_VIN_GOOD_FAULT, _
               LOW_POWER_ON_ENABLE, _
               LEAVE_OTP_CLOCK_EN, _
               OTP_CLOCK_EN, _
               GPR_MFR_1, _
               DTB_SELECT, _
               OCP_CLEAR_CYCLES, _
               DISABLE_OCP, _
               DISABLE_OVP_WHEN_ENABLE_LOW, _
               IOUT_OC_FAULT_LIMIT_HIGH, _
               IOUT_OC_FAULT_LIMIT_LOW, _
               IOUT_OC_FAULT_RESPONSE, _
               IOUT_OC_WARN_LIMIT_HIGH, _
               IOUT_OC_WARN_LIMIT_LOW, _
               OT_FAULT_LIMIT_HIGH, _
               OT_FAULT_LIMIT_LOW, _
               OT_FAULT_RESPONSE, _
               OT_WARN_LIMIT_HIGH, _
               OT_WARN_LIMIT_LOW, _
               VIN_UV_WARN_LIMIT_HIGH, _
               VIN_UV_WARN_LIMIT_LOW, _
               VOUT_OV_FAULT_LIMIT_HIGH, _
               VOUT_OV_FAULT_LIMIT_LOW, _
               VOUT_OV_FAULT_RESPONSE, _
               VOUT_OV_WARN_LIMIT_HIGH, _
               VOUT_OV_WARN_LIMIT_LOW, _
               VOUT_UV_WARN_LIMIT_HIGH, _
               VOUT_UV_WARN_LIMIT_LOW, _
               VOUT_UV_FAULT_LIMIT_HIGH, _
               VOUT_UV_FAULT_LIMIT_LOW, _
               VOUT_UV_FAULT_RESPONSE, _
               MFR_FCCM, _
               FREQUENCY_SWITCH_HIGH, _
               FREQUENCY_SWITCH_LOW, _
               GPR_USR_0, _
               PMBUS_ADDRESS, _
               I2C_DISABLE_ADDR_OFFSET, _
               I2C_ADDRESS, _
               I2C_SCL_DLY_SEL, _
               I2C_SDA_DLY_SEL, _
               I2C_SCL_FILT_SEL, _
               I2C_SDA_FILT_SEL, _
               PEC_MODE, _
               I2C_SPEED, _
               PMBUS_TIMEOUT_VALUE, _
               SLOPE_5V_HIGH, _
               SLOPE_5V_LOW, _
               RDSON_TC, _
               IOUT_CAL_OFFSET_HIGH, _
               IOUT_CAL_OFFSET_LOW, _
               MASK_CML_STATUS, _
               MASK_INPUT_STATUS, _
               MASK_IOUT_STATUS, _
               MASK_TEMP_STATUS, _
               MASK_VOUT_STATUS, _
               MFR_TPGDLY_HIGH, _
               MFR_TPGDLY_LOW, _
               MFR_ID_HIGH, _
               MFR_ID_LOW, _
               MFR_MODEL, _
               MFR_REVISION, _
               SVID_PVID_MODE, _
               OPERATION, _
               ON_OFF_CONFIG, _
               DEBOUNCE_DELAY_PVID, _
               DEBOUNCE_DELAY_EN, _
               POWER_GOOD_ON_HIGH, _
               POWER_GOOD_ON_LOW, _
               POWER_GOOD_OFF_HIGH, _
               POWER_GOOD_OFF_LOW, _
               AOT_EXIT_DLY, _
               PS4_ACK_RESPONSE, _
               VBOOT_PVID_DELAY_SEL, _
               PVID_V0, _
               PVID_V1, _
               PVID_V2, _
               PVID_V3, _
               PVID_V4, _
               PVID_V5, _
               PVID_V6, _
               PVID_V7, _
               PVID_VRDY_CONTROL, _
               PVID_IGNORE_VBOOT, _
               ZERO_DELAY_START_VALUE, _
               SVID_VBOOT, _
               SVID_TIMEOUT_VALUE, _
               SVID_VOUT_MAX, _
               SVID_ICC_MAX, _
               SVID_PWR_IN_MAX, _
               SVID_TEMP_MAX, _
               SVID_HYSTERESIS_EN, _
               SVID_SETTLED_AFTER_DECAY_0V, _
               SVID_LOCK_VID, _
               SVID_VR_READY_0V, _
               SVID_V12_CLEAR_REGISTER_ENABLE, _
               SVID_DISABLE_PS_IN_DVID, _
               SVID_VID_STEP_SEL, _
               SVID_DELAY_SKEW, _
               SVID_ALLCALL_ADDR_0E, _
               SVID_ALLCALL_ADDR_0F, _
               SVID_LOCAL_ADDRESS, _
               SVID_ALERT_DELAY, _
               SVID_AUTO_ALERT, _
               SVID_ALERT_IN_DECAY, _
               SVID_ALERT_ON_0V, _
               SVID_TCO_DELAY_MODE, _
               SVID_GLITCH_EATER_DEL, _
               SVID_FILTER_CORNER, _
               SVID_VOUT_OFFSET, _
               SVID_CURRENT_OFFSET, _
               SVID_TEMP_OFFSET, _
               SVID_IIN_OFFSET, _
               SVID_PS_OVERRIDE_VAL, _
               SVID_PS_OVERRIDE, _
               SVID_SLEW_RATE_SLOW_DFLT, _
               SVID_SLEW_RATE_SLOW, _
               SVID_SLEW_RATE_FAST, _
               VR125_MODE, _
               PS4_ENABLE, _
               VR126_MODE, _
               IMVP8_MODE, _
               VR13_MODE, _
               TOFF_DELAY_HIGH, _
               TOFF_DELAY_LOW, _
               TOFF_FALL_HIGH, _
               TOFF_FALL_LOW, _
               TON_DELAY_HIGH, _
               TON_DELAY_LOW, _
               TON_RISE_HIGH, _
               TON_RISE_LOW, _
               TON_MAX_FAULT_LIMIT_HIGH, _
               TON_MAX_FAULT_LIMIT_LOW, _
               TON_MAX_FAULT_RESPONSE, _
               VIN_OFF_HIGH, _
               VIN_OFF_LOW, _
               VIN_ON_HIGH, _
               VIN_ON_LOW, _
               VIN_OV_FAULT_LIMIT_HIGH, _
               VIN_OV_FAULT_LIMIT_LOW, _
               VIN_OV_FAULT_RESPONSE, _
               VIDDAC_POLE_RISE_RANGE, _
               VIDDAC_POLE_RISE, _
               VIDDAC_POLE_FALL, _
               VOUT_HIGH, _
               VOUT_LOW, _
               VOUT_MARGIN_HIGH_HIGH, _
               VOUT_MARGIN_HIGH_LOW, _
               VOUT_MARGIN_LOW_HIGH, _
               VOUT_MARGIN_LOW_LOW, _
               VOUT_MAX_HIGH, _
               VOUT_MAX_LOW, _
               VOUT_OFFSET, _
               VOUT_SCALE_LOOP_HIGH, _
               VOUT_SCALE_LOOP_LOW, _
               VOUT_TRANSITION_RATE_HIGH, _
               VOUT_TRANSITION_RATE_LOW, _
               VOUT_TRIM_HIGH, _
               VOUT_TRIM_LOW}
        End Sub

        ''' <summary>
        ''' Auto-implemented override, backed by a field that stays Nothing until the list
        ''' assignment at the end of Sub New. Inherited members that read ConversionRegisterList get
        ''' this instance's list after construction.
        ''' </summary>
        Public Overrides Property ConversionRegisterList As List(Of stRegisterList)

    End Class

End Module
