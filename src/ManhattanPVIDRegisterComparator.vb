''' <summary>
''' Provides a smaller public field table for the same device, limited to the FCCM, Vboot-delay,
''' Vboot and parallel VID settings. Like the larger table, it is data only, read through a
''' module-level array with no methods.
''' </summary>
Module ManhattanPVIDRegisterComparator

    ''' <summary>
    ''' The table uses the same eight-column layout as the larger table, and every row it shares
    ''' with that table has identical text. It holds only 12 rows, because the pmbus_address,
    ''' i2c_disable_addr_offset, i2c_address and svid_pvid_mode rows are absent, so code that
    ''' indexes rows by position must not assume the two tables line up. Address 0x7E has no row in
    ''' either table, and pvid_vrdy_control at 0x7F uses bit 1 alone.
    ''' </summary>
    Public ManhattanPVIDRegComparator(,) As String = {
                                                {"Common", "FCCM", "mfr_fccm", "mfr_fccm", "20", "0", "1", "Controlled by PMBus command <em>MFR_FCCM</em>. When set, Manhattan operates in CCM mode rather than diode emulation mode."},
                                                {"Common", "PVID", "vboot_pvid_delay_sel", "vboot_pvid_delay_sel", "74", "0", "1", "There is typically a 2.5ms delay from the time when VOUT reaches Vboot, to when the ramp to PVID starts. When this bit is set, the delay is zero."},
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
