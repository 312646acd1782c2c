''' <summary>
''' Holds PMBus command tables, one set per device family, as public module arrays of
''' GlobalVariables.stPMBusCommand. Each entry is built from a command code, a name, an access
''' string and a length, and the length is left out only on some "W" entries. Each family's base
''' table lists its commands in code order and has a twin sorted by name. The Acadia and Acadie
''' extension tables give their lengths as strings and have neither a sorted twin nor a count. The
''' No... integers are filled from the code-ordered tables as the module initializes, so each one
''' must be declared after its array.
''' </summary>
Friend Module PMBusCommandList

    ''' <summary>
    ''' A module field, so one value is shared by every form in the process, and it starts True on
    ''' each launch. Nothing in this module reads or saves it, and none of the tables below depend
    ''' on it.
    ''' </summary>
    Public ShowBasicCommandOnly As Boolean = True

    'Acadia PMBus Commands
    Public AcadiaPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
      New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
      New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H28, "VOUT_DROOP", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H38, "IOUT_CAL_GAIN", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5D, "IIN_OC_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H94, "READ_DUTY_CYCLE", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
      New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 2), _
      New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 2), _
      New GlobalVariables.stPMBusCommand(&H9D, "MFR_DATE", "B", 2), _
      New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HB0, "USER_DATA_00", "B", 2), _
      New GlobalVariables.stPMBusCommand(&HB1, "USER_DATA_01", "B", 2), _
      New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1)}

    ''' <summary>
    ''' Same 73 commands as AcadiaPMBusCommandSwitcher, in name order, except that WRITE_PROTECT is
    ''' kept last, as the note at the end says. Positions differ between the two arrays: PAGE is
    ''' index 0 in the plain list and index 21 here. An index from one array must never be used to
    ''' read the other; match by code or name. A command that is added or changed has to go into
    ''' both arrays with the same access and length.
    ''' </summary>
    Public AcadiaPMBusCommandSwitcherSorted() As GlobalVariables.stPMBusCommand = { _
        New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
        New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
        New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H5D, "IIN_OC_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H38, "IOUT_CAL_GAIN", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H9D, "MFR_DATE", "B", 2), _
        New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
        New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 2), _
        New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 2), _
        New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H94, "READ_DUTY_CYCLE", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
        New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HB0, "USER_DATA_00", "B", 2), _
        New GlobalVariables.stPMBusCommand(&HB1, "USER_DATA_01", "B", 2), _
        New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H28, "VOUT_DROOP", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)} ' STANDARD AT OPERATION TIME SO I DIDN T SORT THIS

    ''' <summary>
    ''' Set once from the plain list while the module initializes; the value here is 73. This line
    ''' must stay below AcadiaPMBusCommandSwitcher. Field initializers run in text order, so above
    ''' it the array would still be Nothing and the module's initialization would fail. If the array
    ''' is later replaced, the count stays at 73. The IXVEVO and Torritix lists that follow are not
    ''' in this count. Their codes depend on revision: 0xE1 is LAST_SVID_CMD with length 2 in
    ''' AcadiaHPPMBusCommandSwitcher, but SVID_CMD_LOG_34 with length 4 in the R0.1, R2.1 and Acadie
    ''' R0 lists. 0xE3 also drops from 2 to 1, and 0xE4 PHASE_CONFIG exists only in the first
    ''' IXVEVO list. Look up an extension code only in the list for the device's own revision.
    ''' These lists give their lengths as text ("2") rather than as numbers.
    ''' </summary>
    Public NoAcadiaPMBusCommandSwitcher As Integer = (AcadiaPMBusCommandSwitcher.Count)
    'Acadia PMBus IXVEVO Commands
    Public AcadiaHPPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&HE1, "LAST_SVID_CMD", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HE2, "SECOND_LAST_SVID_CMD", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HE3, "IOUT_SHARE_PH_WARN_LIMIT", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HE4, "PHASE_CONFIG", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HE5, "MFR_OV_LIMIT_OFFSET", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HE6, "MFR_UV_LIMIT_OFFSET", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HE7, "MFR_VBOOT_SET", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HE8, "SVI_PMBUS_CONTROL", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HE9, "MFR_IOUT_MAX_1", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HEA, "MFR_IOUT_MAX_2", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HEB, "MFR_IOUT_MAX_3", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HEC, "MFR_IOUT_MAX_4", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HED, "MFR_IOUT_MAX_5", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HEE, "MFR_IOUT_MAX_6", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HEF, "MFR_IOUT_MAX_7", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HF0, "MFR_IOUT_MAX_8", "RW", "2")}

    'Acadia Torritix
    Public AcadiaTorritixPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&HD2, "SVID_PMBUS_CONTROL", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD4, "READ_VOUT_TELEMETRY", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HD5, "PMBUS_SVID_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD8, "VOUT_LOADLINE_DROOP", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HF3, "PHASE_SHED_CONTROL", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HF6, "VOUT_PEAK", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF7, "VOUT_VALLEY", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF8, "IOUT_PEAK", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF9, "SVID_IOUT_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HFA, "SVID_PWR_IN_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HFB, "POWER_STAGE_VENDOR_ID", "R", "1")}

    ' Acadia R0.1 PMBUS IXVEVO Commands
    Public AcadiaR1HPPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&HA3, "MFR_PIN_MAX", "R", "1"), _
      New GlobalVariables.stPMBusCommand(&HA4, "MFR_VOUT_MIN", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HA5, "MFR_VOUT_MAX", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HD1, "SVID_IOUT_SCALE", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD5, "PMBUS_SVID_VOUT_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HE1, "SVID_CMD_LOG_34", "R", "4"), _
      New GlobalVariables.stPMBusCommand(&HE2, "SVID_CMD_LOG_12", "R", "4"), _
      New GlobalVariables.stPMBusCommand(&HE3, "IOUT_SHARE_PH_WARN_LIMIT", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HE5, "MFR_OV_LIMIT_OFFSET", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HE6, "MFR_UV_LIMIT_OFFSET", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HF0, "SYSTEM_PWR_IN_LIMIT", "RW", "2")}

    ' Acadia R0.1 Torritix Modal
    Public AcadiaR1TorritixPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&HD2, "SVID_PMBUS_CONTROL", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD4, "READ_VOUT_TELEMETRY", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HD5, "PMBUS_SVID_VOUT_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD8, "VOUT_LOADLINE_DROOP", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HF3, "PHASE_SHED_CONTROL", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HF6, "VOUT_PEAK", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF7, "VOUT_VALLEY", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF8, "IOUT_PEAK", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF9, "SVID_IOUT_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HFA, "SVID_PWR_IN_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HFB, "POWER_STAGE_VENDOR_ID", "R", "1"), _
      New GlobalVariables.stPMBusCommand(&HFC, "PEAK_IOUT_WITH_VOUT", "R", "4")}
    ' Acadia R2.1 PMBUS IXVEVO Commands
    Public AcadiaR2HPPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&HA3, "MFR_PIN_MAX", "R", "1"), _
      New GlobalVariables.stPMBusCommand(&HA4, "MFR_VOUT_MIN", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HA5, "MFR_VOUT_MAX", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HD1, "SVID_IOUT_SCALE", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD5, "PMBUS_SVID_VOUT_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HE1, "SVID_CMD_LOG_34", "R", "4"), _
      New GlobalVariables.stPMBusCommand(&HE2, "SVID_CMD_LOG_12", "R", "4"), _
      New GlobalVariables.stPMBusCommand(&HE3, "IOUT_SHARE_PH_WARN_LIMIT", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HE5, "MFR_OV_LIMIT_OFFSET", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HE6, "MFR_UV_LIMIT_OFFSET", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HF0, "SYSTEM_PWR_IN_LIMIT", "RW", "2")}

    ''' <summary>
    ''' Entry for entry the same as AcadiaR1TorritixPMBusCommandSwitcher.
    ''' AcadiaR2HPPMBusCommandSwitcher above likewise matches AcadiaR1HPPMBusCommandSwitcher, so a
    ''' change meant for both revisions has to be made in both arrays. 0xD5 is
    ''' PMBUS_SVID_VOUT_OFFSET (RW, 1) here and in the R-revision IXVEVO lists. The first Acadia
    ''' Torritix list names the same code PMBUS_SVID_OFFSET, so a lookup by one name finds only one
    ''' of them. 0xFC PEAK_IOUT_WITH_VOUT, with length 4, appears only in the revision lists.
    ''' </summary>
    Public AcadiaR2TorritixPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&HD2, "SVID_PMBUS_CONTROL", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD4, "READ_VOUT_TELEMETRY", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HD5, "PMBUS_SVID_VOUT_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD8, "VOUT_LOADLINE_DROOP", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HF3, "PHASE_SHED_CONTROL", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HF6, "VOUT_PEAK", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF7, "VOUT_VALLEY", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF8, "IOUT_PEAK", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF9, "SVID_IOUT_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HFA, "SVID_PWR_IN_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HFB, "POWER_STAGE_VENDOR_ID", "R", "1"), _
      New GlobalVariables.stPMBusCommand(&HFC, "PEAK_IOUT_WITH_VOUT", "R", "4")}

    'Acadie R0 from Specs DR_15EH1_Acadie_R0_PMBus_v1.1
    'Attention!!!!!!!!!!!! Please make sure you update block data length, they should be correct. Since IRCenter Use that PMBus command field
    Public AcadieR0PMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
      New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
      New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H28, "VOUT_DROOP", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H38, "IOUT_CAL_GAIN", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5D, "IIN_OC_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H94, "READ_DUTY_CYCLE", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
      New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 2), _
      New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 2), _
      New GlobalVariables.stPMBusCommand(&H9D, "MFR_DATE", "B", 2), _
      New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HB0, "USER_DATA_00", "B", 2), _
      New GlobalVariables.stPMBusCommand(&HB1, "USER_DATA_01", "B", 2), _
      New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1)}

    ''' <summary>
    ''' Same as AcadiaPMBusCommandSwitcherSorted plus VOUT_SCALE_LOOP (0x29), placed by name between
    ''' VOUT_OV_WARN_LIMIT and VOUT_TRANSITION_RATE. That gives 74 entries, matching
    ''' AcadieR0PMBusCommandSwitcher. Copying the Acadia sorted list over this one, as the note at
    ''' the end puts it, would drop that entry.
    ''' </summary>
    Public AcadieR0PMBusCommandSwitcherSorted() As GlobalVariables.stPMBusCommand = { _
        New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
        New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
        New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H5D, "IIN_OC_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H38, "IOUT_CAL_GAIN", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H9D, "MFR_DATE", "B", 2), _
        New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
        New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 2), _
        New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 2), _
        New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H94, "READ_DUTY_CYCLE", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
        New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HB0, "USER_DATA_00", "B", 2), _
        New GlobalVariables.stPMBusCommand(&HB1, "USER_DATA_01", "B", 2), _
        New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H28, "VOUT_DROOP", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)} ' STANDARD AT OPERATION TIME SO I DIDN T SORT THIS - Just Copy it from AcadiaPMBusCommandSwitcherSorted

    ''' <summary>
    ''' 74, one more than the Acadia count because of VOUT_SCALE_LOOP. It is taken from the plain
    ''' list and fixed once the module initializes, like the other No... counts.
    ''' </summary>
    Public NoAcadieR0PMBusCommandSwitcher As Integer = (AcadieR0PMBusCommandSwitcher.Count)

    'Acadie R0 PMBUS IXVEVO Commands
    Public AcadieR0HPPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&HA3, "MFR_PIN_MAX", "R", "1"), _
      New GlobalVariables.stPMBusCommand(&HA4, "MFR_VOUT_MIN", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HA5, "MFR_VOUT_MAX", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HD1, "SVID_IOUT_SCALE", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD5, "PMBUS_SVID_VOUT_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HE1, "SVID_CMD_LOG_34", "R", "4"), _
      New GlobalVariables.stPMBusCommand(&HE2, "SVID_CMD_LOG_12", "R", "4"), _
      New GlobalVariables.stPMBusCommand(&HE3, "IOUT_SHARE_PH_WARN_LIMIT", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HE5, "MFR_OV_LIMIT_OFFSET", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HE6, "MFR_UV_LIMIT_OFFSET", "RW", "2"), _
      New GlobalVariables.stPMBusCommand(&HF0, "SYSTEM_PWR_IN_LIMIT", "RW", "2")}

    ''' <summary>
    ''' Same twelve entries as the R0.1 and R2.1 Torritix lists. AcadieR0HPPMBusCommandSwitcher just
    ''' above repeats the R0.1 IXVEVO list. 0xD5 is in both this list and the IXVEVO list, with
    ''' the same name and length. Taken together the two lists hold that code twice, and both copies
    ''' must stay identical for a search over the pair to give a single answer.
    ''' </summary>
    Public AcadieR0TorritixPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&HD2, "SVID_PMBUS_CONTROL", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD4, "READ_VOUT_TELEMETRY", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HD5, "PMBUS_SVID_VOUT_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HD8, "VOUT_LOADLINE_DROOP", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HF3, "PHASE_SHED_CONTROL", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HF6, "VOUT_PEAK", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF7, "VOUT_VALLEY", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF8, "IOUT_PEAK", "R", "2"), _
      New GlobalVariables.stPMBusCommand(&HF9, "SVID_IOUT_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HFA, "SVID_PWR_IN_OFFSET", "RW", "1"), _
      New GlobalVariables.stPMBusCommand(&HFB, "POWER_STAGE_VENDOR_ID", "R", "1"), _
      New GlobalVariables.stPMBusCommand(&HFC, "PEAK_IOUT_WITH_VOUT", "R", "4")}


    'Baxter PMBus Commands
    Public BaxterPMBusCommand() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
      New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
      New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H28, "VOUT_DROOP", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H37, "INTERLEAVE", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5D, "IIN_OC_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8E, "READ_TEMPERATURE_2", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H94, "READ_DUTY_CYCLE", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
      New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
      New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
      New GlobalVariables.stPMBusCommand(&H9D, "MFR_DATE", "B", 2), _
      New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1)}

    ''' <summary>
    ''' Baxter's 70 commands in name order, with WRITE_PROTECT last as in the Acadia sorted list.
    ''' Baxter has no PAGE, STORE_USER_ALL or RESTORE_USER_ALL. It is the only family here with
    ''' INTERLEAVE (0x37). Its STATUS_MFR_SPECIFIC is "R" where the Acadia lists have "RW".
    ''' Positions differ from BaxterPMBusCommand, so only the code or name links an entry here to
    ''' its twin there.
    ''' </summary>
    Public BaxterPMBusCommandSorted() As GlobalVariables.stPMBusCommand = { _
        New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
        New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
        New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H5D, "IIN_OC_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H37, "INTERLEAVE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H9D, "MFR_DATE", "B", 2), _
        New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
        New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H94, "READ_DUTY_CYCLE", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8E, "READ_TEMPERATURE_2", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
        New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H28, "VOUT_DROOP", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)}

    ''' <summary>
    ''' 70, counted from BaxterPMBusCommand. The line has to stay below that array so the array
    ''' exists when this initializer runs.
    ''' </summary>
    Public NoBaxterPMBusCommand As Integer = (BaxterPMBusCommand.Count)

    'Comanche PMBus Commands
    Public ComanchePMBusCommand() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
      New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8E, "READ_TEMPERATURE_2", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
      New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HD2, "GAMER_COMMAND", "W", 2), _
      New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&HD7, "READ_EFFICIENCY", "R", 2), _
      New GlobalVariables.stPMBusCommand(&HD8, "MASK_STATUS_WORD", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&HD9, "MASK_STATUS_TEMP", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&HDA, "MASK_STATUS_CML", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&HDB, "MASK_MANUFACTURER", "RW", 1)}

    ''' <summary>
    ''' Comanche's 29 commands in name order. Codes from 0xD2 upward mean different things in
    ''' different families. 0xD8 is MASK_STATUS_WORD here and in M2, MFR_TPGDLY in Manhattan and
    ''' Rocky, and VOUT_LOADLINE_DROOP in the Torritix lists. 0xD9 is MASK_STATUS_TEMP here but
    ''' MFR_FCCM in Rocky. 0xDB is MASK_MANUFACTURER here but MFR_VOUT_PEAK in Manhattan and Rocky.
    ''' 0xD2 is GAMER_COMMAND here but SVID_PMBUS_CONTROL in Torritix. A code therefore has a
    ''' meaning only inside the list of the device's own family. STATUS_BYTE and STATUS_WORD are
    ''' read-only here, as in M2, while the other families list them as "RW".
    ''' </summary>
    Public ComanchePMBusCommandSorted() As GlobalVariables.stPMBusCommand = { _
        New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
        New GlobalVariables.stPMBusCommand(&HD2, "GAMER_COMMAND", "W", 2), _
        New GlobalVariables.stPMBusCommand(&HDA, "MASK_STATUS_CML", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&HDB, "MASK_MANUFACTURER", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&HD8, "MASK_STATUS_WORD", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HD9, "MASK_STATUS_TEMP", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
        New GlobalVariables.stPMBusCommand(&HD7, "READ_EFFICIENCY", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8E, "READ_TEMPERATURE_2", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1)}

    ''' <summary>
    ''' 29, counted from ComanchePMBusCommand once, at module start.
    ''' </summary>
    Public NoComanchePMBusCommand As Integer = (ComanchePMBusCommand.Count)

    ''' <summary>
    ''' Manhattan commands in code order, 64 in all. Neither this list nor its sorted twin has PAGE
    ''' or VOUT_MODE. Of the two turn-off timing commands, only TOFF_DELAY is present. 0xDD is
    ''' MFR_TEMP_PEAK here but MFR_TEMPERATURE_PEAK in the Rocky lists, so a search by name across
    ''' families finds only one of them. MFR_MODEL and MFR_REVISION are 1-long blocks here but
    ''' 3-long in ManhattanSVIDR1PMBusCommand.
    ''' </summary>
    Public ManhattanPMBusCommand() As GlobalVariables.stPMBusCommand = { _
       New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
       New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
       New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
       New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
       New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
       New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
       New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
       New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
       New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
       New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
       New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
       New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
       New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
       New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
       New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
       New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
       New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
       New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
       New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
       New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
       New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMP_PEAK", "R", 2)}


    ''' <summary>
    ''' Same 64 commands as ManhattanPMBusCommand in name order, with WRITE_PROTECT last. An index
    ''' here does not point at the same command in the plain list: OPERATION is index 0 there and 18
    ''' here.
    ''' </summary>
    Public ManhattanPMBusCommandSorted() As GlobalVariables.stPMBusCommand = { _
        New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
        New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
        New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
        New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
        New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMP_PEAK", "R", 2), _
        New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
        New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)}

    ''' <summary>
    ''' 64, from ManhattanPMBusCommand. It is not updated if the array is replaced later.
    ''' </summary>
    Public NoManhattanPMBusCommand As Integer = (ManhattanPMBusCommand.Count)

    ''' <summary>
    ''' ManhattanPMBusCommand plus TOFF_FALL (0x65), with MFR_MODEL and MFR_REVISION given block
    ''' length 3 instead of 1. Every other entry matches, 65 in all. Block lengths are taken from
    ''' these tables, as the note above the Acadie R0 list says, so the two Manhattan lists cannot
    ''' share one array without losing that difference.
    ''' </summary>
    Public ManhattanSVIDR1PMBusCommand() As GlobalVariables.stPMBusCommand = { _
     New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
     New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
     New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
     New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
     New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
     New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
     New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
     New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 3), _
     New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 3), _
     New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
     New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
     New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
     New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
     New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMP_PEAK", "R", 2)}


    ''' <summary>
    ''' The 65 commands of ManhattanSVIDR1PMBusCommand in name order, with WRITE_PROTECT last.
    ''' TOFF_FALL sits between TOFF_DELAY and TON_DELAY. The block length of 3 on MFR_MODEL and
    ''' MFR_REVISION has to match the plain list.
    ''' </summary>
    Public ManhattanSVIDR1PMBusCommandSorted() As GlobalVariables.stPMBusCommand = { _
        New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
        New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
        New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
        New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 3), _
        New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 3), _
        New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMP_PEAK", "R", 2), _
        New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
        New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)}

    ''' <summary>
    ''' 65, one more than Manhattan because of TOFF_FALL.
    ''' </summary>
    Public NoManhattanSVIDR1PMBusCommand As Integer = (ManhattanSVIDR1PMBusCommand.Count)

    'Evsanor PMBus Commands
    Public EvsanorPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
           New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
           New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
           New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
           New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
           New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
           New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
           New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H28, "VOUT_DROOP", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H38, "IOUT_CAL_GAIN", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H5D, "IIN_OC_WARN_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
           New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "RW", 1), _
           New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
           New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
           New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
           New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
           New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
           New GlobalVariables.stPMBusCommand(&H94, "READ_DUTY_CYCLE", "R", 2), _
           New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
           New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
           New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
           New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 3), _
           New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 3), _
           New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 3), _
           New GlobalVariables.stPMBusCommand(&H9D, "MFR_DATE", "B", 3), _
           New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 2), _
           New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 2), _
           New GlobalVariables.stPMBusCommand(&HB0, "USER_DATA_00", "B", 3), _
           New GlobalVariables.stPMBusCommand(&HB1, "USER_DATA_01", "B", 3), _
           New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1)}

    ''' <summary>
    ''' Evsanor's 73 commands in name order, with WRITE_PROTECT last. Evsanor has the same code set
    ''' as Acadia but longer block lengths: 3 for MFR_ID, MFR_MODEL, MFR_REVISION, MFR_DATE and the
    ''' two USER_DATA entries, and 2 for IC_DEVICE_ID and IC_DEVICE_REV. An entry copied from an
    ''' Acadia list needs its length changed.
    ''' </summary>
    Public EvsanorPMBusCommandSwitcherSorted() As GlobalVariables.stPMBusCommand = { _
            New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
            New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
            New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 2), _
            New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 2), _
            New GlobalVariables.stPMBusCommand(&H5D, "IIN_OC_WARN_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H38, "IOUT_CAL_GAIN", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H9D, "MFR_DATE", "B", 3), _
            New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 3), _
            New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 3), _
            New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 3), _
            New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
            New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H94, "READ_DUTY_CYCLE", "R", 2), _
            New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
            New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
            New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
            New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
            New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
            New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
            New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
            New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
            New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
            New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
            New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
            New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&HB0, "USER_DATA_00", "B", 3), _
            New GlobalVariables.stPMBusCommand(&HB1, "USER_DATA_01", "B", 3), _
            New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H28, "VOUT_DROOP", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
            New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
            New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)}

    ''' <summary>
    ''' 73, the same as the Acadia count because the two code sets are equal.
    ''' </summary>
    Public NoEvsanorPMBusCommandSwitcher As Integer = (EvsanorPMBusCommandSwitcher.Count)

    'Rocky PMBus Commands
    Public RockyPMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
     New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
     New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
     New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
     New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
     New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
     New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
     New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
     New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
     New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
     New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&HD9, "MFR_FCCM", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
     New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
     New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMPERATURE_PEAK", "R", 2)}

    ''' <summary>
    ''' Rocky LDO commands, 54 in all. The list is RockyPMBusCommandSwitcher without 14 commands:
    ''' VOUT_COMMAND, VOUT_TRIM, VOUT_MAX, both margins, VOUT_TRANSITION_RATE, VOUT_SCALE_LOOP,
    ''' FREQUENCY_SWITCH, VOUT_UV_FAULT_RESPONSE, TON_RISE, TOFF_DELAY, TOFF_FALL, READ_IIN and
    ''' MFR_FCCM. So 68 − 14 = 54. Every entry that remains has the same access and length as in the
    ''' switcher list.
    ''' </summary>
    Public RockyPMBusCommandLDO() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
      New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
      New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
      New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
      New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
      New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
      New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMPERATURE_PEAK", "R", 2)}

    ''' <summary>
    ''' Rocky switcher's 68 commands in name order, with WRITE_PROTECT last. Rocky has no
    ''' RESTORE_DEFAULT_ALL, STORE_USER_ALL or RESTORE_USER_ALL; RockyR2 has all three.
    ''' </summary>
    Public RockyPMBusCommandSwitcherSorted() As GlobalVariables.stPMBusCommand = { _
          New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
          New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
          New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
          New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
          New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&HD9, "MFR_FCCM", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
          New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
          New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
          New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMPERATURE_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
          New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
          New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)}

    ''' <summary>
    ''' The 54 Rocky LDO commands in name order, with WRITE_PROTECT last. This list follows
    ''' RockyPMBusCommandLDO, not the switcher list, so FREQUENCY_SWITCH, MFR_FCCM and the other 12
    ''' switcher-only commands stay out of it.
    ''' </summary>
    Public RockyPMBusCommandLDOSorted() As GlobalVariables.stPMBusCommand = { _
          New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
          New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
          New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
          New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
          New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
          New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
          New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
          New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMPERATURE_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
          New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
          New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)}

    ''' <summary>
    ''' 68, from the Rocky switcher list.
    ''' </summary>
    Public NoRockyPMBusCommandSwitcher As Integer = (RockyPMBusCommandSwitcher.Count)
    ''' <summary>
    ''' 54, taken from the LDO list. Each count is a valid bound only for its own array: using 54 on
    ''' the 68-entry switcher list would stop 14 entries short.
    ''' </summary>
    Public NoRockyPMBusCommandLDO As Integer = (RockyPMBusCommandLDO.Count)

    'RockyR2 PMBus Commands
    Public RockyR2PMBusCommandSwitcher() As GlobalVariables.stPMBusCommand = { _
     New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
     New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
     New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
     New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
     New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
     New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
     New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
     New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 3), _
     New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 4), _
     New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 4), _
     New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
     New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
     New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&HD9, "MFR_FCCM", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
     New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
     New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMPERATURE_PEAK", "R", 2)}

    ''' <summary>
    ''' RockyR2PMBusCommandSwitcher without the same 14 commands as the Rocky LDO list, plus
    ''' MFR_LDO_MARGIN (0xDE), which appears in no other list. That gives 71 − 14 + 1 = 58. Block
    ''' lengths here follow RockyR2 (3 for MFR_ID, 4 for MFR_MODEL and MFR_REVISION), not Rocky (2,
    ''' 1, 1).
    ''' </summary>
    Public RockyR2PMBusCommandLDO() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
      New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
      New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 3), _
      New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 4), _
      New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 4), _
      New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
      New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
      New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMPERATURE_PEAK", "R", 2), _
      New GlobalVariables.stPMBusCommand(&HDE, "MFR_LDO_MARGIN", "RW", 1)}

    ''' <summary>
    ''' RockyR2 switcher's 71 commands in name order, with WRITE_PROTECT last. Unlike Rocky it has
    ''' RESTORE_DEFAULT_ALL, RESTORE_USER_ALL and STORE_USER_ALL. MFR_ID, MFR_MODEL and MFR_REVISION
    ''' carry lengths 3, 4 and 4, as in the plain list.
    ''' </summary>
    Public RockyR2PMBusCommandSwitcherSorted() As GlobalVariables.stPMBusCommand = { _
          New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
          New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
          New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
          New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
          New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&HD9, "MFR_FCCM", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 3), _
          New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 4), _
          New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 4), _
          New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMPERATURE_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
          New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
          New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
          New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
          New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
          New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)}

    ''' <summary>
    ''' RockyR2 LDO commands in name order, with WRITE_PROTECT last. MFR_LDO_MARGIN falls by name
    ''' between MFR_IOUT_PEAK and MFR_MODEL.
    ''' </summary>
    Public RockyR2PMBusCommandLDOSorted() As GlobalVariables.stPMBusCommand = { _
          New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
          New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
          New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
          New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
          New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 3), _
          New GlobalVariables.stPMBusCommand(&HDC, "MFR_IOUT_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&HDE, "MFR_LDO_MARGIN", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 4), _
          New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 4), _
          New GlobalVariables.stPMBusCommand(&HDD, "MFR_TEMPERATURE_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&HD8, "MFR_TPGDLY", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&HDB, "MFR_VOUT_PEAK", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H0, "PAGE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
          New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
          New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
          New GlobalVariables.stPMBusCommand(&H16, "RESTORE_USER_ALL", "W"), _
          New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
          New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H15, "STORE_USER_ALL", "W"), _
          New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
          New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
          New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)}

    ''' <summary>
    ''' 71, the Rocky switcher's 68 plus RESTORE_DEFAULT_ALL, STORE_USER_ALL and RESTORE_USER_ALL.
    ''' </summary>
    Public NoRockyR2PMBusCommandSwitcher As Integer = (RockyR2PMBusCommandSwitcher.Count)
    ''' <summary>
    ''' 58, taken from the R2 LDO list. Like the line above, it bounds only its own array; the R2
    ''' switcher list has 71 entries.
    ''' </summary>
    Public NoRockyR2PMBusCommandLDO As Integer = (RockyR2PMBusCommandLDO.Count)

    'Salem PMBus Commands
    Public SalemPMBusCommand() As GlobalVariables.stPMBusCommand = { _
      New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
      New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
      New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
      New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H28, "VOUT_DROOP", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5D, "IIN_OC_WARN_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
      New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
      New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H8E, "READ_TEMPERATURE_2", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H94, "READ_DUTY_CYCLE", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
      New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
      New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
      New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
      New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
      New GlobalVariables.stPMBusCommand(&H9D, "MFR_DATE", "B", 2), _
      New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
      New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1)}

    ''' <summary>
    ''' Salem's 69 commands in name order, with WRITE_PROTECT last. The set is exactly Baxter's
    ''' without INTERLEAVE, with the same access and lengths, including the read-only
    ''' STATUS_MFR_SPECIFIC. A change to a shared command usually has to be made in all four Baxter
    ''' and Salem arrays.
    ''' </summary>
    Public SalemPMBusCommandSorted() As GlobalVariables.stPMBusCommand = { _
        New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
        New GlobalVariables.stPMBusCommand(&H33, "FREQUENCY_SWITCH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&HAD, "IC_DEVICE_ID", "B", 1), _
        New GlobalVariables.stPMBusCommand(&HAE, "IC_DEVICE_REV", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H5D, "IIN_OC_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H39, "IOUT_CAL_OFFSET", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H46, "IOUT_OC_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H47, "IOUT_OC_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4A, "IOUT_OC_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H9D, "MFR_DATE", "B", 2), _
        New GlobalVariables.stPMBusCommand(&HD6, "MFR_I2C_ADDRESS", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H99, "MFR_ID", "B", 2), _
        New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "B", 1), _
        New GlobalVariables.stPMBusCommand(&H2, "ON_OFF_CONFIG", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H4F, "OT_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H50, "OT_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H51, "OT_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H5F, "POWER_GOOD_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H5E, "POWER_GOOD_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H94, "READ_DUTY_CYCLE", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8E, "READ_TEMPERATURE_2", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
        New GlobalVariables.stPMBusCommand(&H12, "RESTORE_DEFAULT_ALL", "W"), _
        New GlobalVariables.stPMBusCommand(&H1B, "SMBALERT_MASK", "P", 2), _
        New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7C, "STATUS_INPUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7B, "STATUS_IOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "R", 1), _
        New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H7A, "STATUS_VOUT", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H64, "TOFF_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H65, "TOFF_FALL", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H60, "TON_DELAY", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H62, "TON_MAX_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H63, "TON_MAX_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H61, "TON_RISE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H36, "VIN_OFF", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H35, "VIN_ON", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H55, "VIN_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H56, "VIN_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H58, "VIN_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H21, "VOUT_COMMAND", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H28, "VOUT_DROOP", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H24, "VOUT_MAX", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H40, "VOUT_OV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H41, "VOUT_OV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H42, "VOUT_OV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H29, "VOUT_SCALE_LOOP", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H27, "VOUT_TRANSITION_RATE", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H22, "VOUT_TRIM", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H44, "VOUT_UV_FAULT_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H45, "VOUT_UV_FAULT_RESPONSE", "RW", 1), _
        New GlobalVariables.stPMBusCommand(&H43, "VOUT_UV_WARN_LIMIT", "RW", 2), _
        New GlobalVariables.stPMBusCommand(&H10, "WRITE_PROTECT", "RW", 1)}

    ''' <summary>
    ''' 69, one fewer than Baxter.
    ''' </summary>
    Public NoSalemPMBusCommand As Integer = (SalemPMBusCommand.Count)

    'M2 (IR3560A ALPS V2.2) PMBus Commands
    Public M2PMBusCommand() As GlobalVariables.stPMBusCommand = { _
     New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
     New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
     New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "R", 1), _
     New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H8E, "READ_TEMPERATURE_2", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
     New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "R", 2), _
     New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "R", 2), _
     New GlobalVariables.stPMBusCommand(&HD6, "SET_I2C", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&HD7, "READ_EFFICIENCY", "R", 2), _
     New GlobalVariables.stPMBusCommand(&HD8, "MASK_STATUS_WORD", "RW", 2), _
     New GlobalVariables.stPMBusCommand(&HD9, "MASK_TEMP", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&HDA, "MASK_CML", "RW", 1), _
     New GlobalVariables.stPMBusCommand(&HDB, "MASK_MANUFACTURER", "RW", 1)}

    ''' <summary>
    ''' M2's 28 commands in name order. The code set is Comanche's without GAMER_COMMAND (0xD2), but
    ''' several names differ. 0xD6 is named SET_I2C, so it sorts between READ_VOUT and STATUS_BYTE
    ''' instead of with the MFR_ entries, and a search for MFR_I2C_ADDRESS finds nothing in the M2
    ''' lists. 0xD9 and 0xDA are MASK_TEMP and MASK_CML rather than Comanche's MASK_STATUS_TEMP and
    ''' MASK_STATUS_CML. MFR_MODEL and MFR_REVISION are listed as "R" with length 2, not as "B" as
    ''' in every other family.
    ''' </summary>
    Public M2PMBusCommandSorted() As GlobalVariables.stPMBusCommand = { _
    New GlobalVariables.stPMBusCommand(&H19, "CAPABILITY", "R", 1), _
    New GlobalVariables.stPMBusCommand(&H3, "CLEAR_FAULTS", "W"), _
    New GlobalVariables.stPMBusCommand(&HDA, "MASK_CML", "RW", 1), _
    New GlobalVariables.stPMBusCommand(&HDB, "MASK_MANUFACTURER", "RW", 1), _
    New GlobalVariables.stPMBusCommand(&HD8, "MASK_STATUS_WORD", "RW", 2), _
    New GlobalVariables.stPMBusCommand(&HD9, "MASK_TEMP", "RW", 1), _
    New GlobalVariables.stPMBusCommand(&H9A, "MFR_MODEL", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H9B, "MFR_REVISION", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H1, "OPERATION", "RW", 1), _
    New GlobalVariables.stPMBusCommand(&H98, "PMBUS_REVISION", "R", 1), _
    New GlobalVariables.stPMBusCommand(&HD7, "READ_EFFICIENCY", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H89, "READ_IIN", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H8C, "READ_IOUT", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H97, "READ_PIN", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H96, "READ_POUT", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H8D, "READ_TEMPERATURE_1", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H8E, "READ_TEMPERATURE_2", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H88, "READ_VIN", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H8B, "READ_VOUT", "R", 2), _
    New GlobalVariables.stPMBusCommand(&HD6, "SET_I2C", "RW", 1), _
    New GlobalVariables.stPMBusCommand(&H78, "STATUS_BYTE", "R", 1), _
    New GlobalVariables.stPMBusCommand(&H7E, "STATUS_CML", "RW", 1), _
    New GlobalVariables.stPMBusCommand(&H80, "STATUS_MFR_SPECIFIC", "RW", 1), _
    New GlobalVariables.stPMBusCommand(&H7D, "STATUS_TEMPERATURE", "RW", 1), _
    New GlobalVariables.stPMBusCommand(&H79, "STATUS_WORD", "R", 2), _
    New GlobalVariables.stPMBusCommand(&H25, "VOUT_MARGIN_HIGH", "RW", 2), _
    New GlobalVariables.stPMBusCommand(&H26, "VOUT_MARGIN_LOW", "RW", 2), _
    New GlobalVariables.stPMBusCommand(&H20, "VOUT_MODE", "RW", 1)}

    ''' <summary>
    ''' 28, Comanche's 29 without GAMER_COMMAND.
    ''' </summary>
    Public NoM2PMBusCommand As Integer = (M2PMBusCommand.Count)

End Module
