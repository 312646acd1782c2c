''' <summary>
''' Holds a fixed lookup table of I2C and SVID configuration register fields, using the same
''' eight-column row layout as the PMBus table above. It leaves out that table's pmbus_address and
''' PMBus Enable rows, and it groups the address fields as "I2C Address" instead of "I2C/PMBus
''' Address". The module only declares data, and any code that uses it indexes the public array
''' directly. Rows are ordered by register address and then by starting bit. A row added here should
''' also be checked against the PMBus table, because the two lists are otherwise kept entry for
''' entry alike.
''' </summary>
Module ManhattanSVIDR1RegisterComparator
    ''' <summary>
    ''' Each row is indexed (row, column), with columns 0 to 7 holding category, group, label, field
    ''' name, hex register address, starting bit, bit width and HTML description. The address text
    ''' has no prefix, and values such as 7A and 7C only make sense when parsed as hex. The width
    ''' and start values tile each register. For register 7C, the row at 0 with width 2 covers bits
    ''' 0 to 1, and the row at 2 with width 6 covers bits 2 to 7, so the two rows together fill all
    ''' eight bits. GetLength(0) gives the row count of 17.
    ''' </summary>
    Public ManhattanSVIDR1RegComparator(,) As String = {
    {"Common", "I2C Address", "I2C Disable Address Offset", "i2c_disable_addr_offset", "21", "0", "1", "An offset (set by an external resistor) is added to the values in both i2c_address and pmbus_address to determine the values of the I2C and PMBus device addresses. When this bit is set, the offset is ignored."},
    {"Common", "I2C Address", "I2C Slave Address", "i2c_address", "21", "1", "7", "The chip I2C address. 0 - Disable. All other will be the I2C address that the VR will response to. The value should not be set to any I2C reserved address."},
    {"Common", "SVID Address", "svid_allcall_addr_0E", "svid_allcall_addr_0E", "75", "2", "1", "If this bit is set, Manhattan will repond to SVID address 0x0E."},
    {"Common", "SVID Address", "svid_allcall_addr_0F", "svid_allcall_addr_0F", "75", "3", "1", "If this bit is set, Manhattan will repond to SVID address 0x0F."},
    {"Common", "SVID Address", "svid_local_address", "svid_local_address", "75", "4", "4", "The SVID local address."},
    {"Common", "SVID", "svid_vboot", "svid_vboot", "76", "0", "8", "The Vboot voltage during start-up. The values 0x00, 0x01 and 0xFF are not allowed. 0V can be set by using the value 0xFE. Values are in VID resolution. This register may also be used in PVID mode; see register <em>pvid_ignore_vboot</em>."},
    {"Common", "SVID Alert", "svid_alert_delay", "svid_alert_delay", "77", "0", "8", "<br />SVID mode: Sets a delay between the time that DAC2 reaches the target voltage, and when the ALERT is asserted. Resolution is 666.7 ns, range is 42 usec.<br />PVID mode: parallel VID value 0."},
    {"Common", "SVID", "svid_icc_max", "svid_icc_max", "7A", "0", "8", "<br />SVID mode: The maximum total Icc the platform supports. Values are in 1A resolution.<br />PVID mode: parallel VID value 3."},
    {"Common", "SVID", "svid_pwr_in_max", "svid_pwr_in_max", "7B", "0", "8", "<br />SVID mode: Input power scaling factor. Q = 2W.<br />PVID mode: parallel VID value 4."},
    {"Common", "SVID Slew Rate", "svid_slew_rate_slow_dflt", "svid_slew_rate_slow_dflt", "7C", "0", "2", "<br />SVID mode: the default Slow Slew Rate value. The slew rate is reset when ENABLE is deasserted. See <em>svid_slew_rate_slow</em> for encoding.<br />PVID mode: parallel VID value 5, bits [7:6]."},
    {"Common", "SVID", "svid_temp_max", "svid_temp_max", "7C", "2", "6", "<br />SVID mode: The maximum temperature that the platform supports and the level at which the SVID Thermal Alert asserts. This value should be added to 64C. Values are in 1 degree C resolution.<br />PVID mode: parallel VID value 5, bits [5:0]."},
    {"Common", "SVID Slew Rate", "svid_slew_rate_slow", "svid_slew_rate_slow", "80", "2", "2", "Set the SVID slow slew rate to a fracton of the fast slew rate. See also <em>svid_slew_rate_slow_dflt</em>.<center><table id=table-emb><tr><th id=th-emb>value</th> <th id=th-emb>fraction</th></tr><tr><td id=td-emb> <center>0</center></td> <td id=td-emb> <center>1/2</center> </td></tr><tr><td id=td-emb> <center>1</center></td> <td id=td-emb> <center>1/4</center> </td></tr><tr><td id=td-emb> <center>2</center></td> <td id=td-emb> <center>1/8</center> </td></tr><tr><td id=td-emb> <center>3</center></td> <td id=td-emb> <center>1/16</center> </td></tr></table></center>"},
    {"Common", "SVID Slew Rate", "svid_slew_rate_fast", "svid_slew_rate_fast", "80", "4", "4", "Set the SVID fast slew rate. The actual rate is faster than the specified rate in most cases. <center><table id=table-emb><tr> <th id=th-emb>value</th> <th id=th-emb>slew rate setting</th> <th id=th-emb>actual slew rate<br />(5mV resolution)</th> </tr><tr> <td id=td-emb> 0</td> <td id=td-emb>10 mV/us</td> <td id=td-emb> 10.4 mV/us </td> </tr><tr> <td id=td-emb> 1</td> <td id=td-emb>15 mV/us</td> <td id=td-emb>16.0 mV/us</td> </tr><tr> <td id=td-emb> 2</td> <td id=td-emb>20 mV/us</td> <td id=td-emb>21.8 mV/us</td> </tr><tr> <td id=td-emb> 3</td> <td id=td-emb>25 mV/us</td> <td id=td-emb>26.7 mV/us</td> </tr><tr> <td id=td-emb> 4</td> <td id=td-emb>30 mV/us</td> <td id=td-emb>34.3 mV/us</td> </tr><tr> <td id=td-emb> 5</td> <td id=td-emb>35 mV/us</td> <td id=td-emb>40 mV/us</td> </tr><tr> <td id=td-emb> 6</td> <td id=td-emb>40 mV/us</td> <td id=td-emb>40 mV/us</td> </tr><tr> <td id=td-emb> 7</td> <td id=td-emb>45 mV/us</td> <td id=td-emb>48 mV/us</td> </tr><tr> <td id=td-emb> 8</td> <td id=td-emb>50 mV/us</td> <td id=td-emb>48 mV/us</td> </tr><tr> <td id=td-emb> 9</td> <td id=td-emb>55 mV/us</td> <td id=td-emb>60 mV/us</td> </tr><tr> <td id=td-emb>10</td> <td id=td-emb>60 mV/us</td> <td id=td-emb>60 mV/us</td> </tr><tr> <td id=td-emb>11</td> <td id=td-emb>65 mV/us</td> <td id=td-emb>60 mV/us</td> </tr><tr> <td id=td-emb>12</td> <td id=td-emb>70 mV/us</td> <td id=td-emb>80 mV/us</td> </tr><tr> <td id=td-emb>13</td> <td id=td-emb>80 mV/us</td> <td id=td-emb>80 mV/us</td> </tr><tr> <td id=td-emb>14</td> <td id=td-emb>85 mV/us</td> <td id=td-emb>80 mV/us</td> </tr><tr> <td id=td-emb>15</td> <td id=td-emb>95 mV/us</td> <td id=td-emb>80 mV/us</td> </tr></table></center>"},
    {"Common", "SVID", "svid_vid_step_sel", "svid_vid_step_sel", "83", "0", "1", "The default VID table has 5mV resolution. Set this bit to use a 10mV VID table."},
    {"Common", "SVID VR13", "Enable IMVP8 Mode", "imvp8_mode", "84", "4", "1", "Mode selection."},
    {"Common", "SVID VR13", "vr13_mode", "vr13_mode", "84", "5", "1", "Mode selection."},
    {"Common", "SVID VR12.5", "vr125_mode", "vr125_mode", "84", "7", "1", "Mode selection."}
}

End Module
