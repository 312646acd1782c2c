''' <summary>
''' Holds a static register-field table for the PVID configuration, with one row per field and no
''' code of its own. It has the same column layout and mostly the same rows as
''' ManhattanPVIDPMBusReg, so readers of either table can use the same column indexes. It has no
''' pmbus_address or svid_pvid_mode row, and it labels the address subgroup I2C Address.
''' </summary>
Module ManhattanPVIDRegister

    ''' <summary>
    ''' Columns are group, subgroup, display name, field name, hex register code, start bit, bit
    ''' count and description. Without the pmbus_address row, register 20 here defines only bit 0
    ''' (mfr_fccm), and register 74 defines only bit 0 (vboot_pvid_delay_sel). Register 21 still
    ''' splits into bit 0 and the 7 bits from bit 1. Every row must keep eight entries for the
    ''' rectangular initializer to compile.
    ''' </summary>
    Public ManhattanPVIDReg(,) As String = {{"Common", "FCCM", "mfr_fccm", "mfr_fccm", "20", "0", "1", "Controlled by PMBus command <em>MFR_FCCM</em>. When set, " & _
    "Manhattan operates in CCM mode rather than diode emulation mode."},
                                        {"Common", "I2C Address", "I2C Disable Address Offset", "i2c_disable_addr_offset", "21", "0", "1", "An offset (set by an external resistor) is added to the values in both i2c_address and pmbus_address to determine the values of the I2C and PMBus device addresses." & _
                                                " When this bit is set, the offset is ignored."},
                                        {"Common", "I2C Address", "I2C Slave Address", "i2c_address", "21", "1", "7", "The chip I2C address. 0 - Disable. All other will be the I2C address that the VR will response to. The value should not be set to any I2C reserved address."},
                                        {"Common", "PVID", "vboot_pvid_delay_sel", "vboot_pvid_delay_sel", "74", "0", "1", "There is typically a 2.5ms delay from the time when VOUT reaches Vboot, to when the ramp to PVID starts. When this bit is set, the delay is zero."},
                                        {"Common", "PVID", "Parallel VID Value 0", "pvid_v0", "76", "0", "8", "Parallel VID Value 0"},
                                        {"Common", "PVID", "Parallel VID Value 1", "pvid_v1", "77", "0", "8", "Parallel VID Value 1"},
                                        {"Common", "PVID", "Parallel VID Value 2", "pvid_v2", "78", "0", "8", "Parallel VID Value 2"},
                                        {"Common", "PVID", "Parallel VID Value 3", "pvid_v3", "79", "0", "8", "Parallel VID Value 3"},
                                        {"Common", "PVID", "Parallel VID Value 4", "pvid_v4", "7A", "0", "8", "Parallel VID Value 4"},
                                        {"Common", "PVID", "Parallel VID Value 5", "pvid_v5", "7B", "0", "8", "Parallel VID Value 5"},
                                        {"Common", "PVID", "Parallel VID Value 6", "pvid_v6", "7C", "0", "8", "Parallel VID Value 6"},
                                        {"Common", "PVID", "Parallel VID Value 7", "pvid_v7", "7D", "0", "8", "Parallel VID Value 7"},
                                        {"Common", "PVID", "pvid_vrdy_control", "pvid_vrdy_control", "7F", "1", "1", "Select when VRDY is asserted in PVID mode. 0= VRDY asserts when VOUT reaches Vboot, 1= VRDY asserts when VOUT reaches the selected PVID value."},
                                        {"Common", "SVID", "svid_vboot", "svid_vboot", "75", "0", "8", "The Vboot voltage during start-up. The values 0x00, 0x01 and 0xFF are not allowed. 0V can be set by using the value 0xFE. Values are in VID resolution. This register may also be used in PVID mode; see register <em>pvid_ignore_vboot</em>."}}

End Module
