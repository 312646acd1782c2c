''' <summary>
''' Gives PMBus command names to their one-byte command codes, so that bus transactions can name a
''' register instead of a raw number. Codes below &amp;HD0 follow the standard PMBus command set.
''' From &amp;HD0 to &amp;HFD the standard leaves the meaning to the manufacturer, so the later
''' groups give those codes device-specific meanings, and several names share one value. The
''' constants carry no device information, so the caller must pick the group that matches the
''' connected part.
''' </summary>
Module PMBusCommandConst
    ''' <summary>
    ''' Under PMBus, PAGE chooses which output later paged commands act on, so it is written before
    ''' a specific rail is addressed; the setting holds until it is changed again.
    ''' </summary>
    Public Const cmdPAGE As Byte = &H0
    Public Const cmdOPERATION As Byte = &H1
    Public Const cmdON_OFF_CONFIG As Byte = &H2
    Public Const cmdCLEAR_FAULTS As Byte = &H3
    ''' <summary>
    ''' PHASE, like PAGE, picks the phase that later phase-specific commands apply to.
    ''' </summary>
    Public Const cmdPHASE As Byte = &H4
    ''' <summary>
    ''' PAGE_PLUS_WRITE and PAGE_PLUS_READ carry the page inside the same transaction, so they leave
    ''' the value selected by PAGE unchanged.
    ''' </summary>
    Public Const cmdPAGE_PLUS_WRITE As Byte = &H5
    Public Const cmdPAGE_PLUS_READ As Byte = &H6

    Public Const cmdWRITE_PROTECT As Byte = &H10
    ''' <summary>
    ''' STORE_* copies the active settings into nonvolatile memory and RESTORE_* loads them back, so
    ''' a setting that must survive a power cycle needs a STORE after it is written.
    ''' </summary>
    Public Const cmdSTORE_DEFAULT_ALL As Byte = &H11
    Public Const cmdRESTORE_DEFAULT_ALL As Byte = &H12

    Public Const cmdSTORE_USER_ALL As Byte = &H15
    Public Const cmdRESTORE_USER_ALL As Byte = &H16

    Public Const cmdCAPABILITY As Byte = &H19

    Public Const cmdSMBALERT_MASK As Byte = &H1B
    ''' <summary>
    ''' VOUT_MODE reports the number format used by VOUT_COMMAND, READ_VOUT and the other
    ''' output-voltage values; read it before encoding or decoding those words.
    ''' </summary>
    Public Const cmdVOUT_MODE As Byte = &H20
    Public Const cmdVOUT_COMMAND As Byte = &H21
    Public Const cmdVOUT_TRIM As Byte = &H22

    Public Const cmdVOUT_MAX As Byte = &H24
    Public Const cmdVOUT_MARGIN_HIGH As Byte = &H25
    Public Const cmdVOUT_MARGIN_LOW As Byte = &H26
    Public Const cmdVOUT_TRANSITION_RATE As Byte = &H27
    Public Const cmdVOUT_DROOP As Byte = &H28
    Public Const cmdVOUT_SCALE_LOOP As Byte = &H29
    Public Const cmdMAX_DUTY As Byte = &H32
    Public Const cmdFREQUENCY_SWITCH As Byte = &H33
    Public Const cmdVIN_ON As Byte = &H35
    Public Const cmdVIN_OFF As Byte = &H36
    Public Const cmdINTERLEAVE As Byte = &H37
    Public Const cmdIOUT_CAL_GAIN As Byte = &H38
    Public Const cmdIOUT_CAL_OFFSET As Byte = &H39

    Public Const cmdVOUT_OV_FAULT_LIMIT As Byte = &H40
    Public Const cmdVOUT_OV_FAULT_RESPONSE As Byte = &H41
    Public Const cmdVOUT_OV_WARN_LIMIT As Byte = &H42
    Public Const cmdVOUT_UV_WARN_LIMIT As Byte = &H43
    Public Const cmdVOUT_UV_FAULT_LIMIT As Byte = &H44
    Public Const cmdVOUT_UV_FAULT_RESPONSE As Byte = &H45
    Public Const cmdIOUT_OC_FAULT_LIMIT As Byte = &H46
    Public Const cmdIOUT_OC_FAULT_RESPONSE As Byte = &H47

    Public Const cmdIOUT_OC_WARN_LIMIT As Byte = &H4A

    Public Const cmdOT_FAULT_LIMIT As Byte = &H4F
    Public Const cmdOT_FAULT_RESPONSE As Byte = &H50
    Public Const cmdOT_WARN_LIMIT As Byte = &H51
    Public Const cmdVIN_OV_FAULT_LIMIT As Byte = &H55
    Public Const cmdVIN_OV_FAULT_RESPONSE As Byte = &H56
    Public Const cmdVIN_UV_WARN_LIMIT As Byte = &H58
    Public Const cmdVIN_UV_FAULT_LIMIT As Byte = &H59
    ''' <summary>
    ''' Declared Integer while its neighbours are Byte. Where a method has both Byte and Integer
    ''' overloads, VB picks the Integer overload for this constant.
    ''' </summary>
    Public Const cmdVIN_UV_FAULT_LIMIT_RESPONSE As Integer = &H5A

    Public Const cmdIIN_OC_FAULT_LIMIT As Byte = &H5B

    Public Const cmdIIN_OC_WARN_LIMIT As Byte = &H5D
    Public Const cmdPOWER_GOOD_ON As Byte = &H5E
    Public Const cmdPOWER_GOOD_OFF As Byte = &H5F
    Public Const cmdTON_DELAY As Byte = &H60
    Public Const cmdTON_RISE As Byte = &H61

    Public Const cmdTON_MAX_FAULT_LIMIT As Byte = &H62
    Public Const cmdTON_MAX_FAULT_RESPONSE As Byte = &H63
    Public Const cmdTOFF_DELAY As Byte = &H64
    Public Const cmdTOFF_FALL As Byte = &H65
    ''' <summary>
    ''' STATUS_BYTE is the low byte of STATUS_WORD; the per-area STATUS_* codes that follow hold the
    ''' detail bits those summaries point to.
    ''' </summary>
    Public Const cmdSTATUS_BYTE As Byte = &H78
    Public Const cmdSTATUS_WORD As Byte = &H79
    Public Const cmdSTATUS_VOUT As Byte = &H7A
    Public Const cmdSTATUS_IOUT As Byte = &H7B
    Public Const cmdSTATUS_INPUT As Byte = &H7C
    Public Const cmdSTATUS_TEMPERATURE As Byte = &H7D

    Public Const cmdSTATUS_CML As Byte = &H7E
    Public Const cmdSTATUS_MFR_SPECIFIC As Byte = &H80

    Public Const cmdREAD_EIN As Byte = &H86
    Public Const cmdREAD_EOUT As Byte = &H87
    Public Const cmdREAD_VIN As Byte = &H88
    Public Const cmdREAD_IIN As Byte = &H89
    Public Const cmdREAD_VOUT As Byte = &H8B
    Public Const cmdREAD_IOUT As Byte = &H8C
    Public Const cmdREAD_TEMPERATURE_1 As Byte = &H8D
    Public Const cmdREAD_TEMPERATURE_2 As Byte = &H8E
    Public Const cmdREAD_DUTY_CYCLE As Byte = &H94
    Public Const cmdREAD_POUT As Byte = &H96
    Public Const cmdREAD_PIN As Byte = &H97

    Public Const cmdPMBUS_REVISION As Byte = &H98
    Public Const cmdMFR_ID As Byte = &H99
    Public Const cmdMFR_MODEL As Byte = &H9A
    Public Const cmdMFR_REVISION As Byte = &H9B
    Public Const cmdMFR_LOCATION As Byte = &H9C
    Public Const cmdMFR_DATE As Byte = &H9D
    Public Const cmdIC_DEVICE_ID As Byte = &HAD
    Public Const cmdIC_DEVICE_REV As Byte = &HAE
    Public Const cmdUSER_DATA_00 As Byte = &HB0
    Public Const cmdUSER_DATA_01 As Byte = &HB1
    ''' <summary>
    ''' From here on the codes are in the manufacturer range, so one number can mean different
    ''' registers on different parts.
    ''' </summary>
    Public Const cmdMFR_REG_ACCESS As Byte = &HD0

    Public Const cmdMFR_I2C_ADDRESS As Byte = &HD6
    ''' <summary>
    ''' Shares &amp;HD8 with cmdMASK_STATUS_WORD and torritixVOUT_LOADLINE_DROOP, so pick the constant
    ''' by target device.
    ''' </summary>
    Public Const cmdMFR_TPGDLY As Byte = &HD8
    ''' <summary>
    ''' &amp;HD9 is also cmdMASK_STATUS_TEMP, and &amp;HDB below is also cmdMASK_MANUFACTURER; the
    ''' bus sees only the number.
    ''' </summary>
    Public Const cmdMFR_FCCM As Byte = &HD9
    Public Const cmdMFR_VOUT_PEAK As Byte = &HDB
    Public Const cmdMFR_IOUT_PEAK As Byte = &HDC
    Public Const cmdMFR_TEMP_PEAK As Byte = &HDD

    Public Const cmdMFR_LDO_MARGIN As Byte = &HDE

    '================================================================================================= For Gamer
    Public Const cmdGAMER_COMMAND As Byte = &HD2

    '================================================================================================= Added for Ocelot_R2
    Public Const cmdREAD_EFFICIENCY As Byte = &HD7
    '================================================================================================= Added for Common_Software
    Public Const cmdMASK_STATUS_WORD As Byte = &HD8
    ''' <summary>
    ''' In a Select Case on a received code, this constant and cmdMFR_FCCM are the same Case value,
    ''' so only the first matching branch ever runs.
    ''' </summary>
    Public Const cmdMASK_STATUS_TEMP As Byte = &HD9
    Public Const cmdMASK_STATUS_CML As Byte = &HDA
    Public Const cmdMASK_MANUFACTURER As Byte = &HDB

    '================================================================================================= Added for Zion Family
    '================================================================================================= Zion Only Command

    Public Const torritixSVID_PMBUS_CONTROL As Integer = &HD2
    ''' <summary>
    ''' The values in this group are Integer, not Byte; torritixSVID_PMBUS_CONTROL above shares &amp;HD2
    ''' with cmdGAMER_COMMAND.
    ''' </summary>
    Public Const torritixREAD_VOUT_TELEMETRY As Integer = &HD4
    Public Const torritixPMBUS_SVID_VOUT_OFFSET As Integer = &HD5
    Public Const torritixVOUT_LOADLINE_DROOP As Integer = &HD8
    ''' <summary>
    ''' &amp;HF3 to &amp;HFC are at the top of the manufacturer range, which ends at &amp;HFD.
    ''' </summary>
    Public Const torritixPHASE_SHED_CONTROL As Integer = &HF3
    Public Const torritixVOUT_PEAK As Integer = &HF6
    Public Const torritixVOUT_VALLEY As Integer = &HF7
    Public Const torritixIOUT_PEAK As Integer = &HF8
    Public Const torritixSVID_IOUT_OFFSET As Integer = &HF9
    Public Const torritixSVID_PWR_IN_OFFSET As Integer = &HFA

    Public Const torritixPOWER_STAGE_VENDOR_ID As Integer = &HFB
    Public Const torritixPEAK_IOUT_WITH_VOUT As Integer = &HFC

    '================================================================================================= Added for IMVP8
    '================================================================================================= IMVP8 Only Command

    Public Const hpMFR_PIN_MAX As Integer = &HA3
    ''' <summary>
    ''' &amp;HA3 to &amp;HA5 are the standard PMBus MFR_PIN_MAX, MFR_VOUT_MIN and MFR_VOUT_MAX
    ''' codes, although this group declares them Integer.
    ''' </summary>
    Public Const hpMFR_VOUT_MIN As Integer = &HA4
    Public Const hpMFR_VOUT_MAX As Integer = &HA5

    Public Const hpSVID_IOUT_SCALE As Integer = &HD1
    ''' <summary>
    ''' Same code as torritixPMBUS_SVID_VOUT_OFFSET.
    ''' </summary>
    Public Const hpPMBUS_SVID_VOUT_OFFSET As Integer = &HD5

    Public Const hpSVID_CMD_LOG_56 As Integer = &HE0
    ''' <summary>
    ''' &amp;HE1 and &amp;HE2 each have two names, so hpLAST_SVID_CMD and hpSVID_CMD_LOG_34 send the
    ''' same command byte.
    ''' </summary>
    Public Const hpLAST_SVID_CMD As Integer = &HE1
    Public Const hpSVID_CMD_LOG_34 As Integer = &HE1

    Public Const hpSECOND_LAST_SVID_CMD As Integer = &HE2
    Public Const hpSVID_CMD_LOG_12 As Integer = &HE2

    Public Const hpIOUT_SHARE_PH_WARN_LIMIT As Integer = &HE3
    Public Const hpPHASE_CONFIG As Integer = &HE4
    Public Const hpMFR_OV_LIMIT_OFFSET As Integer = &HE5
    Public Const hpMFR_UV_LIMIT_OFFSET As Integer = &HE6
    Public Const hpMFR_VBOOT_SET As Integer = &HE7
    Public Const hpSVI_PMBUS_CONTROL As Integer = &HE8
    Public Const hpMFR_IOUT1_MAX As Integer = &HE9
    Public Const hpMFR_IOUT2_MAX As Integer = &HEA
    Public Const hpMFR_IOUT3_MAX As Integer = &HEB
    Public Const hpMFR_IOUT4_MAX As Integer = &HEC
    Public Const hpMFR_IOUT5_MAX As Integer = &HED
    Public Const hpMFR_IOUT6_MAX As Integer = &HEE
    Public Const hpMFR_IOUT7_MAX As Integer = &HEF
    Public Const hpMFR_IOUT8_MAX As Integer = &HF0
    ''' <summary>
    ''' Same &amp;HF0 as hpMFR_IOUT8_MAX; which meaning applies depends on the part, not on which
    ''' constant is chosen.
    ''' </summary>
    Public Const hpSYSTEM_PWR_IN_LIMIT As Integer = &HF0
End Module
