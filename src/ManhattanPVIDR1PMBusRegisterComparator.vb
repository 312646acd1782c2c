''' <summary>
''' Holds a fixed lookup table of configuration register fields for the variant that includes PMBus
''' address support. Each row names a field, places it by a hexadecimal code plus a bit position and
''' width, and carries HTML help text. There are no methods: readers index the public
''' two-dimensional array by row and column.
''' </summary>
Module ManhattanPVIDR1PMBusRegisterComparator

    ''' <summary>
    ''' Each of the 16 rows holds eight strings in a fixed order: group, category, display name,
    ''' field name, hex code, then two numbers that act as start bit and width, then the
    ''' description. Rows that share a code split one byte. For example, code "20" has mfr_fccm at
    ''' 0/1 and pmbus_address at 1/7, so 1 + 7 = 8 bits, while byte-wide fields use 0/8. Codes such
    ''' as "7A" are base-16 text. Descriptions contain em tags and an embedded table, so they need
    ''' an HTML-capable view. Every row must have all eight columns or the rectangular initializer
    ''' will not compile.
    ''' </summary>
    Public ManhattanPVIDR1PMBusRegComparator(,) As String = _
       {
    {"Common", "FCCM", "mfr_fccm", "mfr_fccm", "20", "0", "1", "Controlled by PMBus command <em>MFR_FCCM</em>. When set, Manhattan operates in CCM mode rather than diode emulation mode."}, _
    {"Common", "I2C/PMBus Address", "pmbus_address", "pmbus_address", "20", "1", "7", "The chip PMBus address. 0 - Disable. The recommended addresses (the only one allowed according to the spec) are 0x40-0x47 and 0x70-0x77."}, _
    {"Common", "I2C/PMBus Address", "I2C Disable Address Offset", "i2c_disable_addr_offset", "21", "0", "1", "An offset (set by an external resistor) is added to the values in both <em>i2c_address</em> and <em>pmbus_address</em> to determine the values of the I2C and PMBus device addresses. When this bit is set, the offset is ignored."}, _
    {"Common", "I2C/PMBus Address", "I2C Slave Address", "i2c_address", "21", "1", "7", "The chip I2C address. 0 - Disable. All other will be the I2C address that the VR will response to. The value should not be set to any I2C reserved address. "}, _
    {"Common", "PVID", "vboot_pvid_delay_sel", "vboot_pvid_delay_sel", "75", "0", "1", "There is typically a 2.5ms delay from the time when VOUT reaches Vboot, to when the ramp to PVID starts. When this bit is set, the delay is zero."}, _
    {"Common", "Mode", "PMBus Enable", "svid_pvid_mode", "75", "1", "1", "When this bit is 0, VOUT is controlled by the PMBus.  When this bit is set, VOUT is controlled by either the SVID or PVID interface (see register <em>svid_pvid_sel</em>). <center><table id=table-emb><tr><th id=th-emb> Mode </th> <th id=th-emb>svid_pvid_mode</th> <th id=th-emb>svid_pvid_sel</th></tr><tr><td id=td-emb> PMBus </td> <td id=td-emb> <center>0</center></td> <td id=td-emb> <center>x</center> </td></tr><tr><td id=td-emb> SVID  </td> <td id=td-emb> <center>1</center></td> <td id=td-emb> <center>0</center> </td></tr><tr><td id=td-emb> PVID  </td> <td id=td-emb> <center>1</center></td> <td id=td-emb> <center>1</center> </td></tr></table></center>"}, _
    {"Common", "SVID", "svid_vboot", "svid_vboot", "76", "0", "8", "The Vboot voltage during start-up. The values 0x00, 0x01 and 0xFF are not allowed. 0V can be set by using the value 0xFE. Values are in VID resolution. This register may also be used in PVID mode; see register <em>pvid_ignore_vboot</em>."}, _
    {"Common", "PVID", "Parallel VID Value 0", "pvid_v0", "77", "0", "8", "Parallel VID Value 0"}, _
    {"Common", "PVID", "Parallel VID Value 1", "pvid_v1", "78", "0", "8", "Parallel VID Value 1"}, _
    {"Common", "PVID", "Parallel VID Value 2", "pvid_v2", "79", "0", "8", "Parallel VID Value 2"}, _
    {"Common", "PVID", "Parallel VID Value 3", "pvid_v3", "7A", "0", "8", "Parallel VID Value 3"}, _
    {"Common", "PVID", "Parallel VID Value 4", "pvid_v4", "7B", "0", "8", "Parallel VID Value 4"}, _
    {"Common", "PVID", "Parallel VID Value 5", "pvid_v5", "7C", "0", "8", "Parallel VID Value 5"}, _
    {"Common", "PVID", "Parallel VID Value 6", "pvid_v6", "7D", "0", "8", "Parallel VID Value 6"}, _
    {"Common", "PVID", "Parallel VID Value 7", "pvid_v7", "7E", "0", "8", "Parallel VID Value 7"}, _
    {"Common", "PVID", "pvid_vrdy_control", "pvid_vrdy_control", "80", "1", "1", "Select when VRDY is asserted in PVID mode. 0= VRDY asserts when VOUT reaches Vboot, 1= VRDY asserts when VOUT reaches the selected PVID value."}
}

End Module
