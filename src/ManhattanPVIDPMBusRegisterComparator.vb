''' <summary>
''' Holds a single public table describing the device's configuration register fields for FCCM,
''' PVID, SVID, output-control mode and I2C/PMBus address settings, with no logic of its own. Each
''' row names a field, gives its register and bit position, and carries help text with HTML emphasis
''' tags. Callers read the rows directly through the module-level array.
''' </summary>
Module ManhattanPVIDPMBusRegisterComparator

    ''' <summary>
    ''' The array is 16 rows by 8 columns, and Visual Basic rejects an initializer row with a
    ''' different column count, so every new row needs all eight strings. In order, the columns are
    ''' group, category, display name, field name, register address as hex without a prefix,
    ''' starting bit, bit width and help text. Within one register the bit ranges fill a byte: at
    ''' 0x20, mfr_fccm takes bit 0 with width 1, and pmbus_address starts at bit 1 with width 7,
    ''' ending at bit 7. Rows are in ascending address order, and pvid_vN sits at 0x76 + N, so
    ''' pvid_v5 is at 0x7B.
    ''' </summary>
    Public ManhattanPVIDPMBusRegComparator(,) As String = {
                                                {"Common", "FCCM", "mfr_fccm", "mfr_fccm", "20", "0", "1", "Controlled by PMBus command <em>MFR_FCCM</em>. When set, Manhattan operates in CCM mode rather than diode emulation mode."},
                                                {"Common", "I2C/PMBus Address", "pmbus_address", "pmbus_address", "20", "1", "7", "The chip PMBus address. 0 - Disable. The recommended addresses (the only one allowed according to the spec) are 0x40-0x47 and 0x70-0x77."},
                                                {"Common", "I2C/PMBus Address", "I2C Disable Address Offset", "i2c_disable_addr_offset", "21", "0", "1", "An offset (set by an external resistor) is added to the values in both <em>i2c_address</em> and <em>pmbus_address</em> to determine the values of the I2C and PMBus device addresses. When this bit is set, the offset is ignored."},
                                                {"Common", "I2C/PMBus Address", "I2C Slave Address", "i2c_address", "21", "1", "7", "The chip I2C address. 0 - Disable. All other will be the I2C address that the VR will response to. The value should not be set to any I2C reserved address. "},
                                                {"Common", "PVID", "vboot_pvid_delay_sel", "vboot_pvid_delay_sel", "74", "0", "1", "There is typically a 2.5ms delay from the time when VOUT reaches Vboot, to when the ramp to PVID starts. When this bit is set, the delay is zero."},
                                                {"Common", "Mode", "svid_pvid_mode", "svid_pvid_mode", "74", "1", "1", "When set, VOUT is controlled by the SVID or PVID interface (as determined by <em>svid_pvid_sel</em>). By default VOUT is set by the PMBus."},
                                                {"Common", "SVID", "svid_vboot", "svid_vboot", "75", "0", "8", "The Vboot voltage during start-up. The values 0x00, 0x01 and 0xFF are not allowed. 0V can be set by using the value 0xFE. Values are in VID resolution. This register may also be used in PVID mode; see register <em>pvid_ignore_vboot</em>."},
                                                {"Common", "PVID", "Parallel VID Value 0", "pvid_v0", "76", "0", "8", "Parallel VID Value 0"},
                                                {"Common", "PVID", "Parallel VID Value 1", "pvid_v1", "77", "0", "8", "Parallel VID Value 1"},
                                                {"Common", "PVID", "Parallel VID Value 2", "pvid_v2", "78", "0", "8", "Parallel VID Value 2"},
                                                {"Common", "PVID", "Parallel VID Value 3", "pvid_v3", "79", "0", "8", "Parallel VID Value 3"},
                                                {"Common", "PVID", "Parallel VID Value 4", "pvid_v4", "7A", "0", "8", "Parallel VID Value 4"},
                                                {"Common", "PVID", "Parallel VID Value 5", "pvid_v5", "7B", "0", "8", "Parallel VID Value 5"},
                                                {"Common", "PVID", "Parallel VID Value 6", "pvid_v6", "7C", "0", "8", "Parallel VID Value 6"},
                                                {"Common", "PVID", "Parallel VID Value 7", "pvid_v7", "7D", "0", "8", "Parallel VID Value 7"},
                                                {"Common", "PVID", "pvid_vrdy_control", "pvid_vrdy_control", "7F", "1", "1", "Select when VRDY is asserted in PVID mode. 0= VRDY asserts when VOUT reaches Vboot, 1= VRDY asserts when VOUT reaches the selected PVID value."}
                                                }

End Module
