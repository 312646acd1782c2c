''' <summary>
''' Holds a register map for a voltage-regulator controller as one public table of strings, with one
''' row for each bit field. Several fields can share a register address. Register 6E, for example,
''' packs two 2-bit delay selectors at bits 0 and 2 and a 4-bit field at bit 4. Sixteen-bit PMBus
''' values are split across a _high row and a _low row at consecutive addresses. Some addresses
''' appear under two categories, such as 79 to 7B under both PVID and SVID, and the descriptions
''' give each meaning by mode.
''' </summary>
Module ManhattanSVIDFAERegister
    ''' <summary>
    ''' Each row has eight columns: group, category, display name, field name, register address as
    ''' hex text with no prefix, starting bit, bit width, and a description that may contain HTML
    ''' markup. So ManhattanSVIDFAEReg(r, 4) is row r's address. Every cell is a string, so numbers
    ''' must be parsed, the address in base 16. A field's value is (register &gt;&gt; start) And
    ''' (2^width - 1). For example, if register 21 holds &amp;H8B, i2c_disable_addr_offset (bit 0,
    ''' width 1) is 1 and i2c_address (bit 1, width 7) is &amp;H45. The field is Public and not
    ''' ReadOnly, so any code can replace the table or edit its cells.
    ''' </summary>
    Public ManhattanSVIDFAEReg(,) As String = _
{
{"Common", "Current Sense", "aot_cs_disable", "aot_cs_disable", "80", "0", "1", "0=allow current sense and estimation during AOT. 1=report 0 current during AOT."}, _
{"Common", "Fault OCP", "ocp_clear_cycles", "ocp_clear_cycles", "6D", "5", "3", "The number of cycles that the OCP indication should be off before we exit the state of OCP."}, _
{"Common", "Faults Iout", "iout_oc_fault_limit_high", "iout_oc_fault_limit_high", "44", "0", "8", "The high 8 bits from the iout oc fault limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults Iout", "iout_oc_fault_limit_low", "iout_oc_fault_limit_low", "45", "0", "8", "The low 8 bits from the iout oc fault limit pmbus command. The description is according to the PMBus spec. "}, _
{"Common", "Faults Iout", "iout_oc_fault_response", "iout_oc_fault_response", "46", "0", "8", "The iout oc fault response pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults Iout", "iout_oc_warn_limit_high", "iout_oc_warn_limit_high", "47", "0", "8", "The high 8 bits from the iout oc warn limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults Iout", "iout_oc_warn_limit_low", "iout_oc_warn_limit_low", "48", "0", "8", "The low 8 bits from the iout oc warn limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults OTP", "ot_fault_limit_high", "ot_fault_limit_high", "49", "0", "8", "The high 8 bits from the ot fault limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults OTP", "ot_fault_limit_low", "ot_fault_limit_low", "4A", "0", "8", "The low 8 bits from the ot fault limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults OTP", "ot_fault_response", "ot_fault_response", "4B", "0", "8", "The ot fault response pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults OTP", "ot_warn_limit_high", "ot_warn_limit_high", "4C", "0", "8", "The high 8 bits from the ot warn limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults OTP", "ot_warn_limit_low", "ot_warn_limit_low", "4D", "0", "8", "The low 8 bits from the ot warn limit pmbus command. The description is according to the PMBus spec. "}, _
{"Common", "Faults Vin", "vin_uv_warn_limit_high", "vin_uv_warn_limit_high", "51", "0", "8", "The high 8 bits from the vin uv warn limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults Vin", "vin_uv_warn_limit_low", "vin_uv_warn_limit_low", "52", "0", "8", "The low 8 bits from the vin uv warn limit pmbus command. The description is according to the PMBus spec. "}, _
{"Common", "Faults Vout - OV", "vout_ov_fault_limit_high", "vout_ov_fault_limit_high", "3A", "0", "8", "The high 8 bits from the vout ov fault limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults Vout - OV", "vout_ov_fault_limit_low", "vout_ov_fault_limit_low", "3B", "0", "8", "The low 8 bits from the vout ov fault limit pmbus command. The description is according to the PMBus spec. "}, _
{"Common", "Faults Vout - OV", "vout_ov_fault_response", "vout_ov_fault_response", "3C", "0", "8", "The vout ov fault response pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults Vout - OV", "vout_ov_warn_limit_high", "vout_ov_warn_limit_high", "3D", "0", "8", "The high 8 bits from the vout ov warn limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults Vout - OV", "vout_ov_warn_limit_low", "vout_ov_warn_limit_low", "3E", "0", "8", "The low 8 bits from the vout ov warn limit pmbus command. The description is according to the PMBus spec. "}, _
{"Common", "Faults Vout - UV", "vout_uv_warn_limit_high", "vout_uv_warn_limit_high", "3F", "0", "8", "The high 8 bits from the vout uv fault limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults Vout - UV", "vout_uv_warn_limit_low", "vout_uv_warn_limit_low", "40", "0", "8", "The low 8 bits from the vout uv fault limit pmbus command. The description is according to the PMBus spec. "}, _
{"Common", "Faults Vout - UV", "vout_uv_fault_limit_high", "vout_uv_fault_limit_high", "41", "0", "8", "The high 8 bits from the vout uv fault limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Faults Vout - UV", "vout_uv_fault_limit_low", "vout_uv_fault_limit_low", "42", "0", "8", "The low 8 bits from the vout uv fault limit pmbus command. The description is according to the PMBus spec. "}, _
{"Common", "Faults Vout - UV", "vout_uv_fault_response", "vout_uv_fault_response", "43", "0", "8", "The vout uv fault response pmbus command. The description is according to the PMBus spec."}, _
{"Common", "FCCM", "mfr_fccm", "mfr_fccm", "20", "0", "1", "Controlled by PMBus command <em>MFR_FCCM</em>. When set, Manhattan operates in CCM mode rather than diode emulation mode."}, _
{"Common", "FSW", "frequency_switch_high", "frequency_switch_high", "32", "0", "8", "The high 8 bits from the frequency switch pmbus command. The description is according to the PMBus spec."}, _
{"Common", "FSW", "frequency_switch_low", "frequency_switch_low", "33", "0", "8", "The low 8 bits from the frequency switch pmbus command. The description is according to the PMBus spec."}, _
{"Common", "I2C/PMBus Address", "pmbus_address", "pmbus_address", "20", "1", "7", "The chip PMBus address. 0 - Disable. The recommended addresses (the only one allowed according to the spec) are 0x40-0x47 and 0x70-0x77."}, _
{"Common", "I2C/PMBus Address", "I2C Disable Address Offset", "i2c_disable_addr_offset", "21", "0", "1", "An offset (set by an external resistor) is added to the values in both <em>i2c_address</em> and <em>pmbus_address</em> to determine the values of the I2C and PMBus device addresses. When this bit is set, the offset is ignored."}, _
{"Common", "I2C/PMBus Address", "I2C Slave Address", "i2c_address", "21", "1", "7", "The chip I2C address. 0 - Disable. All other will be the I2C address that the VR will response to. The value should not be set to any I2C reserved address. "}, _
{"Common", "I2C/PMBus Settings", "i2c_scl_dly_sel", "i2c_scl_dly_sel", "6E", "0", "2", "Select the type of delay for the I2C SCL input. 0= analog delay; 1= digital delay; 2= digital filter; 3= no delay."}, _
{"Common", "I2C/PMBus Settings", "i2c_sda_dly_sel", "i2c_sda_dly_sel", "6E", "2", "2", "Select the type of delay for the I2C SDA input. 0= analog delay; 1= digital delay; 2= digital filter; 3= no delay."}, _
{"Common", "I2C/PMBus Settings", "i2c_scl_filt_sel", "i2c_scl_filt_sel", "73", "0", "1", "Specify whether the use the digitally filtered (1) or unfiltered (0) SCL input."}, _
{"Common", "I2C/PMBus Settings", "i2c_sda_filt_sel", "i2c_sda_filt_sel", "73", "1", "1", "Specify whether the use the digitally filtered (1) or unfiltered (0) SDA input."}, _
{"Common", "Iout", "slope_5v_high", "slope_5v_high", "6E", "4", "4", "This contains the rounded integer value of 10/(Rdson*Gain), where Rdson is in Ohms. Used to calculate output current."}, _
{"Common", "Iout", "slope_5v_low", "slope_5v_low", "6F", "0", "8", "This contains the rounded integer value of 10/(Rdson*Gain), where Rdson is in Ohms. Used to calculate output current."}, _
{"Common", "Iout", "rdson_tc", "rdson_tc", "73", "2", "6", "Temperature coefficient for Rdson. Actual coefficient is rdson_tc/2^13. Used to calculate output current."}, _
{"Common", "Iout Calibration", "iout_cal_offset_high", "iout_cal_offset_high", "38", "0", "8", "The high 8 bits from the iout cal offset pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Iout Calibration", "iout_cal_offset_low", "iout_cal_offset_low", "39", "0", "8", "The low 8 bits from the iout cal offset pmbus command. The description is according to the PMBus spec. "}, _
{"Common", "Mask", "mask_cml_status", "mask_cml_status", "68", "0", "8", "This mask the alert for CML faults.                    "}, _
{"Common", "Mask", "mask_input_status", "mask_input_status", "69", "0", "8", "This mask the alert for input faults."}, _
{"Common", "Mask", "mask_iout_status", "mask_iout_status", "6A", "0", "8", "This mask the alert for iout faults.     "}, _
{"Common", "Mask", "mask_temp_status", "mask_temp_status", "6B", "0", "8", "This mask the alert for temp faults.     "}, _
{"Common", "Mask", "mask_vout_status", "mask_vout_status", "6C", "0", "8", "This mask the alert for vout faults.  "}, _
{"Common", "MFR", "mfr_tpgdly_high", "mfr_tpgdly_high", "62", "0", "8", "The high 8 bits from the mfr_tpgdly pmbus command. The description is according to the PMBus spec."}, _
{"Common", "MFR", "mfr_tpgdly_low", "mfr_tpgdly_low", "63", "0", "8", "The low 8 bits from the mfr_tpgdlyca pmbus command. The description is according to the PMBus spec."}, _
{"Common", "MFR", "mfr_id_high", "mfr_id_high", "64", "0", "8", "The mfr id for the chip the default is R in ascii."}, _
{"Common", "MFR", "mfr_id_low", "mfr_id_low", "65", "0", "8", "The mfr id for the chip the default is I in ascii."}, _
{"Common", "MFR", "mfr_model", "mfr_model", "66", "0", "8", "The mfr model if set to zero this is the product_id_otp.                    "}, _
{"Common", "MFR", "mfr_revision", "mfr_revision", "67", "0", "8", "The mfr model if set to zero this is the IXLAVO revision.     "}, _
{"Common", "Mode", "PMBus Enable", "svid_pvid_mode", "74", "1", "1", "When set, VOUT is controlled by the SVID or PVID interface (as determined by <em>svid_pvid_sel</em>). By default VOUT is set by the PMBus."}, _
{"Common", "Operation", "operation", "operation", "22", "0", "8", "This is holding the bits in the operation command of the PMBus. The description is according to the PMBus spec."}, _
{"Common", "Operation", "on_off_config", "on_off_config", "23", "0", "8", "This is holding the bits in the on_off_config command of the PMBus. The description is according to the PMBus spec."}, _
{"Common", "Personality", "debounce_delay_PVID", "debounce_delay_PVID", "80", "1", "1", "Sets the width of the debounce filter to either 40 ns (0) or 250 ns (1) for the PVID input signals."}, _
{"Common", "Personality", "debounce_delay_EN", "debounce_delay_EN", "80", "2", "1", "Sets the width of the debounce filter to either 100ns (0) or 1 usec (1) for the ENABLE input signal."}, _
{"Common", "Power Good", "power_good_on_high", "power_good_on_high", "53", "0", "8", "The high 8 bits from the power good on pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Power Good", "power_good_on_low", "power_good_on_low", "54", "0", "8", "The low 8 bits from the power good on pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Power Good", "power_good_off_high", "power_good_off_high", "55", "0", "8", "The high 8 bits from the power good on pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Power Good", "power_good_off_low", "power_good_off_low", "56", "0", "8", "The low 8 bits from the power good on pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Power Saving", "aot_exit_dly", "aot_exit_dly", "6D", "0", "3", "AOT exit delay. Actual delay = (aot_exit_dly+1)*125ns."}, _
{"Common", "PS4", "ps4_ack_response", "ps4_ack_response", "81", "3", "1", "If <em>ps4_enable</em> is off and we receive a PS4 command, we will either reject it (0) or acknowledge it (1)."}, _
{"Common", "PVID", "vboot_pvid_delay_sel", "vboot_pvid_delay_sel", "74", "0", "1", "There is typically a 2.5ms delay from the time when VOUT reaches Vboot, to when the ramp to PVID starts. When this bit is set, the delay is zero."}, _
{"Common", "PVID", "Parallel VID Value 0", "pvid_v0", "76", "0", "8", "Parallel VID Value 0"}, _
{"Common", "PVID", "Parallel VID Value 1", "pvid_v1", "77", "0", "8", "Parallel VID Value 1"}, _
{"Common", "PVID", "Parallel VID Value 2", "pvid_v2", "78", "0", "8", "Parallel VID Value 2"}, _
{"Common", "PVID", "Parallel VID Value 3", "pvid_v3", "79", "0", "8", "Parallel VID Value 3"}, _
{"Common", "PVID", "Parallel VID Value 4", "pvid_v4", "7A", "0", "8", "Parallel VID Value 4"}, _
{"Common", "PVID", "Parallel VID Value 5", "pvid_v5", "7B", "0", "8", "Parallel VID Value 5"}, _
{"Common", "PVID", "Parallel VID Value 6", "pvid_v6", "7C", "0", "8", "Parallel VID Value 6"}, _
{"Common", "PVID", "Parallel VID Value 7", "pvid_v7", "7D", "0", "8", "Parallel VID Value 7"}, _
{"Common", "PVID", "pvid_vrdy_control", "pvid_vrdy_control", "7F", "1", "1", "Select when VRDY is asserted in PVID mode. 0= VRDY asserts when VOUT reaches Vboot, 1= VRDY asserts when VOUT reaches the selected PVID value."}, _
{"Common", "PVID", "pvid_ignore_vboot", "pvid_ignore_vboot", "81", "0", "1", "In PVID mode, this bit determines whether we ramp to the value in register <em>svid_vboot</em> (0), or ramp to the register selected by the PVID input pins (1). <em>Note that the VR won't start if this bit is 0 and the Vboot value is 0.</em>"}, _
{"Common", "Startup", "zero_delay_start_value", "zero_delay_start_value", "6D", "3", "2", "The voltage DAC2 start in case of zero ton delay is applied. 0 - 0V, 1 - 50mv, 2 - 100mv, 3 - 150mv.  "}, _
{"Common", "SVID", "svid_vboot", "svid_vboot", "75", "0", "8", "The Vboot voltage during start-up. The values 0x00, 0x01 and 0xFF are not allowed. 0V can be set by using the value 0xFE. Values are in VID resolution. This register may also be used in PVID mode; see register <em>pvid_ignore_vboot</em>."}, _
{"Common", "SVID", "svid_icc_max", "svid_icc_max", "79", "0", "8", "<br />SVID mode: The maximum total Icc the platform supports. Values are in 1A resolution.<br />PVID mode: parallel VID value 3."}, _
{"Common", "SVID", "svid_pwr_in_max", "svid_pwr_in_max", "7A", "0", "8", "<br />SVID mode: Input power scaling factor. Q = 2W.<br />PVID mode: parallel VID value 4."}, _
{"Common", "SVID", "svid_temp_max", "svid_temp_max", "7B", "2", "6", "<br />SVID mode: The maximum temperature that the platform supports and the level at which the SVID Thermal Alert asserts. This value should be added to 64C. Values are in 1 degree C resolution.<br />PVID mode: parallel VID value 5, bits [5:0]."}, _
{"Common", "SVID", "svid_vid_step_sel", "svid_vid_step_sel", "82", "0", "1", "The default VID table has 5mV resolution. Set this bit to use a 10mV VID table."}, _
{"Common", "SVID Address", "svid_allcall_addr_0E", "svid_allcall_addr_0E", "74", "2", "1", "If this bit is set, Manhattan will repond to SVID address 0x0E."}, _
{"Common", "SVID Address", "svid_allcall_addr_0F", "svid_allcall_addr_0F", "74", "3", "1", "If this bit is set, Manhattan will repond to SVID address 0x0F."}, _
{"Common", "SVID Address", "svid_local_address", "svid_local_address", "74", "4", "4", "The SVID local address."}, _
{"Common", "SVID Alert", "svid_alert_delay", "svid_alert_delay", "76", "0", "8", "<br />SVID mode: Sets a delay between the time that DAC2 reaches the target voltage, and when the ALERT is asserted. Resolution is 666.7 ns, range is 42 usec.<br />PVID mode: parallel VID value 0."}, _
{"Common", "SVID Slew Rate", "svid_slew_rate_slow_dflt", "svid_slew_rate_slow_dflt", "7B", "0", "2", "<br />SVID mode: the default Slow Slew Rate value. The slew rate is reset when ENABLE is deasserted. See <em>svid_slew_rate_slow</em> for encoding.<br />PVID mode: parallel VID value 5, bits [7:6]."}, _
{"Common", "SVID Slew Rate", "svid_slew_rate_slow", "svid_slew_rate_slow", "7F", "2", "2", "Set the SVID slow slew rate to a fracton of the fast slew rate. See also <em>svid_slew_rate_slow_dflt</em>.<table id=table-emb><tr><th id=th-emb>value</th> <th id=th-emb>fraction</th></tr><tr><td id=td-emb> <center>0</center></td> <td id=td-emb> <center>1/2</center> </td></tr><tr><td id=td-emb> <center>1</center></td> <td id=td-emb> <center>1/4</center> </td></tr><tr><td id=td-emb> <center>2</center></td> <td id=td-emb> <center>1/8</center> </td></tr><tr><td id=td-emb> <center>3</center></td> <td id=td-emb> <center>1/16</center> </td></tr></table>"}, _
{"Common", "SVID Slew Rate", "svid_slew_rate_fast", "svid_slew_rate_fast", "7F", "4", "4", "Set the SVID fast slew rate. The actual rate is faster than the specified rate in most cases. <table id=table-emb><tr> <th id=th-emb>value</th> <th id=th-emb>slew rate setting</th> <th id=th-emb>actual slew rate<br />(5mV resolution)</th> </tr><tr> <td id=td-emb> 0</td> <td id=td-emb>10 mV/us</td> <td id=td-emb> 11.4 mV/us </td> </tr><tr> <td id=td-emb> 1</td> <td id=td-emb>15 mV/us</td> <td id=td-emb>17 mV/us</td> </tr><tr> <td id=td-emb> 2</td> <td id=td-emb>20 mV/us</td> <td id=td-emb>22 mV/us</td> </tr><tr> <td id=td-emb> 3</td> <td id=td-emb>25 mV/us</td> <td id=td-emb>27 mV/us</td> </tr><tr> <td id=td-emb> 4</td> <td id=td-emb>30 mV/us</td> <td id=td-emb>35 mV/us</td> </tr><tr> <td id=td-emb> 5</td> <td id=td-emb>35 mV/us</td> <td id=td-emb>40 mV/us</td> </tr><tr> <td id=td-emb> 6</td> <td id=td-emb>40 mV/us</td> <td id=td-emb>40 mV/us</td> </tr><tr> <td id=td-emb> 7</td> <td id=td-emb>45 mV/us</td> <td id=td-emb>48 mV/us</td> </tr><tr> <td id=td-emb> 8</td> <td id=td-emb>50 mV/us</td> <td id=td-emb>48 mV/us</td> </tr><tr> <td id=td-emb> 9</td> <td id=td-emb>55 mV/us</td> <td id=td-emb>60 mV/us</td> </tr><tr> <td id=td-emb>10</td> <td id=td-emb>60 mV/us</td> <td id=td-emb>60 mV/us</td> </tr><tr> <td id=td-emb>11</td> <td id=td-emb>65 mV/us</td> <td id=td-emb>60 mV/us</td> </tr><tr> <td id=td-emb>12</td> <td id=td-emb>70 mV/us</td> <td id=td-emb>80 mV/us</td> </tr><tr> <td id=td-emb>13</td> <td id=td-emb>80 mV/us</td> <td id=td-emb>80 mV/us</td> </tr><tr> <td id=td-emb>14</td> <td id=td-emb>85 mV/us</td> <td id=td-emb>80 mV/us</td> </tr><tr> <td id=td-emb>15</td> <td id=td-emb>95 mV/us</td> <td id=td-emb>80 mV/us</td> </tr></table>"}, _
{"Common", "SVID VR12.5", "vr125_mode", "vr125_mode", "83", "7", "1", "Mode selection."}, _
{"Common", "SVID VR13", "Enable IMVP8 Mode", "imvp8_mode", "83", "4", "1", "Mode selection."}, _
{"Common", "SVID VR13", "vr13_mode", "vr13_mode", "83", "5", "1", "Mode selection."}, _
{"Common", "Toff", "toff_delay_high", "toff_delay_high", "5E", "0", "8", "The high 8 bits from the toff_delay pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Toff", "toff_delay_low", "toff_delay_low", "5F", "0", "8", "The low 8 bits from the toff_delay pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Toff", "toff_fall_high", "toff_fall_high", "60", "0", "8", "The high 8 bits from the toff_fall pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Toff", "toff_fall_low", "toff_fall_low", "61", "0", "8", "The low 8 bits from the toff_fall pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Ton", "ton_delay_high", "ton_delay_high", "57", "0", "8", "The high 8 bits from the ton_delay pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Ton", "ton_delay_low", "ton_delay_low", "58", "0", "8", "The low 8 bits from the ton_delay pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Ton", "ton_rise_high", "ton_rise_high", "59", "0", "8", "The high 8 bits from the ton_rais pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Ton", "ton_rise_low", "ton_rise_low", "5A", "0", "8", "The low 8 bits from the ton_rais pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Ton", "ton_max_fault_limit_high", "ton_max_fault_limit_high", "5B", "0", "8", "The high 8 bits from the ton_max_fault_limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Ton", "ton_max_fault_limit_low", "ton_max_fault_limit_low", "5C", "0", "8", "The low 8 bits from the ton_max_fault_limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Ton", "ton_max_fault_response", "ton_max_fault_response", "5D", "0", "8", "The ton_max_fault_response pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vin Off", "vin_off_high", "vin_off_high", "36", "0", "8", "The high 8 bits from the vin off pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vin Off", "vin_off_low", "vin_off_low", "37", "0", "8", "The low 8 bits from the vin off pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vin On", "vin_on_high", "vin_on_high", "34", "0", "8", "The high 8 bits from the vin on pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vin On", "vin_on_low", "vin_on_low", "35", "0", "8", "The low 8 bits from the vin on pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vin OV", "vin_ov_fault_limit_high", "vin_ov_fault_limit_high", "4E", "0", "8", "The high 8 bits from the vin ov fault limit pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vin OV", "vin_ov_fault_limit_low", "vin_ov_fault_limit_low", "4F", "0", "8", "The low 8 bits from the vin ov fault limit pmbus command. The description is according to the PMBus spec. "}, _
{"Common", "Vin OV", "vin_ov_fault_response", "vin_ov_fault_response", "50", "0", "8", "The vin ov fault response pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vout DAC Bandwith", "viddac_pole_rise_range", "viddac_pole_rise_range", "70", "0", "2", "Seperation between 1st and 2nd pole during DVID up. Values are 16, 32, 64, 128 for values 0,1,2,3 respectively. The 2 zeroes are centered between the poles."}, _
{"Common", "Vout DAC Bandwith", "viddac_pole_rise", "viddac_pole_rise", "70", "2", "6", "VID DAC2 filter 1st pole value for increasing VOUT. x=(8+viddac_pole[2:0])*2^(viddac_pole[5:3]-14). BW=12MHz*x/(pi*sqrt(4 - 4*x - x*x))."}, _
{"Common", "Vout DAC Bandwith", "viddac_pole_fall", "viddac_pole_fall", "71", "2", "6", "VID DAC2 filter bandwidth for decreasing VOUT. x=(8+viddac_pole[2:0])*2^(viddac_pole[5:3]-15). BW=12MHz*x/(pi*sqrt(4 - 4*x - x*x))."}, _
{"Common", "Vout High/Low", "vout_high", "vout_high", "24", "0", "8", "The high 8 bits of the new voltage in 1/256V resolution. "}, _
{"Common", "Vout High/Low", "vout_low", "vout_low", "25", "0", "8", "The low 8 bits of the new voltage in 1/256V resolution. "}, _
{"Common", "Vout Margin", "vout_margin_high_high", "vout_margin_high_high", "2A", "0", "8", "The high 8 bits of the vout margin_high voltage in 1/256V resolution. "}, _
{"Common", "Vout Margin", "vout_margin_high_low", "vout_margin_high_low", "2B", "0", "8", "The low 8 bits of the vout margin_high voltage in 1/256V resolution."}, _
{"Common", "Vout Margin", "vout_margin_low_high", "vout_margin_low_high", "2C", "0", "8", "The high 8 bits of the vout margin_low voltage in 1/256V resolution. "}, _
{"Common", "Vout Margin", "vout_margin_low_low", "vout_margin_low_low", "2D", "0", "8", "The low 8 bits of the vout margin_low voltage in 1/256V resolution "}, _
{"Common", "Vout Max", "vout_max_high", "vout_max_high", "28", "0", "8", "The high 8 bits of the vout max voltage in 1/256V resolution. "}, _
{"Common", "Vout Max", "vout_max_low", "vout_max_low", "29", "0", "8", "The low 8 bits of the vout max voltage in 1/256V resolution. "}, _
{"Common", "Vout Offset", "vout_offset", "vout_offset", "72", "0", "8", "Offset for VOUT and POUT reporting, and VOUT OV/UV detection. This value is subtracted from calculated VOUT. 2s complement with range [-128/256, 127/256] V."}, _
{"Common", "Vout Scale", "vout_scale_loop_high", "vout_scale_loop_high", "30", "0", "8", "The high 8 bits from the vout scale loop pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vout Scale", "vout_scale_loop_low", "vout_scale_loop_low", "31", "0", "8", "The low 8 bits from the vout scale loop pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vout Transition", "vout_transition_rate_high", "vout_transition_rate_high", "2E", "0", "8", "The high 8 bits from the vout transition rate pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vout Transition", "vout_transition_rate_low", "vout_transition_rate_low", "2F", "0", "8", "The low 8 bits from the vout transition rate pmbus command. The description is according to the PMBus spec."}, _
{"Common", "Vout Trim", "vout_trim_high", "vout_trim_high", "26", "0", "8", "The high 8 bits of the vout trim voltage in 1/256V resolution. "}, _
{"Common", "Vout Trim", "vout_trim_low", "vout_trim_low", "27", "0", "8", "The low 8 bits of the vout trim voltage in 1/256V resolution."}}
End Module
