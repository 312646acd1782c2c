''' <summary>
''' Holds a single public, module-wide table describing the register fields of a device that a
''' register designer can show and edit. Each row is an array of strings in a fixed column order:
''' section, group, display label, field name, address, bit offset, bit width and a free-text
''' description. Sections cover a "Common" block, four loop blocks "Loop0" to "Loop3" and an "LDO"
''' block. Each loop block repeats the same field names at addresses shifted by 1024 per loop, for
''' example iin_offset at 1056, 2080, 3104 and 4128. Any code reading the table has to parse the
''' numeric columns from strings.
''' </summary>
Module RockyRegisterDesigner
    ''' <summary>
    ''' Several rows share one even address with non-overlapping bit ranges, and in every row offset
    ''' plus width stays within 16. For example, address 34 packs i2c_high_speed_mode at bit 0 and
    ''' telemetry_bw at bits 7 to 9. Writing telemetry_bw = 4 places 4 &lt;&lt; 7 = 512 into that
    ''' word, and the other fields' bits must be kept. Field names repeat across the loop sections,
    ''' so a lookup needs both the section and the name. Descriptions ending in a braced list give
    ''' label=&gt;code pairs for that field, such as '15.57hz'=&gt;4.
    ''' </summary>
    Public RockyRegDesigner(,) As String = { _
    {"Common", "Current Sense", "External Current Sense Scale", "ecs_scale", "52", "0", "8", "Scale factor trim to convert ADC output code to output current in Amps (external current sense). Q = 2^-10."}, _
    {"Common", "Driver", "l0_internal_driver", "l0_internal_driver", "36", "0", "1", "Choose internal/external driver. {external_driver=>0, internal_driver=>1,}"}, _
    {"Common", "External Clock Sync", "Sync Enable", "usr_sync_enable", "38", "4", "1", "1=enable sync. trailing_edge_mod needs to 1 for sync to work; 0=disable sync. When sync is disabled, the in_range signal to the PLL is 0."}, _
    {"Common", "Faults - Vcc", "vcc_uv_en", "vcc_uv_en", "38", "7", "1", "Enable VCC undervoltage fault protection. The threshold is set by register vcc_uv_th."}, _
    {"Common", "Faults - Vdriver", "vdrv_uv_en", "vdrv_uv_en", "38", "6", "1", "Enable Vdrive undervoltage fault protection. The threshold is set by register vcc_uv_th."}, _
    {"Common", "Faults Enable", "global_fault_en", "global_fault_en", "34", "4", "1", "When set, any fault that causes one output to shut down will cause all outputs to shut down."}, _
    {"Common", "Faults OVP", "OVP FET Release", "vcpu_high_release_en", "38", "5", "1", "Enable the release of the low-side FETs if the output voltage is below 0.5V after a VCPU high fault. {'dont release'=>0, 'release'=>1}"}, _
    {"Common", "GPR", "gpr_customer", "gpr_customer", "50", "0", "16", "General purpose register for customer use."}, _
    {"Common", "I2C/PMBus", "External Address Offset", "i2c_take_addr_from_ext", "32", "0", "1", "0= the I2C device address is taken directly from the NVM. 1= the address is set by the NVM value plus an offset determined by an external resistor. {nvm_plus_ext_resistor=>1, nvm_only=>0, }"}, _
    {"Common", "I2C/PMBus", "i2c_device_addr", "i2c_device_addr", "32", "1", "7", "Sets the I2C device address. If set to 0, the I2C interface is effectively disabled. In test mode, the chip also accepts a default value of 0x14. Locked by register i2c_pmb_addr_lock. Reserved I2C addresses: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)."}, _
    {"Common", "I2C/PMBus", "i2c_add_data_delay", "i2c_add_data_delay", "32", "8", "1", "If set to 1, the transmit side will have a hold time of 300ns/30ns minimum."}, _
    {"Common", "I2C/PMBus", "pmb_device_addr", "pmb_device_addr", "32", "9", "7", "Sets the PMBus device address. If set to 0, the PMBus interface is effectively disabled."}, _
    {"Common", "I2C/PMBus", "I2C Speed", "i2c_high_speed_mode", "34", "0", "1", "Enable working with hold time in I2C High Speed mode. {normal_and_fast=>0, high_speed=>1, }"}, _
    {"Common", "I2C/PMBus", "pmb_timeout_disable", "pmb_timeout_disable", "42", "0", "1", "Debug only. 1=disable timeout on PMBus."}, _
    {"Common", "I2C/PMBus", "pmb_salert_disable", "pmb_salert_disable", "42", "1", "1", "Disable the SALERT pin. {'SALERT not supported'=>1, 'SALERT is supported'=>0}"}, _
    {"Common", "I2C/PMBus", "pmb_pec_mode", "pmb_pec_mode", "42", "2", "2", "PMBus PEC mode. In mode 0 (automatic mode), the logic sinks/sources a PEC byte if the bus master strobes an extra byte following a normal transfer. In mode 1 (PEC Off), inclusion of a PEC byte will cause a CML error (Other Communication Fault). In mode 2 (PEC On), omission of a PEC byte will cause a CML error (Other Communication Fault). {automatic_pec=>0, pec_off=>1, pec_always_on=>2,}"}, _
    {"Common", "I2C/PMBus", "pmb_mfr_revision", "pmb_mfr_revision", "42", "4", "12", "Manufacturer revision."}, _
    {"Common", "I2C/PMBus", "pmb_mfr_id", "pmb_mfr_id", "44", "0", "16", "The 16-bit ASCII code for the manufacturers ID. ASCII='IXLAVO', hex=0x4952, decimal=18770."}, _
    {"Common", "I2C/PMBus", "pmb_mfr_date", "pmb_mfr_date", "46", "0", "16", "Manufacturer date byte1."}, _
    {"Common", "I2C/PMBus", "pmb_mfr_model", "pmb_mfr_model", "48", "0", "16", "Manufacturer model."}, _
    {"Common", "I2C/PMBus", "i2c_pmb_addr_lock", "i2c_pmb_addr_lock", "134", "14", "1", "This bit prevents write access to the I2C and PMBus device address registers in regmap_common."}, _
    {"Common", "Internal Regulator", "d2a_irs_disable_internal_regulator", "d2a_irs_disable_internal_regulator", "38", "2", "1", "Disable the internal 5V regulaor."}, _
    {"Common", "LDO", "ldo_iin_bias_current", "ldo_iin_bias_current", "36", "2", "6", "Input bias current for the LDO."}, _
    {"Common", "Pin Mode", "pad_input_thresh_sel_for_enable_pins", "pad_input_thresh_sel_for_enable_pins", "34", "1", "1", "Sets the input threshold level (0= TTL, 1= VTT) for the following signals: the 5 ENABLE pins and SLEEP_N. {'ttl levels'=>0, 'vtt levels'=>1}"}, _
    {"Common", "Pin Mode", "pad_input_thresh_sel", "pad_input_thresh_sel", "34", "2", "1", "Sets the input threshold level for the input pins to either TTL (0) or VTT (1) levels.  { choose_ttl_levels=>0, choose_vtt_levels=>1, }"}, _
    {"Common", "Power On Reset", "por_standby_mode_en", "por_standby_mode_en", "34", "5", "1", "This bit prepares the Power-On Reset circuit for standby mode. The arming clock runs when this bit is asserted."}, _
    {"Common", "Power On Reset", "por_sleep_mode_en", "por_sleep_mode_en", "34", "6", "1", "This bit prepares the Power-On Reset circuit to act on the SLEEP input pin. The arming clock runs when this bit is asserted."}, _
    {"Common", "PWM - Driver Pulse Width", "int_dr_min_pw", "int_dr_min_pw", "34", "10", "3", "The minimum pulse width for internal driver pwm signal = int_dr_min_pw*10 ns."}, _
    {"Common", "PWM - Driver Pulse Width", "ext_dr_min_pw", "ext_dr_min_pw", "34", "13", "3", "The minimum pulse width for external driver pwm signal = ext_dr_min_pw*10 ns."}, _
    {"Common", "Security", "Write Protect Mode", "write_protect_mode", "38", "8", "2", "This field specifies the mechanism by which write protection is enabled."}, _
    {"Common", "Security", "Read Protect Mode", "read_protect_mode", "38", "10", "2", "This field specifies the mechanism by which read protection is enabled."}, _
    {"Common", "Security", "Write Protect Section", "write_protect_section", "38", "12", "2", "Choose the REGMAP section to be write protected. Writes to protected registers will be silently ignored."}, _
    {"Common", "Security", "Read Protect Section", "read_protect_section", "38", "14", "2", "Choose the REGMAP section to be read protected. Reads from protected registers will return 0xFF."}, _
    {"Common", "Security", "usr_password", "usr_password", "40", "0", "16", "A 16 bit password that provides write and read protection for the regmap section specified by the write_protect_section and read_protect_section registers. This password may be ignored if write_protect_mode or read_protect_mode are programmed to ignore this password. This register resets to zero, which is the default password. Once the password is set, the registers cannot be modified unless trim_try_password is set to the same value."}, _
    {"Common", "Security", "usr_try_password", "usr_try_password", "136", "0", "16", "The value in this register must match the value in usr_password, lest the read and write protection mechanisms will be enabled. The password may be ignored according to thewrite_protect_mode and read_protect_mode registers. The user password will be locked after 4 failed attempts to set the correct password."}, _
    {"Common", "Security", "trim_try_password", "trim_try_password", "138", "0", "16", "The value in this register must match the value in trim_password, lest the read and write protection mechanisms will be enabled. The password may be ignored according to thewrite_protect_mode and read_protect_mode registers. The trim password will be locked after 4 failed attempts to set the correct password."}, _
    {"Common", "System - C&D Combined", "combine_outputs_c_d", "combine_outputs_c_d", "34", "3", "1", "Set this bit to combine switchers C and D as a single output."}, _
    {"Common", "System - Telemetry", "Telemetry Bandwidth", "telemetry_bw", "34", "7", "3", "Telemetry bandwidth for input and output currents, input and output voltages, and temperatures. {'0.97hz'=>0, '1.94hz'=>1, '3.88hz'=>2, '7.78hz'=>3, '15.57hz'=>4, '31.2hz'=>5, '62.66hz'=>6, '126.34hz'=>7}"}, _
    {"Loop0", "Current Sense", "External Current Sense Gain", "d2a_ecs_gain", "1064", "1", "3", "Controls the External Current Sense gain for each loop. { '10'=>0, '20'=>1, '30'=>2, '40'=>3, '50'=>4, 'reserved'=>5, 'reserved'=>6, 'reserved'=>7}"}, _
    {"Loop0", "DAC Resolution", "dac_resolution", "dac_resolution", "1062", "0", "1", "Set the VDAC resolution to either 5mV (0) or 6.25mV (1).  {'5mV'=>0, '6.25mV'=>1}"}, _
    {"Loop0", "Diode Emulation", "diode_emu_thresh", "diode_emu_thresh", "1062", "1", "3", "Error threshold to start a pulse during diode emulation for loop 1. The resolution is 3mv."}, _
    {"Loop0", "Diode Emulation", "diode_emu_pw", "diode_emu_pw", "1062", "4", "4", "Fixed pulse width 'on' time during diode emulation for loop 1. n_de_pw = diode_emu_pw+6. on time = (4+n_de_pw[1:0] x 2^(n_de_pw[3:2])*sqrt(Vout)/Vin * 160 ns."}, _
    {"Loop0", "Diode Emulation", "inductor_ni_thresh", "inductor_ni_thresh", "1062", "10", "6", "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution=1/4 A for external driver, 1/32 A for internal driver."}, _
    {"Loop0", "Fault - Clear", "clear_sticky_codes", "clear_sticky_codes", "1138", "15", "1", "Writing a 1 to this register clears the fail_code_sticky and fail_code_nonstick registers. This bit is self-clearing."}, _
    {"Loop0", "Fault - OVP", "fixed_ovp_thresh", "fixed_ovp_thresh", "1062", "9", "1", "Sets the fixed Over-Voltage protection (Fixed-OVP) threshold. 0= 1.375V, 1= 2.75V. { '2.75V'=>1, '1.375V'=>0, }"}, _
    {"Loop0", "Fault - Vin", "vin_uvp_en", "vin_uvp_en", "1062", "8", "1", "Enable Vin undervoltage fault protection."}, _
    {"Loop0", "Manual VID", "vid_direct", "vid_direct", "1136", "7", "9", "This register specifies the target VID DAC code when vid_direct_en is asserted."}, _
    {"Loop0", "Offset", "iin_offset", "iin_offset", "1056", "0", "8", "A fixed offset to adjust the estimated input current. This is a fixed component of the adjustment. Always positive Q = 1/64 A (external driver) or 1/512 (internal driver). rst:0000"}, _
    {"Loop0", "Offset", "dutyc_adj", "dutyc_adj", "1064", "8", "4", "This register is used to adjust(reduce) the measured dutycycle for loop 2 to compensate for a non ideal driver. Unit 1/256 (or ~0.4%). Only changes input current calculation."}, _
    {"Loop0", "PID", "kp", "kp", "1058", "2", "6", "Single-phase proportional coefficient. Value = (4+loop_1_kp[1:0]) * 2^(loop_1_kp[5:2]-9)."}, _
    {"Loop0", "PID", "ki", "ki", "1058", "10", "6", "Single-phase integration coefficient. Value = (4+loop_1_ki[1:0]) * 2^(loop_1_ki[5:2]-21)."}, _
    {"Loop0", "PID", "kpole1", "kpole1", "1060", "8", "4", "Single-phase pole1 coefficient. Bandwidth ~ (kpole1+1)*120.5 KHz. All 1s bypasses the pole."}, _
    {"Loop0", "Power Saving", "de_off_time_adj", "de_off_time_adj", "1064", "12", "4", "Reduction in the diode emulation off time, to adjust for some drivers. Q=62.5 ns"}, _
    {"Loop0", "PWM", "number_in_group", "number_in_group", "1056", "8", "4", "group population. Used in Sync function."}, _
    {"Loop0", "PWM", "interleave_order", "interleave_order", "1056", "12", "4", "interleave order. Used in Sync function."}, _
    {"Loop1", "Current Sense", "External Current Sense Gain", "d2a_ecs_gain", "2088", "1", "3", "Controls the External Current Sense gain for each loop. { '10'=>0, '20'=>1, '30'=>2, '40'=>3, '50'=>4, 'reserved'=>5, 'reserved'=>6, 'reserved'=>7}"}, _
    {"Loop1", "DAC Resolution", "dac_resolution", "dac_resolution", "2086", "0", "1", "Set the VDAC resolution to either 5mV (0) or 6.25mV (1).  {'5mV'=>0, '6.25mV'=>1}"}, _
    {"Loop1", "Diode Emulation", "diode_emu_thresh", "diode_emu_thresh", "2086", "1", "3", "Error threshold to start a pulse during diode emulation for loop 1. The resolution is 3mv."}, _
    {"Loop1", "Diode Emulation", "diode_emu_pw", "diode_emu_pw", "2086", "4", "4", "Fixed pulse width 'on' time during diode emulation for loop 1. n_de_pw = diode_emu_pw+6. on time = (4+n_de_pw[1:0] x 2^(n_de_pw[3:2])*sqrt(Vout)/Vin * 160 ns."}, _
    {"Loop1", "Diode Emulation", "inductor_ni_thresh", "inductor_ni_thresh", "2086", "10", "6", "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution=1/4 A for external driver, 1/32 A for internal driver."}, _
    {"Loop1", "Fault - Clear", "clear_sticky_codes", "clear_sticky_codes", "2162", "15", "1", "Writing a 1 to this register clears the fail_code_sticky and fail_code_nonstick registers. This bit is self-clearing."}, _
    {"Loop1", "Fault - OVP", "fixed_ovp_thresh", "fixed_ovp_thresh", "2086", "9", "1", "Sets the fixed Over-Voltage protection (Fixed-OVP) threshold. 0= 1.375V, 1= 2.75V. { '2.75V'=>1, '1.375V'=>0, }"}, _
    {"Loop1", "Fault - Vin", "vin_uvp_en", "vin_uvp_en", "2086", "8", "1", "Enable Vin undervoltage fault protection."}, _
    {"Loop1", "Manual VID", "vid_direct", "vid_direct", "2160", "7", "9", "This register specifies the target VID DAC code when vid_direct_en is asserted."}, _
    {"Loop1", "Offset", "iin_offset", "iin_offset", "2080", "0", "8", "A fixed offset to adjust the estimated input current. This is a fixed component of the adjustment. Always positive Q = 1/64 A (external driver) or 1/512 (internal driver). rst:0000"}, _
    {"Loop1", "Offset", "dutyc_adj", "dutyc_adj", "2088", "8", "4", "This register is used to adjust(reduce) the measured dutycycle for loop 2 to compensate for a non ideal driver. Unit 1/256 (or ~0.4%). Only changes input current calculation."}, _
    {"Loop1", "PID", "kp", "kp", "2082", "2", "6", "Single-phase proportional coefficient. Value = (4+loop_1_kp[1:0]) * 2^(loop_1_kp[5:2]-9)."}, _
    {"Loop1", "PID", "ki", "ki", "2082", "10", "6", "Single-phase integration coefficient. Value = (4+loop_1_ki[1:0]) * 2^(loop_1_ki[5:2]-21)."}, _
    {"Loop1", "PID", "kpole1", "kpole1", "2084", "8", "4", "Single-phase pole1 coefficient. Bandwidth ~ (kpole1+1)*120.5 KHz. All 1s bypasses the pole."}, _
    {"Loop1", "Power Saving", "de_off_time_adj", "de_off_time_adj", "2088", "12", "4", "Reduction in the diode emulation off time, to adjust for some drivers. Q=62.5 ns"}, _
    {"Loop1", "PWM", "number_in_group", "number_in_group", "2080", "8", "4", "group population. Used in Sync function."}, _
    {"Loop1", "PWM", "interleave_order", "interleave_order", "2080", "12", "4", "interleave order. Used in Sync function."}, _
    {"Loop2", "Current Sense", "External Current Sense Gain", "d2a_ecs_gain", "3112", "1", "3", "Controls the External Current Sense gain for each loop. { '10'=>0, '20'=>1, '30'=>2, '40'=>3, '50'=>4, 'reserved'=>5, 'reserved'=>6, 'reserved'=>7}"}, _
    {"Loop2", "DAC Resolution", "dac_resolution", "dac_resolution", "3110", "0", "1", "Set the VDAC resolution to either 5mV (0) or 6.25mV (1).  {'5mV'=>0, '6.25mV'=>1}"}, _
    {"Loop2", "Diode Emulation", "diode_emu_thresh", "diode_emu_thresh", "3110", "1", "3", "Error threshold to start a pulse during diode emulation for loop 1. The resolution is 3mv."}, _
    {"Loop2", "Diode Emulation", "diode_emu_pw", "diode_emu_pw", "3110", "4", "4", "Fixed pulse width 'on' time during diode emulation for loop 1. n_de_pw = diode_emu_pw+6. on time = (4+n_de_pw[1:0] x 2^(n_de_pw[3:2])*sqrt(Vout)/Vin * 160 ns."}, _
    {"Loop2", "Diode Emulation", "inductor_ni_thresh", "inductor_ni_thresh", "3110", "10", "6", "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution=1/4 A for external driver, 1/32 A for internal driver."}, _
    {"Loop2", "Fault - Clear", "clear_sticky_codes", "clear_sticky_codes", "3186", "15", "1", "Writing a 1 to this register clears the fail_code_sticky and fail_code_nonstick registers. This bit is self-clearing."}, _
    {"Loop2", "Fault - OVP", "fixed_ovp_thresh", "fixed_ovp_thresh", "3110", "9", "1", "Sets the fixed Over-Voltage protection (Fixed-OVP) threshold. 0= 1.375V, 1= 2.75V. { '2.75V'=>1, '1.375V'=>0, }"}, _
    {"Loop2", "Fault - Vin", "vin_uvp_en", "vin_uvp_en", "3110", "8", "1", "Enable Vin undervoltage fault protection."}, _
    {"Loop2", "Manual VID", "vid_direct", "vid_direct", "3184", "7", "9", "This register specifies the target VID DAC code when vid_direct_en is asserted."}, _
    {"Loop2", "Offset", "iin_offset", "iin_offset", "3104", "0", "8", "A fixed offset to adjust the estimated input current. This is a fixed component of the adjustment. Always positive Q = 1/64 A (external driver) or 1/512 (internal driver). rst:0000"}, _
    {"Loop2", "Offset", "dutyc_adj", "dutyc_adj", "3112", "8", "4", "This register is used to adjust(reduce) the measured dutycycle for loop 2 to compensate for a non ideal driver. Unit 1/256 (or ~0.4%). Only changes input current calculation."}, _
    {"Loop2", "PID", "kp", "kp", "3106", "2", "6", "Single-phase proportional coefficient. Value = (4+loop_1_kp[1:0]) * 2^(loop_1_kp[5:2]-9)."}, _
    {"Loop2", "PID", "ki", "ki", "3106", "10", "6", "Single-phase integration coefficient. Value = (4+loop_1_ki[1:0]) * 2^(loop_1_ki[5:2]-21)."}, _
    {"Loop2", "PID", "kpole1", "kpole1", "3108", "8", "4", "Single-phase pole1 coefficient. Bandwidth ~ (kpole1+1)*120.5 KHz. All 1s bypasses the pole."}, _
    {"Loop2", "Power Saving", "de_off_time_adj", "de_off_time_adj", "3112", "12", "4", "Reduction in the diode emulation off time, to adjust for some drivers. Q=62.5 ns"}, _
    {"Loop2", "PWM", "number_in_group", "number_in_group", "3104", "8", "4", "group population. Used in Sync function."}, _
    {"Loop2", "PWM", "interleave_order", "interleave_order", "3104", "12", "4", "interleave order. Used in Sync function."}, _
    {"Loop3", "Current Sense", "External Current Sense Gain", "d2a_ecs_gain", "4136", "1", "3", "Controls the External Current Sense gain for each loop. { '10'=>0, '20'=>1, '30'=>2, '40'=>3, '50'=>4, 'reserved'=>5, 'reserved'=>6, 'reserved'=>7}"}, _
    {"Loop3", "DAC Resolution", "dac_resolution", "dac_resolution", "4134", "0", "1", "Set the VDAC resolution to either 5mV (0) or 6.25mV (1).  {'5mV'=>0, '6.25mV'=>1}"}, _
    {"Loop3", "Diode Emulation", "diode_emu_thresh", "diode_emu_thresh", "4134", "1", "3", "Error threshold to start a pulse during diode emulation for loop 1. The resolution is 3mv."}, _
    {"Loop3", "Diode Emulation", "diode_emu_pw", "diode_emu_pw", "4134", "4", "4", "Fixed pulse width 'on' time during diode emulation for loop 1. n_de_pw = diode_emu_pw+6. on time = (4+n_de_pw[1:0] x 2^(n_de_pw[3:2])*sqrt(Vout)/Vin * 160 ns."}, _
    {"Loop3", "Diode Emulation", "inductor_ni_thresh", "inductor_ni_thresh", "4134", "10", "6", "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution=1/4 A for external driver, 1/32 A for internal driver."}, _
    {"Loop3", "Fault - Clear", "clear_sticky_codes", "clear_sticky_codes", "4210", "15", "1", "Writing a 1 to this register clears the fail_code_sticky and fail_code_nonstick registers. This bit is self-clearing."}, _
    {"Loop3", "Fault - OVP", "fixed_ovp_thresh", "fixed_ovp_thresh", "4134", "9", "1", "Sets the fixed Over-Voltage protection (Fixed-OVP) threshold. 0= 1.375V, 1= 2.75V. { '2.75V'=>1, '1.375V'=>0, }"}, _
    {"Loop3", "Fault - Vin", "vin_uvp_en", "vin_uvp_en", "4134", "8", "1", "Enable Vin undervoltage fault protection."}, _
    {"Loop3", "Manual VID", "vid_direct", "vid_direct", "4208", "7", "9", "This register specifies the target VID DAC code when vid_direct_en is asserted."}, _
    {"Loop3", "Offset", "iin_offset", "iin_offset", "4128", "0", "8", "A fixed offset to adjust the estimated input current. This is a fixed component of the adjustment. Always positive Q = 1/64 A (external driver) or 1/512 (internal driver). rst:0000"}, _
    {"Loop3", "Offset", "dutyc_adj", "dutyc_adj", "4136", "8", "4", "This register is used to adjust(reduce) the measured dutycycle for loop 2 to compensate for a non ideal driver. Unit 1/256 (or ~0.4%). Only changes input current calculation."}, _
    {"Loop3", "PID", "kp", "kp", "4130", "2", "6", "Single-phase proportional coefficient. Value = (4+loop_1_kp[1:0]) * 2^(loop_1_kp[5:2]-9)."}, _
    {"Loop3", "PID", "ki", "ki", "4130", "10", "6", "Single-phase integration coefficient. Value = (4+loop_1_ki[1:0]) * 2^(loop_1_ki[5:2]-21)."}, _
    {"Loop3", "PID", "kpole1", "kpole1", "4132", "8", "4", "Single-phase pole1 coefficient. Bandwidth ~ (kpole1+1)*120.5 KHz. All 1s bypasses the pole."}, _
    {"Loop3", "Power Saving", "de_off_time_adj", "de_off_time_adj", "4136", "12", "4", "Reduction in the diode emulation off time, to adjust for some drivers. Q=62.5 ns"}, _
    {"Loop3", "PWM", "number_in_group", "number_in_group", "4128", "8", "4", "group population. Used in Sync function."}, _
    {"Loop3", "PWM", "interleave_order", "interleave_order", "4128", "12", "4", "interleave order. Used in Sync function."}, _
    {"LDO", "LDO", "ldo_aaf_en", "ldo_aaf_en", "5152", "0", "1", "enable or bypass anti-aliasing filter"}, _
    {"LDO", "LDO", "ldo_polezero_config", "ldo_polezero_config", "5152", "1", "2", "Configuration bits for advanced user optimization of transient response."}, _
    {"LDO", "LDO", "ldo_ireport_disable", "ldo_ireport_disable", "5152", "3", "1", "Bit to disable current reporting function (power savings for applications that do not utilize LDO current reporting)"}, _
    {"LDO", "LDO", "ldo_foldback_option", "ldo_foldback_option", "5152", "4", "1", "Bit to enable overcurrent foldback functionality"}, _
    {"LDO", "LDO", "ldo_boost_disable", "ldo_boost_disable", "5152", "5", "1", "Disable the boost. Duh."}, _
    {"LDO", "LDO", "ldo_disable", "ldo_disable", "5152", "6", "1", "Bit to disable the LDO if it is not utilized. This bit should not be used to turn the LDO on and off."}, _
    {"LDO", "LDO", "ldo_track_config", "ldo_track_config", "5152", "7", "1", "Configuration bit for tracking (1) or non-tracking (0) applications."}, _
    {"LDO", "LDO", "ldo_target_vout", "ldo_target_vout", "5152", "8", "8", "Specifies the output target voltage in source-only mode. The actual voltage is set by external components. This register is not used in tracking mode. [u2.6]"} _
    }
End Module
