''' <summary>
''' Holds the full register table for the parallel-VID variant: the PMBus command bytes, the
''' address, mode and alert mask fields, and the PVID settings. Because this is a Module, its field
''' is shared. There is one array for the whole program, and a change made to any element through
''' this public field is seen by every later reader. The two smaller tables in the other files
''' repeat a subset of these rows with the same addresses, offsets and widths. An edit to a shared
''' register here has to be repeated there, or the tables will disagree about the same bits.
''' </summary>
Module ManhattanPVIDR1FAERegisterComparator

    ''' <summary>
    ''' Lists the device's configurable fields as rows of eight strings, so a caller can find each
    ''' field by byte address, bit offset and bit width, and show its help text. Column 0 is the
    ''' group, which is "Common" in every row. Column 1 is a section label and column 2 a readable
    ''' label, which equals column 3 except in a few rows. Column 3 is the identifier that the
    ''' descriptions cite in em tags. Columns 4 to 6 hold the address, offset and width, and column
    ''' 7 the description. The module has no methods, so callers do all lookup, decoding and
    ''' comparison by indexing (row, column).
    ''' </summary>
    Public ManhattanPVIDR1FAERegComparator(,) As String = _
       {
        {"Common", "FCCM", "mfr_fccm", "mfr_fccm", "20", "0", "1", "Controlled by PMBus command <em>MFR_FCCM</em>. When set, Manhattan operates in CCM mode rather than diode emulation mode."}, _
        {"Common", "I2C/PMBus Address", "pmbus_address", "pmbus_address", "20", "1", "7", "The chip PMBus address. 0 - Disable. The recommended addresses (the only one allowed according to the spec) are 0x40-0x47 and 0x70-0x77."}, _
        {"Common", "I2C/PMBus Address", "I2C Disable Address Offset", "i2c_disable_addr_offset", "21", "0", "1", "An offset (set by an external resistor) is added to the values in both <em>i2c_address</em> and <em>pmbus_address</em> to determine the values of the I2C and PMBus device addresses. When this bit is set, the offset is ignored."}, _
        {"Common", "I2C/PMBus Address", "I2C Slave Address", "i2c_address", "21", "1", "7", "The chip I2C address. 0 - Disable. All other will be the I2C address that the VR will response to. The value should not be set to any I2C reserved address. "}, _
        {"Common", "Operation", "operation", "operation", "22", "0", "8", "The value of the OPERATION PMBus command."}, _
        {"Common", "Operation", "on_off_config", "on_off_config", "23", "0", "8", "The value of the ON_OFF_CONFIG PMBus command."}, _
        {"Common", "Vout High/Low", "vout_high", "vout_high", "24", "0", "8", "MSB of VOUT_COMMAND."}, _
        {"Common", "Vout High/Low", "vout_low", "vout_low", "25", "0", "8", "LSB of the VOUT_COMMAND PMBus command. Resolution is 1/256V [u8.8]."}, _
        {"Common", "Vout Trim", "vout_trim_high", "vout_trim_high", "26", "0", "8", "MSB of VOUT_TRIM."}, _
        {"Common", "Vout Trim", "vout_trim_low", "vout_trim_low", "27", "0", "8", "LSB of the VOUT_TRIM PMBus command. This is a 2's complement number that is applied to VOUT_COMMAND, VOUT_MARGIN_HIGH and VOUT_MARGIN_LOW. Resolution is 1/256V."}, _
        {"Common", "Vout Max", "vout_max_high", "vout_max_high", "28", "0", "8", "MSB of VOUT_MAX."}, _
        {"Common", "Vout Max", "vout_max_low", "vout_max_low", "29", "0", "8", "LSB of the VOUT_MAX PMBus command. Resolution is 1/256V [u8.8]."}, _
        {"Common", "Vout Margin", "vout_margin_high_high", "vout_margin_high_high", "2A", "0", "8", "MSB of VOUT_MARGIN_HIGH."}, _
        {"Common", "Vout Margin", "vout_margin_high_low", "vout_margin_high_low", "2B", "0", "8", "LSB of the VOUT_MARGIN_HIGH PMBus command. Resolution is 1/256V [u8.8]."}, _
        {"Common", "Vout Margin", "vout_margin_low_high", "vout_margin_low_high", "2C", "0", "8", "MSB of VOUT_MARGIN_LOW."}, _
        {"Common", "Vout Margin", "vout_margin_low_low", "vout_margin_low_low", "2D", "0", "8", "LSB of the VOUT_MARGIN_LOW PMBus command. Resolution is 1/256V [u8.8]."}, _
        {"Common", "Vout Transition", "vout_transition_rate_high", "vout_transition_rate_high", "2E", "0", "8", "MSB of VOUT_TRANSITION_RATE."}, _
        {"Common", "Vout Transition", "vout_transition_rate_low", "vout_transition_rate_low", "2F", "0", "8", "LSB of the VOUT_TRANSITION_RATE PMBus command."}, _
        {"Common", "Vout Scale", "vout_scale_loop_high", "vout_scale_loop_high", "30", "0", "8", "MSB of VOUT_SCALE_LOOP. <em>This register is fixed at 0xE8 and cannot be modified.</em>"}, _
        {"Common", "Vout Scale", "vout_scale_loop_low", "vout_scale_loop_low", "31", "0", "8", "LSB of the VOUT_SCALE_LOOP PMBus command. [u5.3]."}, _
        {"Common", "FSW", "frequency_switch_high", "frequency_switch_high", "32", "0", "8", "MSB of FREQUENCY SWITCH."}, _
        {"Common", "FSW", "frequency_switch_low", "frequency_switch_low", "33", "0", "8", "LSB of the FREQUENCY_SWITCH PMBus command. Manhattan supports frequencies from 150 KHz to 2 MHz. Resolution is [u10.0] or [u9.-1]. "}, _
        {"Common", "Vin On", "vin_on_high", "vin_on_high", "34", "0", "8", "MSB of VIN_ON. <em>This register is fixed at 0xF8 and cannot be modified.</em>"}, _
        {"Common", "Vin On", "vin_on_low", "vin_on_low", "35", "0", "8", "LSB of the VIN_ON PMBus command. Sets the VIN threshold above which the VR will regulate. Range: 0 - 32 V, resolution: 1/2 volt [u7.1]."}, _
        {"Common", "Vin Off", "vin_off_high", "vin_off_high", "36", "0", "8", "MSB of VIN_OFF. <em>This register is fixed at 0xF8 and cannot be modified.</em>"}, _
        {"Common", "Vin Off", "vin_off_low", "vin_off_low", "37", "0", "8", "LSB of the VIN_OFF PMBus command. Sets the VIN threshold below which the VR will cease to regulate. Range: 0 - 32 V, resolution: 1/2 volt. [u7.1]."}, _
        {"Common", "Iout Calibration", "iout_cal_offset_high", "iout_cal_offset_high", "38", "0", "8", "MSB of IOUT_CAL_OFFSET."}, _
        {"Common", "Iout Calibration", "iout_cal_offset_low", "iout_cal_offset_low", "39", "0", "8", "LSB of the IOUT_CAL_OFFSET PMBus command. Resolution [s9.1]."}, _
        {"Common", "Faults Vout - OV", "vout_ov_fault_limit_high", "vout_ov_fault_limit_high", "3A", "0", "8", "MSB of VOUT_OV_FAULT_LIMIT."}, _
        {"Common", "Faults Vout - OV", "vout_ov_fault_limit_low", "vout_ov_fault_limit_low", "3B", "0", "8", "LSB of the VOUT_OV_FAULT_LIMIT PMBus command. Resolution [u8.8]."}, _
        {"Common", "Faults Vout - OV", "vout_ov_fault_response", "vout_ov_fault_response", "3C", "0", "8", "The VOUT_OV_FAULT_RESPONSE PMBus command."}, _
        {"Common", "Faults Vout - OV", "vout_ov_warn_limit_high", "vout_ov_warn_limit_high", "3D", "0", "8", "MSB of VOUT_OV_WARN_LIMIT."}, _
        {"Common", "Faults Vout - OV", "vout_ov_warn_limit_low", "vout_ov_warn_limit_low", "3E", "0", "8", "LSB of the VOUT_OV_WARN_LIMIT PMBus command. Resolution [u8.8]."}, _
        {"Common", "Faults Vout - UV", "vout_uv_warn_limit_high", "vout_uv_warn_limit_high", "3F", "0", "8", "MSB of VOUT_UV_FAULT_LIMIT."}, _
        {"Common", "Faults Vout - UV", "vout_uv_warn_limit_low", "vout_uv_warn_limit_low", "40", "0", "8", "LSB of the VOUT_UV_FAULT_LIMIT PMBus command. Resolution [u8.8]."}, _
        {"Common", "Faults Vout - UV", "vout_uv_fault_limit_high", "vout_uv_fault_limit_high", "41", "0", "8", "MSB of VOUT_UV_FAULT_LIMIT."}, _
        {"Common", "Faults Vout - UV", "vout_uv_fault_limit_low", "vout_uv_fault_limit_low", "42", "0", "8", "LSB of the VOUT_UV_FAULT_LIMIT PMBus command. Resolution [u8.8]."}, _
        {"Common", "Faults Vout - UV", "vout_uv_fault_response", "vout_uv_fault_response", "43", "0", "8", "The VOUT_UV_FAULT_RESPONSE pmbus command."}, _
        {"Common", "Faults Iout", "iout_oc_fault_limit_high", "iout_oc_fault_limit_high", "44", "0", "8", "MSB of IOUT_OC_FAULT_LIMIT. <em>This register is fixed at 0xF8 and cannot be modified.</em>"}, _
        {"Common", "Faults Iout", "iout_oc_fault_limit_low", "iout_oc_fault_limit_low", "45", "0", "8", "LSB of the IOUT_OC_FAULT_LIMIT PMBus command. [u7.1]."}, _
        {"Common", "Faults Iout", "iout_oc_fault_response", "iout_oc_fault_response", "46", "0", "8", "The IOUT_OC_FAULT_RESPONSE PMBus command."}, _
        {"Common", "Faults Iout", "iout_oc_warn_limit_high", "iout_oc_warn_limit_high", "47", "0", "8", "MSB of IOUT_OC_WARN_LIMIT. <em>This register is fixed at 0xF8 and cannot be modified.</em>"}, _
        {"Common", "Faults Iout", "iout_oc_warn_limit_low", "iout_oc_warn_limit_low", "48", "0", "8", "LSB of the IOUT_OC_WARN_LIMIT PMBus command. [u7.1]."}, _
        {"Common", "Faults OTP", "ot_fault_limit_high", "ot_fault_limit_high", "49", "0", "8", " MSB of OT_FAULT. <em>This register is fixed at 0x00 and cannot be modified.</em>"}, _
        {"Common", "Faults OTP", "ot_fault_limit_low", "ot_fault_limit_low", "4A", "0", "8", "LSB of the OT_FAULT_LIMIT PMBus command. Resolution [u8.8]."}, _
        {"Common", "Faults OTP", "ot_fault_response", "ot_fault_response", "4B", "0", "8", "The ot fault response pmbus command."}, _
        {"Common", "Faults OTP", "ot_warn_limit_high", "ot_warn_limit_high", "4C", "0", "8", "MSB of OT_WARN_LIMIT. <em>This register is fixed at 0x00 and cannot be modified.</em>"}, _
        {"Common", "Faults OTP", "ot_warn_limit_low", "ot_warn_limit_low", "4D", "0", "8", "LSB of the OT_WARN_LIMIT PMBus command. Resolution [u8.8]."}, _
        {"Common", "Vin OV", "vin_ov_fault_limit_high", "vin_ov_fault_limit_high", "4E", "0", "8", "MSB of VIN_OV_FAULT_LIMIT."}, _
        {"Common", "Vin OV", "vin_ov_fault_limit_low", "vin_ov_fault_limit_low", "4F", "0", "8", "LSB of the VIN_OV_FAULT_LIMIT pmbus command. Resolution [u8.8]."}, _
        {"Common", "Vin OV", "vin_ov_fault_response", "vin_ov_fault_response", "50", "0", "8", "The VIN_OV_FAULT_RESPONSE PMBus command."}, _
        {"Common", "Faults Vin", "vin_uv_warn_limit_high", "vin_uv_warn_limit_high", "51", "0", "8", "MSB of VIN_UV_WARN_LIMIT. <em>This register is fixed at 0xF8 and cannot be modified.</em>"}, _
        {"Common", "Faults Vin", "vin_uv_warn_limit_low", "vin_uv_warn_limit_low", "52", "0", "8", "LSB of the VIN_UV_WARN_LIMIT PMBus command. [u7.1]."}, _
        {"Common", "Power Good", "power_good_on_high", "power_good_on_high", "53", "0", "8", "MSB of POWER_GOOD_ON."}, _
        {"Common", "Power Good", "power_good_on_low", "power_good_on_low", "54", "0", "8", "LSB of the POWER_GOOD_ON PMBus command. Resolution [u8.8]."}, _
        {"Common", "Power Good", "power_good_off_high", "power_good_off_high", "55", "0", "8", "MSB of POWER_GOOD_OFF."}, _
        {"Common", "Power Good", "power_good_off_low", "power_good_off_low", "56", "0", "8", "LSB of the POWER_GOOD_OFF PMBus command. Resolution [u8.8]."}, _
        {"Common", "Ton", "ton_delay_high", "ton_delay_high", "57", "0", "8", "MSB of TON_DELAY. <em>This register is fixed at 0x00 and cannot be modified.</em>"}, _
        {"Common", "Ton", "ton_delay_low", "ton_delay_low", "58", "0", "8", "LSB of the TON_DELAY PMBus command. Resolution [u8.0]"}, _
        {"Common", "Ton", "ton_rise_high", "ton_rise_high", "59", "0", "8", "MSB of TON_RISE. <em>This register is fixed at 0x00 and cannot be modified.</em>"}, _
        {"Common", "Ton", "ton_rise_low", "ton_rise_low", "5A", "0", "8", "LSB of the TON_RISE PMBus command. Resolution [u8.0]."}, _
        {"Common", "Ton", "ton_max_fault_limit_high", "ton_max_fault_limit_high", "5B", "0", "8", "MSB of TON_MAX_FAULT_LIMIT. <em>This register is fixed at 0x00 and cannot be modified.</em>"}, _
        {"Common", "Ton", "ton_max_fault_limit_low", "ton_max_fault_limit_low", "5C", "0", "8", "LSB of the TON_MAX_FAULT_LIMIT PMBus command. Resolution [u8.0]."}, _
        {"Common", "Ton", "ton_max_fault_response", "ton_max_fault_response", "5D", "0", "8", "The ton_max_fault_response pmbus command."}, _
        {"Common", "Toff", "toff_delay_high", "toff_delay_high", "5E", "0", "8", "MSB of TOFF_DELAY. <em>This register is fixed at 0x00 and cannot be modified.</em>"}, _
        {"Common", "Toff", "toff_delay_low", "toff_delay_low", "5F", "0", "8", "LSB of the TOFF_DELAY PMBus command. [u8.0]"}, _
        {"Common", "Toff", "toff_fall_high", "toff_fall_high", "60", "0", "8", "MSB of TOFF_FALL. <em>This register is fixed at 0x00 and cannot be modified.</em>"}, _
        {"Common", "Toff", "toff_fall_low", "toff_fall_low", "61", "0", "8", "LSB of the TOFF_FALL PMBus command. [u8.0]"}, _
        {"Common", "Inventory", "mfr_tpgdly_high", "mfr_tpgdly_high", "62", "0", "8", "MSB of MFR_TPGDLY. <em>This register is fixed at 0x00 and cannot be modified.</em>"}, _
        {"Common", "Inventory", "mfr_tpgdly_low", "mfr_tpgdly_low", "63", "0", "8", "LSB of the MFR_TPGDLY PMBus command. [u8.0]"}, _
        {"Common", "Inventory", "mfr_id_byte0", "mfr_id_byte0", "64", "0", "8", "LSB of the MFR_ID PMBus command. The default value is the letter I in ASCII."}, _
        {"Common", "Inventory", "mfr_id_byte1", "mfr_id_byte1", "65", "0", "8", "MSB of the MFR_ID PMBus command. The default value is the letter R in ASCII."}, _
        {"Common", "Mask", "mask_cml_status", "mask_cml_status", "66", "0", "8", "This mask the alert for CML faults.                    "}, _
        {"Common", "Mask", "mask_input_status", "mask_input_status", "67", "0", "8", "This mask the alert for input faults."}, _
        {"Common", "Mask", "mask_iout_status", "mask_iout_status", "68", "0", "8", "This mask the alert for iout faults.     "}, _
        {"Common", "Mask", "mask_temp_status", "mask_temp_status", "69", "0", "8", "This mask the alert for temp faults.     "}, _
        {"Common", "Mask", "mask_vout_status", "mask_vout_status", "6A", "0", "8", "This mask the alert for vout faults.  "}, _
        {"Common", "Inventory", "mfr_model_byte0", "mfr_model_byte0", "6B", "0", "8", "PMBus command MFR_MODEL[7:0]. If all 3 bytes of this command are zero, reading the command will return the value in <em>product_id_otp</em>."}, _
        {"Common", "Inventory", "mfr_model_byte1", "mfr_model_byte1", "6C", "0", "8", "MFR_MODEL[15:8]."}, _
        {"Common", "Inventory", "mfr_model_byte2", "mfr_model_byte2", "6D", "0", "8", "MFR_MODEL[23:16]."}, _
        {"Common", "Inventory", "mfr_revision_byte0", "mfr_revision_byte0", "6E", "0", "8", "PMBus command MFR_REVISION[7:0]. If all 3 bytes of this command are zero, reading the command will return the silicon revision.     "}, _
        {"Common", "Inventory", "mfr_revision_byte1", "mfr_revision_byte1", "6F", "0", "8", "MFR_REVISION[15:8]."}, _
        {"Common", "Inventory", "mfr_revision_byte2", "mfr_revision_byte2", "70", "0", "8", "MFR_REVISION[23:16]."}, _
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
        {"Common", "PVID", "pvid_vrdy_control", "pvid_vrdy_control", "80", "1", "1", "Select when VRDY is asserted in PVID mode. 0= VRDY asserts when VOUT reaches Vboot, 1= VRDY asserts when VOUT reaches the selected PVID value."}, _
        {"Common", "PVID", "pvid_ignore_vboot", "pvid_ignore_vboot", "82", "0", "1", "In PVID mode, this bit determines whether we ramp to the value in register <em>svid_vboot</em> (0), or ramp to the register selected by the PVID input pins (1). <em>Note that the VR won't start if this bit is 0 and the Vboot value is 0.</em>"}
        }


End Module
