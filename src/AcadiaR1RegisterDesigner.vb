''' <summary>
''' Holds a fixed register map as one public two-dimensional string table, with no methods of its
''' own. Each row describes one bit field with eight items: a section (Common, Loop0 or Loop1), a
''' group, a display label, the field name, a register address, the field's lowest bit position, its
''' width in bits, and a free-text description. Callers read the rows by index and must parse the
''' three numeric columns from strings before using them. Because the table is a public array field,
''' any code can overwrite its cells, and every later reader sees the change.
''' </summary>
Module AcadiaR1RegisterDesigner
    ''' <summary>
    ''' Cells are read as AcadiaR1RegDesigner(row, col) with col 0 to 7, and Visual Basic requires
    ''' every inner row to hold the same eight items. Worked example: loop_1_phase_active_max is at
    ''' register 36, bit 13, width 3. Its mask is (2^3 - 1) shifted left 13, which is &amp;HE000, so
    ''' a register value of &amp;HA000 gives (&amp;HA000 &gt;&gt; 13) And 7 = 5. Field names repeat
    ''' across sections: db_duration is at 1082 under Loop0 and at 2106 under Loop1, 1024 apart. A
    ''' lookup therefore needs both the section and the name. Some descriptions are empty, as for
    ''' package_config.
    ''' </summary>
    Public AcadiaR1RegDesigner(,) As String = { _
    {"Common", "Configuration", "Loop 1 Tsense Method", "cnfg_tsen_sel_mode_tsen1", "0", "8", "2", "Selects the TSEN mode of operation for Loop 1. Same encoding as for cnfg_tsen_sel_mode_tsen2."}, _
{"Common", "Configuration", "Loop 2 Tsense Method", "cnfg_tsen_sel_mode_tsen2", "0", "10", "2", "Selects the TSEN mode of operation for Loop 2. "}, _
{"Common", "Configuration", "Sleep mode", "por_sleep_mode_en", "34", "12", "1", "This bit prepares the Power-On Reset circuit to act on the SLEEP input pin. The arming clock runs when this bit is asserted."}, _
{"Common", "Configuration", "Loop2 active PS1 Phases", "loop_2_phase_active_ps1", "36", "9", "1", "The number of active phases in PS1 mode. 0 = 1 phase, 1 = 2 phases."}, _
{"Common", "Configuration", "Loop2 active Phases", "loop_2_phase_active_max", "36", "10", "2", "The maximum number of phases that can be active on loop 2 = loop_2_phase_active_max + 1."}, _
{"Common", "Configuration", "Loop1 active PS1 Phases", "loop_1_phase_active_ps1", "36", "12", "1", "The number of active phases in PS1 mode. 0 = 1 phase, 1 = 2 phases."}, _
{"Common", "Configuration", "Loop1 active Phases", "loop_1_phase_active_max", "36", "13", "3", "The maximum number of phases that can be active on loop 1 = loop_1_phase_active_max + 1."}, _
{"Common", "Configuration", "Disable Loop Output", "disable_output", "64", "6", "2", "These bits are used to hold the corresponding output in a low-power state. They cannot be used as on/off switches for the outputs. [1]=Loop 1, [0]=Loop 0."}, _
{"Common", "Configuration", "Fault Pin Polarity", "fault_pin_polarity", "88", "0", "1", "Select the polarity of the FAULT pins. 0= active high, 1= active low."}, _
{"Common", "Configuration", "Package Config", "package_config", "88", "6", "10", ""}, _
{"Common", "Faults Enable", "VAUX UV Fault Enable", "vaux_uv_en", "34", "1", "1", "Enable Vaux undervoltage fault protection. The thresholds are set by vaux_uv_hth and vaux_uv_lth."}, _
{"Common", "Faults Enable", "VCC UV Fault Enable", "vcc_uv_en", "34", "2", "1", "Enable VCC undervoltage fault protection. The threshold is fixed at 2.64V with 0.165V hysteresis."}, _
{"Common", "Faults Enable", "Global Fault Enable", "global_fault_en", "34", "11", "1", "When set, any fault that causes one output to shut down will cause all outputs to shut down."}, _
{"Common", "Faults Enable", "Enable VIN UVP", "vin_uvp_en", "128", "4", "1", "Enable VIN under-voltage protection."}, _
{"Common", "Faults OCP", "Enable OCP on CATFLT pin", "en_iout_oc_on_cat_fault", "42", "8", "1", "Enable IOUT OC fault to assert the CAT_FAULT pin."}, _
{"Common", "Faults OVP", "Enable LSFET release", "vcpu_high_release_en", "34", "0", "1", "Enable the release of the low-side FETs if the output voltage is below 0.5V after a VCPU high fault.  0 = dont release.  1 = release. "}, _
{"Common", "Faults OVP", "Start-up OVP Fixed Threshold", "fixed_ovp_thresh", "34", "3", "2", "Sets the fixed over-voltage protection threshold. It is used during faults, pre-bias conditions, etc. This value should be set higher than the VOUT setting. "}, _
{"Common", "Faults Vaux", "Vaux On Threshold", "vaux_uv_hth", "66", "0", "8", "The voltage over which the Vaux UV fault will be removed. Resolution is 1/32 V."}, _
{"Common", "Faults Vaux", "Vaux OFF Threshold", "vaux_uv_lth", "66", "8", "8", "The voltage under which the Vaux UV fault will be declared. Resolution is 1/32 V."}, _
{"Common", "GPR", "Customer GPR", "gpr_customer", "60", "0", "16", "General purpose register for customer use."}, _
{"Common", "I2C/PMBus Address", "I2C NVM address", "i2c_device_addr", "32", "1", "7", "Sets the I2C device address. If set to 0, the I2C interface is effectively disabled. In test mode, the chip also accepts a default value of 0x14. Locked by register i2c_pmb_addr_lock. Reserved I2C addresses:(0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)."}, _
{"Common", "I2C/PMBus Address", "PMBUS NVM address", "pmb_device_addr", "32", "9", "7", " Sets the PMBus device address. If set to 0, the PMBus interface is effectivelydisabled. Locked by register i2c_pmb_addr_lock."}, _
{"Common", "I2C/PMBus Address", "I2C/PMBUS addess offset Enable", "i2c_use_addr_offset", "88", "3", "1", "The I2C and PMBus device addresses reset to 0x10 and 0x40. They can also be loaded from the OTP. If this bit is set, the value in latched_prog is added to the device address. This allows multiple devices on the sameI2C bus to have unique device addresses.  1 = nvm_plus_ext_resistor.  0 = nvm_only. "}, _
{"Common", "I2C/PMBus Setting", "Prevent CML Fault During Bus Scan", "pmb_no_cml_on_bus_scan", "34", "8", "1", "Set this to prevent CML faults for too-short commands produced by unenlightened I2C/PMBus bus scans.The CML will be latched on the most recently accessed page."}, _
{"Common", "I2C/PMBus Setting", "Pmbus Page Retain", "pmb_page_plus_latch_new_page", "34", "9", "1", "When set, the Page received in a PAGE_PLUS PMBus command will be retained. Otherwise the Page numberwill revert to the previous value after the current command completes."}, _
{"Common", "I2C/PMBus Setting", "Disable PMBUS Alert", "pmb_salert_disable", "58", "1", "1", "Disable the SALERT pin.  1 = SALERT not supported.  0 = SALERT is supported. "}, _
{"Common", "I2C/PMBus Setting", "PEC Mode", "pmb_pec_mode", "58", "2", "2", "PMBus PEC mode. In mode 0 (automatic mode), the logic sinks/sources a PEC byte if the bus master strobes an extra byte following a normal transfer. In mode 1 (PEC Off), inclusion of a PEC byte will cause a CML error (Other Communication Fault). In mode 2 (PEC On), omission of a PEC byte will cause a CML error (Other Communication Fault).  0 = automatic_pec.  1 = pec_off.  2 = pec_always_on. "}, _
{"Common", "I2C/PMBus Setting", "Add I2C delay", "i2c_add_dout_hold", "88", "4", "1", "Set this bit to provide additional hold time (SCL to SDA) for outgoing I2C data."}, _
{"Common", "I2C/PMBus Setting", "Enable 1MHz I2C", "i2c_add_din_hold", "88", "5", "1", "Set this bit to provide additional hold time (SCL to SDA) for incoming I2C data. Enable this when themaster provides insufficient hold time."}, _
{"Common", "I2C/PMBus Setting", "I2C/PMBUS Address Lock", "i2c_pmb_addr_lock", "148", "13", "1", "Set this bit to lock I2C and PMBus address registers."}, _
{"Common", "Input Current Sense", "Measured Input Power Scale Factor", "input_current_scale", "42", "10", "2", "conversion factor of input current to ADC voltage. 1A = 20mV (0), 40mV (1), 50mV (2), 100mV (3). The value is calculated by Shunt value * Amplifier Gain."}, _
{"Common", "Input Current Sense", "Iin Offset", "fixed_measured_iin_offset", "62", "1", "5", "2's complement offset to the measured IIN. Q = 1/32 A."}, _
{"Common", "Input Current Sense", "Enable Pi Cal Correction", "pi_cal_correct_en", "90", "2", "1", "pi calibration correction enable for single compl. pair."}, _
{"Common", "Input Current Sense", "Adjust Iin Gain", "iin_gain_adj", "90", "3", "5", "digital gain adjust for pi iin sense. 1+(val/128)."}, _
{"Common", "Input Current Sense", "Iin Output Amplifier Gain", "pi_iin_output_amp_gain", "90", "8", "1", "pi output amplifier gain selection, 0 for Av=20, 1 for Av=10"}, _
{"Common", "Input Current Sense", "Select Iin Configuration", "iin_config_select", "90", "9", "3", "vin isense configuration enable, reporting selection. iin_config_select[2]: pi vin isense enable. If this bit is 0, d2a_iin_pd will be 1. iin_config_select[1:0]: 00: Invalid 10: iin/pin reporting from duty cycle calculation only. 01: iin/pin reporting from external iin through LSADC.11: iin/pin reporting from duty cycle calculation + external iin through LSADC."}, _
{"Common", "Input Power", " SVID Pwr_In_Max", "svid_pwr_in_max", "36", "0", "8", "SVID Pwr_In_Max register (2Eh). Used for SVID input power ratio calculation. 2W/LSB."}, _
{"Common", "Input Power", "SVID Pwr_In_Alert", "svid_pin_alert_thresh", "48", "0", "8", "SVID Pwr_In_Alert assertion threshold (2Fh).  VR13 or IMPV8 modes only. [u8.-1]. VR13/IMVP8: reset by the SVID interface logic when the output is disabled."}, _
{"Common", "INTEL Configuration", "Power State Read Mode", "svid_power_state_read_mode", "46", "9", "1", "This bit sets the SVID power state mode. 0= read the VR power state after all overrides, 1= read the commanded power state."}, _
{"Common", "INTEL Mode", "Enable IMVP8", "imvp8_mode", "46", "12", "1", "SVID configuration."}, _
{"Common", "INTEL Mode", "Enable VR13", "vr13_mode", "46", "13", "1", "SVID configuration."}, _
{"Common", "INTEL Mode", "Enable VR12.5", "vr125_mode_nvm", "46", "15", "1", "SVID configuration."}, _
{"Common", "INTEL SVID Address", "Loop2 Address active in VR12.5", "vr125_loop_2_addr_active", "46", "14", "1", "SVID configuration."}, _
{"Common", "INTEL SVID Address", "Loop1 AllCall ADDR", "svid_allcall_addr_1", "58", "4", "2", "This 2-bit field determines which SVID All-Call addresses will be accepted on Loop 1. Bit 1 corresponds to All Call address 0xE. Bit 0 corresponds to All Call addrss 0xF."}, _
{"Common", "INTEL SVID Address", "Loop2 AllCall ADDR", "svid_allcall_addr_2", "58", "6", "2", "Just like svid_allcall_addr_1, but for Loop 2."}, _
{"Common", "INTEL SVID Address", "Loop1 SVID ADDR", "svid_local_addr_1", "58", "8", "4", "SVID address for loop 1."}, _
{"Common", "INTEL SVID Address", "Loop2 SVID ADDR", "svid_local_addr_2", "58", "12", "4", "SVID address for loop 2."}, _
{"Common", "Iout Calibration", "Phase 1 Gain", "isns_user_gain_phase_1", "68", "2", "6", "High-speed ADC user settable gain for phase 1. This is added to isns_gain_trim. Resolution:[s-1.7]. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 2 Gain", "isns_user_gain_phase_2", "68", "10", "6", "High-speed ADC user settable gain for phase 2. This is added to isns_gain_trim. Resolution:[s-1.7]. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 3 Gain", "isns_user_gain_phase_3", "70", "2", "6", "High-speed ADC user settable gain for phase 3. This is added to isns_gain_trim. Resolution:[s-1.7]. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 4 Gain", "isns_user_gain_phase_4", "70", "10", "6", "High-speed ADC user settable gain for phase 4. This is added to isns_gain_trim. Resolution:[s-1.7]. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 5 Gain", "isns_user_gain_phase_5", "72", "2", "6", "High-speed ADC user settable gain for phase 5. This is added to isns_gain_trim. Resolution:[s-1.7]. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 6 Gain", "isns_user_gain_phase_6", "72", "10", "6", "High-speed ADC user settable gain for phase 6. This is added to isns_gain_trim. Resolution:[s-1.7]. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 7 Gain", "isns_user_gain_phase_7", "74", "2", "6", "High-speed ADC user settable gain for phase 7. This is added to isns_gain_trim. Resolution:[s-1.7]. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 8 Gain", "isns_user_gain_phase_8", "74", "10", "6", "High-speed ADC user settable gain for phase 8. This is added to isns_gain_trim. Resolution:[s-1.7]. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 1 Offset", "ph1_current_offset", "76", "2", "6", "Offset to the measured phase current. Q= 1/4 A. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 2 Offset", "ph2_current_offset", "76", "10", "6", "Offset to the measured phase current. Q= 1/4 A. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 3 Offset", "ph3_current_offset", "78", "2", "6", "Offset to the measured phase current. Q= 1/4 A. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 4 Offset", "ph4_current_offset", "78", "10", "6", "Offset to the measured phase current. Q= 1/4 A. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 5 Offset", "ph5_current_offset", "80", "2", "6", "Offset to the measured phase current. Q= 1/4 A. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 6 Offset", "ph6_current_offset", "80", "10", "6", "Offset to the measured phase current. Q= 1/4 A. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 7 Offset", "ph7_current_offset", "82", "2", "6", "Offset to the measured phase current. Q= 1/4 A. 2's complement."}, _
{"Common", "Iout Calibration", "Phase 8 Offset", "ph8_current_offset", "82", "10", "6", "Offset to the measured phase current. Q= 1/4 A. 2's complement."}, _
{"Common", "Iout Calibration", "Enable I_Phase Calibration", "phase_gate", "130", "7", "1", "This register allows only 1 phase to operate per loop. Can be used for current sense gain trimming of each phase. This should be set when the VR is disabled."}, _
{"Common", "Iout Calibration", "Loop1 Select Phase", "L0_select_phase", "148", "3", "3", "Used to choose the 1 phase to operate in L0."}, _
{"Common", "Iout Calibration", "Loop2 Select Phase", "L1_select_phase", "148", "6", "2", "Used to choose the 1 phase to operate in L1."}, _
{"Common", "Noise Rejection Utilities", "SVID Glitch Eater Del", "svid_glitch_eater_del", "44", "1", "2", "The maximum glitch pulse width that will be blocked for both SVID clock and data. 00-1.2ns. 01-2.4ns. 10-3.3ns. 11-5ns."}, _
{"Common", "Noise Rejection Utilities", "SVID Delay Skew", "svid_delay_skew", "44", "3", "2", "Extra delay added to the SVID clock line before it reaches the core. 00-0.56ns. 01-1.8ns. 10-2.7ns. 11-4.5ns."}, _
{"Common", "Noise Rejection Utilities", "SVID Filter Corner", "svid_filter_corner", "44", "5", "2", "Time constant of the RC filter on both the SVID clock and data signals. 00 -time constant=0.1ns. 01- time constant=1.4ns. 10-time constant=2.44ns. 11:time constant=4.5ns."}, _
{"Common", "Noise Rejection Utilities", "SVID TCO Delay Mode", "svid_tco_delay_mode", "44", "7", "1", "Enable adding the glitch-eater delay to the SVID data time to clock out (TCO). 0= data is clocked out on the pre-glitch-eater-clock. 1= data is clocked out on the post-glitcher-eater-clock."}, _
{"Common", "Noise Rejection Utilities", "Digital SCL Degitcher EN", "i2c_scl_deglitch_en", "88", "1", "1", "Enable the digital SCL deglitcher, for use in sampling data bits."}, _
{"Common", "Noise Rejection Utilities", "Digital SDA Deglitcher EN", "i2c_sda_deglitch_en", "88", "2", "1", "Enable the digital SDA deglitcher, for use in Start and Stop symbol detection (not used for data bits)."}, _
{"Common", "Power Saving", "Phase 2 on Threshold", "loop_1_phase1_thresh", "38", "0", "4", "The current threshold for loop 1, above which it is 2 phase operation. (2*val - 3) A."}, _
{"Common", "Power Saving", "Phase 3 on Delta", "loop_1_phase2_delta", "38", "4", "4", "Value when added to loop_1_phase1_thresh gives loop_1_phase2_thresh, the current threshold above which it is3 phase operation. 2A/code."}, _
{"Common", "Power Saving", "Phase 4 on Delta", "loop_1_phase3_delta", "38", "8", "4", "Value, when added to loop_1_phase2_thresh gives loop_1_phase3_thresh, the current threshold above which it is4 phase operation. 2A/code."}, _
{"Common", "Power Saving", "Phase 5 on Delta", "loop_1_phase4_delta", "38", "12", "4", "Value, when added to loop_1_phase3_thresh gives loop_1_phase4_thresh, the current threshold above which it is5 phase operation. 2A/code."}, _
{"Common", "Power Saving", "Phase 6 on Delta", "loop_1_phase5_delta", "40", "0", "4", "Value, when added to loop_1_phase4_thresh gives loop_1_phase5_thresh, the current threshold above which it is6 phase operation. 2A/code."}, _
{"Common", "Power Saving", "Phase 7,8 on Delta", "loop_1_phase6_delta", "40", "4", "4", "Value, when added to loop_1_phase5/6_thresh gives loop_1_phase6/7_thresh, the current threshold above which it is7 or 8 phase operation. 2A/code."}, _
{"Common", "Power Saving", "Loop2 phase 2 on Threshold", "loop_2_phase1_thresh", "40", "8", "4", "The current threshold for loop 2, above which it is 2 phase operation. (2*val - 3) A."}, _
{"Common", "Power Saving", "Loop2 phase 3,4 on Delta", "loop_2_phase2_delta", "40", "12", "4", "Value when added to loop_2_phase1,2_thresh gives loop_2_phase2/3_thresh, the current threshold above which it is3 or 4 phase operation. 2A/code."}, _
{"Common", "PWM", "PWM8 tri-state Enable", "d2p_pwm_en_tri_state_boost_mod8", "62", "9", "1", "Standard tri-state mode boost enable for PWM 8."}, _
{"Common", "PWM", "PWM7 tri-state Enable", "d2p_pwm_en_tri_state_boost_mod7", "62", "10", "1", "Standard tri-state mode boost enable for PWM 7."}, _
{"Common", "PWM", "PWM6 tri-state Enable", "d2p_pwm_en_tri_state_boost_mod6", "62", "11", "1", "Standard tri-state mode boost enable for PWM 6."}, _
{"Common", "PWM", "PWM5 tri-state Enable", "d2p_pwm_en_tri_state_boost_mod5", "62", "12", "1", "Standard tri-state mode boost enable for PWM 5."}, _
{"Common", "PWM", "PWM1-4 tri-state Enable", "d2p_pwm_en_tri_state_boost_mod14", "62", "13", "1", "Standard tri-state mode boost enable for PWM 1-4."}, _
{"Common", "PWM", "Tristate Boost Timer", "d2p_pwm_tri_state_1shot_del", "62", "14", "2", "Standard tri-state mode boost 1-shot timer selection."}, _
{"Common", "PWM", "Boost Cap Charge Time", "bcc_time", "90", "12", "4", "Boot capacitance charging time. (Q = 41.66 ns). The charging frequency is Fsw/4."}, _
{"Common", "Security", "Write Protect Mode", "write_protect_mode", "42", "2", "1", " Select the write protection mode for the USER section of the REGMAP. write_protect_mode applies only to the USER sections. CNFG and TRIM sections are write-protected by their respective passwords.  0 = password.  1 = lock_forever. "}, _
{"Common", "Security", "Read Protect Mode", "read_protect_mode", "42", "3", "1", "Select the read protection mode for the CNFG, TRIM and USER sections of the REGMAP. 0= protection is enabled by the USER password. 1= protection is always enabled (the USER password is ignored). 0 = password.  1 = lock_forever. "}, _
{"Common", "Security", "Write Protect Section", "write_protect_section", "42", "4", "2", "Select the REGMAP section to be write-protected. Writes to protected registers will be silently ignored. write_protect_section applies only to the USER sections. CNFG and TRIM sections are write-protected by their respective passwords. 0 = no_protection.  1 = protect_configuration.  2 = reserved.  3 = protect_all. "}, _
{"Common", "Security", "Read Protect Section", "read_protect_section", "42", "6", "2", "Select the REGMAP section to be read-protected. Reads from protected registers return 0xFFFF. read_protect_section applies to all sections (CNFG, TRIM and USER). Note that only the USER password is used for read protection, and it applies to CNFG, TRIM and USER sections. CNFG and TRIM passwords are used for write protection only.  0 = no_protection.  1 = protect_configuration.  2 = protect_all_but_telemetry.  3 = protect_all. "}, _
{"Common", "Security", "User Password", "user_password", "92", "0", "16", "A 16 bit password that provides read/write protection for the USER section in all REGMAPs. Use of this password is enabled by the Protect Section and Protect Mode registers.  This register resets to zero, which is the default password. Once the password is set, access protection is enabled until user_try_password is set to the same value."}, _
{"Common", "Startup", "Delay Mode", "EN_delay_mode", "64", "9", "3", "Specify the sequencing of the outputs based on the VR_EN pin(s). This is only useful when the Enable pin(s) are used to control the outputs (see the PMBus ON_OFF_CONFIG command). "}, _
{"Common", "Startup", "Sequencing Delay Time", "EN_delay_time", "64", "13", "3", "Specify a startup delay for the loops."}, _
{"Common", "Telemetry", "Telemetry Bandwidth", "telemetry_bw", "34", "13", "3", "Telemetry bandwidth for input and output currents, input and output voltages, and temperatures. 0 = 0.81hz.  1 = 1.62hz.  2 = 3.24hz.  3 = 6.48hz.  4 = 12.96hz.  5 = 25.96hz.  6 = 52.01hz.  7 = 104.44hz. "}, _
{"Common", "Telemetry", "Loop1 PMBUS IOUT resolution", "loop_1_read_iout_scale", "36", "8", "1", "Select the range/resolution for the PMBus command READ_IOUT. 0= [u9.1], 1= [u8.2]."}, _
{"Loop0", "ATA Overshoot", "Body Brake Max Duration", "db_duration", "1082", "0", "3", "Maximum duration of diode braking = (db_duration + 1)*666ns."}, _
{"Loop0", "ATA Overshoot", "ATA Overshoot Threshold", "err_lth", "1082", "8", "4", "Overshoot threshold beyond which PWM pulses are not issued. A value of 0 disables the feature. 4 mV Q."}, _
{"Loop0", "ATA Overshoot", "Enable Body Brake", "diode_brake", "1088", "8", "1", "During load release, enable diode braking."}, _
{"Loop0", "ATA Overshoot", "Body Braking Freq Threshold", "bbrk_freq_th", "1092", "9", "2", "load oscillation frequency below which body braking is allowed. 0 = 187.6 KHz, 1 = 281.4 KHz, 2 = 375.2 KHz, 3 = 469 KHz."}, _
{"Loop0", "ATA UnderShoot", "ATA D term", "fc_d", "1076", "0", "4", "ATA differential term. Resolution is 2^3."}, _
{"Loop0", "ATA UnderShoot", "ATA undershoot threshold", "fc_hth", "1076", "4", "4", "Undershoot threshold when ATA will start. Creates large error signal when in PS0, signifying undershoot. 4 mV Q.A value of 15 disables this."}, _
{"Loop0", "ATA UnderShoot", "Shape Term", "fc_shape", "1076", "8", "3", "ATA response non-linear shaping term. (approx resolution is 3%)."}, _
{"Loop0", "ATA UnderShoot", "ATA P term", "fc_p", "1076", "11", "5", "ATA proportional term (0 disable ATA). Resolution is 2^-2."}, _
{"Loop0", "ATA UnderShoot", "ATA Offset", "v_lift", "1080", "12", "4", "added voltage offset during load oscillation. 2 mV Q."}, _
{"Loop0", "ATA UnderShoot", "ATA error slope threshold", "fc_slope_th", "1082", "13", "3", "slope threshold when ATA will start. 12 mV/us Q."}, _
{"Loop0", "Configuration", "VOUT Control Mode", "sel_svid_or_pmbus", "1066", "9", "1", "Select whether SVID (0) or PMBus (1) controls VOUT. SVID is selected after reset. Note that two manufacturer-specific PMBus commands perform a similar function: SVI_PMBUS_CONTROL (HP) and SVID_PMBUS_CONTROL (Torritix). Any of these methods can selectthe PMBus to control VOUT. All three must be select SVID in order for SVID to control VOUT."}, _
{"Loop0", "Configuration", "VOUT Max Limit", "vmax_value", "1086", "12", "4", "This encoded value sets the maximum voltage allowed at the DAC input. The voltage setting is(0.755V + vmax_value*120mV). DAC resolution is 5mV."}, _
{"Loop0", "Current Sense", "DCR Temp Sense Adjust", "tc_offset", "1064", "0", "4", "dcr_tc = (32 + tc_offset)/2^13, rdson_tc = tc_offset/2^13, where tc_offset is signed 2's complement."}, _
{"Loop0", "Current Sense", "Enable DCR Sense", "dcr_sense", "1066", "8", "1", "1=dcr current sense. 0=rdson current sense."}, _
{"Loop0", "Current Synthesis", "Inductance Value Reciprocal", "inductance_reciprocal", "1084", "0", "8", "value = 1024 * 20.833/inductor value (in nH)."}, _
{"Loop0", "Current Synthesis", "P term", "isyn_p", "1094", "1", "3", "Current synthesis P term. P = 2^(reg_val-8)."}, _
{"Loop0", "Current Synthesis", "Ignore ADC Output Window", "isyn_ig_window", "1094", "4", "2", "During current synthesis ignore ADC output if pwm low time is less than this window. Q = 160 ns."}, _
{"Loop0", "Current Synthesis", "I term", "isyn_i", "1094", "6", "2", "Current synthesis I term. I = 2^(reg_val-14)."}, _
{"Loop0", "Current Synthesis", "Driver Fall Edge Delay", "pwm_neg_dly", "1094", "10", "2", "The delay added to PWM -ve edge to mimic the driver for phase current synthesis. Q = 10 ns (10-80 ns)."}, _
{"Loop0", "Current Synthesis", "Dr Blade Mode", "dr_blade_mode", "1094", "12", "1", "1=enable dr_blade driver compatibility mode."}, _
{"Loop0", "Current Synthesis", "Driver Rising edge Delay", "pwm_pos_dly", "1094", "13", "3", "The delay added to PWM +ve edge to mimic the driver for phase current synthesis. Q = 10 ns (20-90 ns)."}, _
{"Loop0", "Diode Emulation/PS2/3 Mode", "Double DE Pulse Width", "diode_emu_x2", "1064", "4", "1", "1=doubles ON/OFF times for diode emulation. Used when using large L & C."}, _
{"Loop0", "Diode Emulation/PS2/3 Mode", "DE pulse width", "diode_emu_pw", "1064", "5", "3", "Fixed pulse width 'on' time during diode emulation. on time = (4+de_pw[1:0] x 2^(de_pw[2]))*sqrt(Vo/(Vi.(Vi-Vo)))*11.49*20.83 ns."}, _
{"Loop0", "Diode Emulation/PS2/3 Mode", "DE Start Threshold", "diode_emu_thresh", "1064", "9", "3", "Error threshold to start a pulse during diode emulation. The resolution is 4mv."}, _
{"Loop0", "Diode Emulation/PS2/3 Mode", "DE off time adjust", "de_off_time_adj", "1064", "12", "4", "Reduction in the diode emulation off time, to adjust for some drivers. Q=62.5 ns"}, _
{"Loop0", "Diode Emulation/PS2/3 Mode", "All Phases on Threshold", "le_th", "1066", "12", "4", "error threshold to go from discontinuous to continuous mode. Creates large error signal when in PS1/2/3, signifying undershoot.Threshold = (2+val)*4 mV. A value of 15 disables this."}, _
{"Loop0", "Diode Emulation/PS2/3 Mode", "Enable Automatic DE mode", "auto_ps_mode", "1074", "11", "1", "Enables automatic power state mode."}, _
{"Loop0", "Diode Emulation/PS2/3 Mode", "DE Mode Current Threshold", "inductor_ni_thresh", "1088", "10", "6", "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution=1/4 A."}, _
{"Loop0", "DVID", "Default Slow Slew Rate", "svid_slew_rate_slow_dflt", "1056", "8", "2", "The default Slow Slew Rate value. The slew rate is reset when ENABLE is deasserted.  Recommended settings: IMVP8 = 00; other modes = 01."}, _
{"Loop0", "DVID", "DVID Cap Up", "dvid_cap_up", "1062", "0", "8", "Load capacitance for dvid-up compensation. Unit 50 uF."}, _
{"Loop0", "DVID", "DVID Cap Down", "dvid_cap_down", "1062", "8", "8", "Load capacitance for dvid-down compensation. Unit 50 uF."}, _
{"Loop0", "DVID", "Set_VID Fast Rate", "svid_slew_rate_fast", "1072", "0", "4", "Set the output slew rate.  "}, _
{"Loop0", "DVID", "DVID speed reduction", "reduce_dvid_speed", "1074", "4", "2", "Reduce programmed DVID speed. 0= speed as programmed, 1= speed/2, 2= speed/4, 3= speed/8. Actual rates are shown inthe table for svid_slew_rate_fast."}, _
{"Loop0", "DVID", "Set_VID Slow Rate", "svid_slew_rate_slow", "1074", "6", "2", "Slows the output slew rate by a factor. 0= 1/2, 1= 1/4, 2= 1/8, 3= 1/16. In VR12.6, VR13 and IMVP8 modes, the slow slew rateis reset to the value in svid_slew_rate_slow_dflt when the output is disabled."}, _
{"Loop0", "Faults Enable", "Enable TOUT Pin Fault", "tsen_fault_shutdown", "1056", "10", "1", "Shutdown the output in response to a TSEN fault."}, _
{"Loop0", "Faults Enable", "Enable TOUT Pin Fault Reporting", "tsen_fault_en", "1056", "11", "1", "Enable TSEN fault reporting."}, _
{"Loop0", "Faults Enable", "Enable OCP in PS1", "psi_oc_en", "1086", "0", "1", "Over current fault enable during power states other than 0. 1 = shutdown loop, 0 = add phases."}, _
{"Loop0", "Faults Enable", "Phase Fault Enable", "pi_fault_en", "1088", "9", "1", "Enable phase current fault. If the current in any phase is too high/low, the loop is shutdown."}, _
{"Loop0", "Faults OCP", "Phase Current Limit", "phase_current_limit", "1084", "8", "8", "phase current limit for pulse by pulse current limiting. Q = 1/2 A. All 1s disables phase current limiting."}, _
{"Loop0", "Faults OCP", "PS1 OC limit", "psi_oc_limit", "1086", "1", "6", "Over current limit for power states other than 0. Q = 2A."}, _
{"Loop0", "Faults OVP", "Enable Relative OVP Threshold", "relative_ovp_thresh_en", "1056", "0", "1", "Use register relative_ovp_thresh to specify the OVP threshold. This register overrides the PMBus commands."}, _
{"Loop0", "Faults OVP", "Relative OVP Threshold", "relative_ovp_thresh", "1056", "1", "3", "Specify the relative OVP threshold."}, _
{"Loop0", "Faults OVP", "Enable Comparator for OVP", "c_comp_ovp_en", "1080", "4", "1", "Enable the common compartor. 1= use the common comparator for OVP. 0= use the ADC for OVP (248 mV)."}, _
{"Loop0", "Faults OVP", "Disable OVP When Chip is Disabled", "en_ovp_on_disable", "1080", "6", "1", "Set this bit to enable over-voltage detection when the chip is disabled."}, _
{"Loop0", "Faults UVP", "Relative UVP Threshold", "relative_uvp_thresh", "1056", "5", "3", "Specify the relative UVP threshold. Uses the same encoding as relative_ovp_thresh.  0 = 50mv.  1 = 100mv.  2 = 150mv.  3 = 200mv.  4 = 250mv.  5 = 300mv.  6 = 350mv.  7 = 400mv. "}, _
{"Loop0", "Faults UVP", "Enable Comparator for UVP", "c_comp_uvp_en", "1080", "5", "1", "Enable the common compartor. 1= use the common comparator for UVP. 0= use the ADC for UVP (248 mV)."}, _
{"Loop0", "INTEL Configuration", "ICCMAX", "icc_max", "1066", "0", "8", "The maximum total Icc supported by the loop. Resolution is 1A."}, _
{"Loop0", "INTEL Configuration", "VID DAC Step Size", "svid_vid_step_sel", "1068", "13", "1", "The default VID table is 5mV. Set this bit to use a 10mV VID table."}, _
{"Loop0", "INTEL Configuration", "SVID Lock", "svid_lock_vid", "1068", "14", "1", "A logic 1 locks the SVID interface from changing the current VID and PS setting. This gets unlocked if the CPUsends SetPS(0) or cycles the enable. 0 = unlock. 1 = lock."}, _
{"Loop0", "INTEL Configuration", "Enable VR_RDY HIGH on 0V", "svid_vr_ready_0v", "1068", "15", "1", "This bit determines the behavior when a SetVID=00h is issued. 0= shutdown. 1= stays ready. Reset by the SVIDinterface logic when the output is disabled."}, _
{"Loop0", "INTEL Configuration", "Enable VID settle on 0V decay", "vr_settled_at_0", "1070", "0", "1", "Controls whether the VID settled bit in SVID status_1 register is set after the output decays to 0V. 0: bit is notset. 1: bit is set."}, _
{"Loop0", "INTEL Configuration", "SVID Vout MAX", "svid_vout_max", "1070", "8", "8", "The maximum VID that the VR accepts on the SVID interface. Reset by the SVID interface logic when the output is disabled."}, _
{"Loop0", "Load Line", "Load Line Bandwidth", "loadline_bw", "1082", "3", "5", "Load line bandwidth. Value = (loadline_bw+1)*30 KHz."}, _
{"Loop0", "Manual Power State", "Enable Override Power State", "ps_override", "1074", "12", "1", "When set, force the Power State to the value in ps_override_val. We will continue to ACK SetPS commands."}, _
{"Loop0", "Manual Power State", "Override Power State", "ps_override_val", "1074", "13", "3", "Manually force the Power State to the value in this register."}, _
{"Loop0", "Offset", "Duty Cycle Adjust", "dutyc_adj", "1056", "12", "4", "This register is used to adjust(reduce) the measured duty cycle to compensate for a non-ideal driver.Unit 1/256 (or ~0.4%). Only changes input current calculation. 2's complement."}, _
{"Loop0", "Offset", "Vout offset", "svid_fine_offset", "1072", "4", "4", "High-resolution VOUT offset, in DAC steps. Acadia DAC resolution is 5mV. Value is 2's complement, range is +8 to -7."}, _
{"Loop0", "Offset", "SVID Vout Offset", "svid_vout_offset", "1072", "8", "8", "VOUT offset, in VID steps. Value is 2's complement. Reset by the SVID interface logic when the output is disabled."}, _
{"Loop0", "Offset", "Temp Offset", "temperature_offset", "1086", "7", "5", "Temperature offset trim. 2's complement, [s5.0]."}, _
{"Loop0", "Offset", "Per Phase Iin Offset", "iin_per_phase_offset", "1092", "3", "5", "A signed per-phase offset to adjust the estimated input current. Q = 1/128 A. 2's complement."}, _
{"Loop0", "Offset", "Iin pos offset", "iin_fixed_offset", "1092", "11", "5", "A fixed offset (2's complement) to adjust the estimated input current. Q = 1/32 A. 2's complement."}, _
{"Loop0", "Phase Balance", "HSBPAL exit delay", "hspb_exit_latency", "1074", "0", "4", "The delay to get out of high speed phase balance mode. Q = 333 ns."}, _
{"Loop0", "Phase Balance", "HSPBAL Entry Delay", "hspb_enter_latency", "1074", "8", "3", "The delay to get into high speed phase balance mode. Q = 333 ns."}, _
{"Loop0", "Phase Balance", "HSPB Current Threshold", "hspb_thresh", "1078", "3", "5", "Current difference (between phases) threshold to start high speed phase balance. Q = 1 A."}, _
{"Loop0", "Phase Balance", "HSPB Error threshold", "hspb_err_th", "1078", "8", "4", "If error exceeds this window, it contributes to the frequency calculation for high speed phase balance. 4 mV Q."}, _
{"Loop0", "Phase Balance", "HSPB Freq Threshold", "hspb_freq_th", "1078", "12", "4", "load oscillation frequency below which high speed phase balance is disabled. A value of 0 always allows highspeed phase balance. Q level is 46.9 KHz."}, _
{"Loop0", "Phase Balance", "Enable Low Speed Phase Balance", "lspb_en", "1080", "7", "1", "Enable for low speed phase balance."}, _
{"Loop0", "PID", "P Term", "kp", "1058", "2", "6", "Single-phase proportional coefficient. Value = (4+kp[1:0]) * 2^(kp[5:2]-9)."}, _
{"Loop0", "PID", "I Term", "ki", "1058", "10", "6", "Single-phase integration coefficient. Value = (4+ki[1:0]) * 2^(ki[5:2]-21)."}, _
{"Loop0", "PID", "D Term", "kd", "1060", "2", "6", "Single-phase differentiation coefficient. Value = (4+kd[1:0]) * 2^(kd[5:2]-10)."}, _
{"Loop0", "PID", "Pole 1", "kpole1", "1060", "8", "4", "Single-phase pole1 coefficient. c = (4+kpole1[1:0]) * 2^(kpole1[3:2]-9). Bandwidth = (c * 48e6)/(pi * (4 - 4*c - c^2)^0.5)."}, _
{"Loop0", "PID", "Pole 2", "kpole2", "1060", "12", "4", "Single-phase pole2 coefficient. c = (4+kpole2[1:0]) * 2^(kpole2[3:2]-8). Bandwidth = (c * 24e6)/(pi * (4 - 4*c - c^2)^0.5)."}, _
{"Loop0", "PWM", "Min Pulse Width", "min_pulse_width", "1080", "8", "4", "The minimum pulse width for the pwm signal = (min_pulse_width*10) ns."}, _
{"Loop0", "Startup", "VBOOT", "svid_vboot", "1068", "0", "8", "The Vboot voltage during start-up. 0V can be set by using the value of 0xFE. Values are in VID resolution. In MPOLmode on Loop 2, these bits represent the delay between loop 1 start-up and loop 2 start-up (resolution=2.66 us, range =[0, 680 us])."}, _
{"Loop0", "SVID Alert Configuration", "Enable Alert on DAC", "dvid_alert_mode", "1068", "8", "1", "1= set ALERT when the DAC gets to the target voltage. 0= set ALERT when the output voltage reaches the target voltage."}, _
{"Loop0", "SVID Alert Configuration", "Enable ALERT on DECAY", "svid_alert_in_decay", "1068", "9", "1", "The SVID alert behavior in case of a SetVID Decay. 0= don't set the alert. 1= set the alert."}, _
{"Loop0", "SVID Alert Configuration", "Enable ALERT on 0V", "svid_alert_on_0v", "1068", "10", "1", "SVID configuration."}, _
{"Loop0", "SVID Alert Configuration", "Enable ALERT on Slew Rate", "svid_alert_on_slew_rate", "1068", "11", "1", "Sets alert according to slew rate (=1) or according to DAC (=0)."}, _
{"Loop0", "SVID Alert Configuration", "Enable ALERT on Start Up", "svid_alert_on_startup", "1068", "12", "1", "SVID VR 12.5 configuration."}, _
{"Loop0", "PMBus", "L0_CMD_OPERATION", "OPERATION", "1538", "8", "8", ""}, _
{"Loop0", "PMBus", "L0_CMD_ON_OFF_CONFIG", "ON_OFF_CONFIG", "1540", "8", "8", ""}, _
{"Loop0", "PMBus", "L0_CMD_VOUT_DROOP", "VOUT_DROOP", "1616", "0", "16", ""}, _
{"Loop0", "PMBus", "L0_CMD_FREQUENCY_SWITCH", "FREQUENCY_SWITCH", "1638", "0", "16", ""}, _
{"Loop0", "PMBus", "L0_CMD_VIN_ON", "VIN_ON", "1642", "0", "16", ""}, _
{"Loop0", "PMBus", "L0_CMD_VIN_OFF", "VIN_OFF", "1644", "0", "16", ""}, _
{"Loop0", "PMBus", "L0_CMD_VOUT_OV_FAULT_LIMIT", "VOUT_OV_FAULT_LIMIT", "1664", "0", "16", ""}, _
{"Loop0", "PMBus", "L0_CMD_VOUT_UV_FAULT_LIMIT", "VOUT_UV_FAULT_LIMIT", "1672", "0", "16", ""}, _
{"Loop0", "PMBus", "L0_CMD_IOUT_OC_FAULT_LIMIT", "IOUT_OC_FAULT_LIMIT", "1676", "0", "16", ""}, _
{"Loop0", "PMBus", "L0_CMD_IOUT_OC_FAULT_RESPONSE", "IOUT_OC_FAULT_RESPONSE", "1678", "8", "8", ""}, _
{"Loop0", "PMBus", "L0_CMD_OT_FAULT_LIMIT", "OT_FAULT_LIMIT", "1694", "0", "16", ""}, _
{"Loop0", "PMBus", "L0_CMD_OT_WARN_LIMIT", "OT_WARN_LIMIT", "1698", "0", "16", ""}, _
{"Loop0", "PMBus", "L0_CMD_VIN_OV_FAULT_LIMIT", "VIN_OV_FAULT_LIMIT", "1706", "0", "16", ""}, _
{"Loop1", "ATA Overshoot", "Body Brake Max Duration", "db_duration", "2106", "0", "3", "Maximum duration of diode braking = (db_duration + 1)*666ns."}, _
{"Loop1", "ATA Overshoot", "ATA Overshoot Threshold", "err_lth", "2106", "8", "4", "Overshoot threshold beyond which PWM pulses are not issued. A value of 0 disables the feature. 4 mV Q."}, _
{"Loop1", "ATA Overshoot", "Enable Body Brake", "diode_brake", "2112", "8", "1", "During load release, enable diode braking."}, _
{"Loop1", "ATA Overshoot", "Body Braking Freq Threshold", "bbrk_freq_th", "2116", "9", "2", "load oscillation frequency below which body braking is allowed. 0 = 187.6 KHz, 1 = 281.4 KHz, 2 = 375.2 KHz, 3 = 469 KHz."}, _
{"Loop1", "ATA UnderShoot", "ATA D term", "fc_d", "2100", "0", "4", "ATA differential term. Resolution is 2^3."}, _
{"Loop1", "ATA UnderShoot", "ATA undershoot threshold", "fc_hth", "2100", "4", "4", "Undershoot threshold when ATA will start. Creates large error signal when in PS0, signifying undershoot. 4 mV Q.A value of 15 disables this."}, _
{"Loop1", "ATA UnderShoot", "Shape Term", "fc_shape", "2100", "8", "3", "ATA response non-linear shaping term. (approx resolution is 3%)."}, _
{"Loop1", "ATA UnderShoot", "ATA P term", "fc_p", "2100", "11", "5", "ATA proportional term (0 disable ATA). Resolution is 2^-2."}, _
{"Loop1", "ATA UnderShoot", "ATA Offset", "v_lift", "2104", "12", "4", "added voltage offset during load oscillation. 2 mV Q."}, _
{"Loop1", "ATA UnderShoot", "ATA error slope threshold", "fc_slope_th", "2106", "13", "3", "slope threshold when ATA will start. 12 mV/us Q."}, _
{"Loop1", "Configuration", "VOUT Control Mode", "sel_svid_or_pmbus", "2090", "9", "1", "Select whether SVID (0) or PMBus (1) controls VOUT. SVID is selected after reset. Note that two manufacturer-specific PMBus commands perform a similar function: SVI_PMBUS_CONTROL (HP) and SVID_PMBUS_CONTROL (Torritix). Any of these methods can selectthe PMBus to control VOUT. All three must be select SVID in order for SVID to control VOUT."}, _
{"Loop1", "Configuration", "VOUT Max Limit", "vmax_value", "2110", "12", "4", "This encoded value sets the maximum voltage allowed at the DAC input. The voltage setting is(0.755V + vmax_value*120mV). DAC resolution is 5mV."}, _
{"Loop1", "Current Sense", "DCR Temp Sense Adjust", "tc_offset", "2088", "0", "4", "dcr_tc = (32 + tc_offset)/2^13, rdson_tc = tc_offset/2^13, where tc_offset is signed 2's complement."}, _
{"Loop1", "Current Sense", "Enable DCR Sense", "dcr_sense", "2090", "8", "1", "1=dcr current sense. 0=rdson current sense."}, _
{"Loop1", "Current Synthesis", "Inductance Value Reciprocal", "inductance_reciprocal", "2108", "0", "8", "value = 1024 * 20.833/inductor value (in nH)."}, _
{"Loop1", "Current Synthesis", "P term", "isyn_p", "2118", "1", "3", "Current synthesis P term. P = 2^(reg_val-8)."}, _
{"Loop1", "Current Synthesis", "Ignore ADC Output Window", "isyn_ig_window", "2118", "4", "2", "During current synthesis ignore ADC output if pwm low time is less than this window. Q = 160 ns."}, _
{"Loop1", "Current Synthesis", "I term", "isyn_i", "2118", "6", "2", "Current synthesis I term. I = 2^(reg_val-14)."}, _
{"Loop1", "Current Synthesis", "Driver Fall Edge Delay", "pwm_neg_dly", "2118", "10", "2", "The delay added to PWM -ve edge to mimic the driver for phase current synthesis. Q = 10 ns (10-80 ns)."}, _
{"Loop1", "Current Synthesis", "Dr Blade Mode", "dr_blade_mode", "2118", "12", "1", "1=enable dr_blade driver compatibility mode."}, _
{"Loop1", "Current Synthesis", "Driver Rising edge Delay", "pwm_pos_dly", "2118", "13", "3", "The delay added to PWM +ve edge to mimic the driver for phase current synthesis. Q = 10 ns (20-90 ns)."}, _
{"Loop1", "Diode Emulation/PS2/3 Mode", "Double DE Pulse Width", "diode_emu_x2", "2088", "4", "1", "1=doubles ON/OFF times for diode emulation. Used when using large L & C."}, _
{"Loop1", "Diode Emulation/PS2/3 Mode", "DE pulse width", "diode_emu_pw", "2088", "5", "3", "Fixed pulse width 'on' time during diode emulation. on time = (4+de_pw[1:0] x 2^(de_pw[2]))*sqrt(Vo/(Vi.(Vi-Vo)))*11.49*20.83 ns."}, _
{"Loop1", "Diode Emulation/PS2/3 Mode", "DE Start Threshold", "diode_emu_thresh", "2088", "9", "3", "Error threshold to start a pulse during diode emulation. The resolution is 4mv."}, _
{"Loop1", "Diode Emulation/PS2/3 Mode", "DE off time adjust", "de_off_time_adj", "2088", "12", "4", "Reduction in the diode emulation off time, to adjust for some drivers. Q=62.5 ns"}, _
{"Loop1", "Diode Emulation/PS2/3 Mode", "All Phases on Threshold", "le_th", "2090", "12", "4", "error threshold to go from discontinuous to continuous mode. Creates large error signal when in PS1/2/3, signifying undershoot.Threshold = (2+val)*4 mV. A value of 15 disables this."}, _
{"Loop1", "Diode Emulation/PS2/3 Mode", "Enable Automatic DE mode", "auto_ps_mode", "2098", "11", "1", "Enables automatic power state mode."}, _
{"Loop1", "Diode Emulation/PS2/3 Mode", "DE Mode Current Threshold", "inductor_ni_thresh", "2112", "10", "6", "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution=1/4 A."}, _
{"Loop1", "DVID", "Default Slow Slew Rate", "svid_slew_rate_slow_dflt", "2080", "8", "2", "The default Slow Slew Rate value. The slew rate is reset when ENABLE is deasserted.  Recommended settings: IMVP8 = 00; other modes = 01."}, _
{"Loop1", "DVID", "DVID Cap Up", "dvid_cap_up", "2086", "0", "8", "Load capacitance for dvid-up compensation. Unit 50 uF."}, _
{"Loop1", "DVID", "DVID Cap Down", "dvid_cap_down", "2086", "8", "8", "Load capacitance for dvid-down compensation. Unit 50 uF."}, _
{"Loop1", "DVID", "Set_VID Fast Rate", "svid_slew_rate_fast", "2096", "0", "4", "Set the output slew rate.  "}, _
{"Loop1", "DVID", "DVID speed reduction", "reduce_dvid_speed", "2098", "4", "2", "Reduce programmed DVID speed. 0= speed as programmed, 1= speed/2, 2= speed/4, 3= speed/8. Actual rates are shown inthe table for svid_slew_rate_fast."}, _
{"Loop1", "DVID", "Set_VID Slow Rate", "svid_slew_rate_slow", "2098", "6", "2", "Slows the output slew rate by a factor. 0= 1/2, 1= 1/4, 2= 1/8, 3= 1/16. In VR12.6, VR13 and IMVP8 modes, the slow slew rateis reset to the value in svid_slew_rate_slow_dflt when the output is disabled."}, _
{"Loop1", "Faults Enable", "Enable TOUT Pin Fault", "tsen_fault_shutdown", "2080", "10", "1", "Shutdown the output in response to a TSEN fault."}, _
{"Loop1", "Faults Enable", "Enable TOUT Pin Fault Reporting", "tsen_fault_en", "2080", "11", "1", "Enable TSEN fault reporting."}, _
{"Loop1", "Faults Enable", "Enable OCP in PS1", "psi_oc_en", "2110", "0", "1", "Over current fault enable during power states other than 0. 1 = shutdown loop, 0 = add phases."}, _
{"Loop1", "Faults Enable", "Phase Fault Enable", "pi_fault_en", "2112", "9", "1", "Enable phase current fault. If the current in any phase is too high/low, the loop is shutdown."}, _
{"Loop1", "Faults OCP", "Phase Current Limit", "phase_current_limit", "2108", "8", "8", "phase current limit for pulse by pulse current limiting. Q = 1/2 A. All 1s disables phase current limiting."}, _
{"Loop1", "Faults OCP", "PS1 OC limit", "psi_oc_limit", "2110", "1", "6", "Over current limit for power states other than 0. Q = 2A."}, _
{"Loop1", "Faults OVP", "Enable Relative OVP Threshold", "relative_ovp_thresh_en", "2080", "0", "1", "Use register relative_ovp_thresh to specify the OVP threshold. This register overrides the PMBus commands."}, _
{"Loop1", "Faults OVP", "Relative OVP Threshold", "relative_ovp_thresh", "2080", "1", "3", "Specify the relative OVP threshold."}, _
{"Loop1", "Faults OVP", "Enable Comparator for OVP", "c_comp_ovp_en", "2104", "4", "1", "Enable the common compartor. 1= use the common comparator for OVP. 0= use the ADC for OVP (248 mV)."}, _
{"Loop1", "Faults OVP", "Disable OVP When Chip is Disabled", "en_ovp_on_disable", "2104", "6", "1", "Set this bit to enable over-voltage detection when the chip is disabled."}, _
{"Loop1", "Faults UVP", "Relative UVP Threshold", "relative_uvp_thresh", "2080", "5", "3", "Specify the relative UVP threshold. Uses the same encoding as relative_ovp_thresh.  0 = 50mv.  1 = 100mv.  2 = 150mv.  3 = 200mv.  4 = 250mv.  5 = 300mv.  6 = 350mv.  7 = 400mv. "}, _
{"Loop1", "Faults UVP", "Enable Comparator for UVP", "c_comp_uvp_en", "2104", "5", "1", "Enable the common compartor. 1= use the common comparator for UVP. 0= use the ADC for UVP (248 mV)."}, _
{"Loop1", "INTEL Configuration", "ICCMAX", "icc_max", "2090", "0", "8", "The maximum total Icc supported by the loop. Resolution is 1A."}, _
{"Loop1", "INTEL Configuration", "VID DAC Step Size", "svid_vid_step_sel", "2092", "13", "1", "The default VID table is 5mV. Set this bit to use a 10mV VID table."}, _
{"Loop1", "INTEL Configuration", "SVID Lock", "svid_lock_vid", "2092", "14", "1", "A logic 1 locks the SVID interface from changing the current VID and PS setting. This gets unlocked if the CPUsends SetPS(0) or cycles the enable. 0 = unlock. 1 = lock."}, _
{"Loop1", "INTEL Configuration", "Enable VR_RDY HIGH on 0V", "svid_vr_ready_0v", "2092", "15", "1", "This bit determines the behavior when a SetVID=00h is issued. 0= shutdown. 1= stays ready. Reset by the SVIDinterface logic when the output is disabled."}, _
{"Loop1", "INTEL Configuration", "Enable VID settle on 0V decay", "vr_settled_at_0", "2094", "0", "1", "Controls whether the VID settled bit in SVID status_1 register is set after the output decays to 0V. 0: bit is notset. 1: bit is set."}, _
{"Loop1", "INTEL Configuration", "SVID Vout MAX", "svid_vout_max", "2094", "8", "8", "The maximum VID that the VR accepts on the SVID interface. Reset by the SVID interface logic when the output is disabled."}, _
{"Loop1", "Load Line", "Load Line Bandwidth", "loadline_bw", "2106", "3", "5", "Load line bandwidth. Value = (loadline_bw+1)*30 KHz."}, _
{"Loop1", "Manual Power State", "Enable Override Power State", "ps_override", "2098", "12", "1", "When set, force the Power State to the value in ps_override_val. We will continue to ACK SetPS commands."}, _
{"Loop1", "Manual Power State", "Override Power State", "ps_override_val", "2098", "13", "3", "Manually force the Power State to the value in this register."}, _
{"Loop1", "Offset", "Duty Cycle Adjust", "dutyc_adj", "2080", "12", "4", "This register is used to adjust(reduce) the measured duty cycle to compensate for a non-ideal driver.Unit 1/256 (or ~0.4%). Only changes input current calculation. 2's complement."}, _
{"Loop1", "Offset", "Vout offset", "svid_fine_offset", "2096", "4", "4", "High-resolution VOUT offset, in DAC steps. Acadia DAC resolution is 5mV. Value is 2's complement, range is +8 to -7."}, _
{"Loop1", "Offset", "SVID Vout Offset", "svid_vout_offset", "2096", "8", "8", "VOUT offset, in VID steps. Value is 2's complement. Reset by the SVID interface logic when the output is disabled."}, _
{"Loop1", "Offset", "Temp Offset", "temperature_offset", "2110", "7", "5", "Temperature offset trim. 2's complement, [s5.0]."}, _
{"Loop1", "Offset", "Per Phase Iin Offset", "iin_per_phase_offset", "2116", "3", "5", "A signed per-phase offset to adjust the estimated input current. Q = 1/128 A. 2's complement."}, _
{"Loop1", "Offset", "Iin pos offset", "iin_fixed_offset", "2116", "11", "5", "A fixed offset (2's complement) to adjust the estimated input current. Q = 1/32 A. 2's complement."}, _
{"Loop1", "Phase Balance", "HSBPAL exit delay", "hspb_exit_latency", "2098", "0", "4", "The delay to get out of high speed phase balance mode. Q = 333 ns."}, _
{"Loop1", "Phase Balance", "HSPBAL Entry Delay", "hspb_enter_latency", "2098", "8", "3", "The delay to get into high speed phase balance mode. Q = 333 ns."}, _
{"Loop1", "Phase Balance", "HSPB Current Threshold", "hspb_thresh", "2102", "3", "5", "Current difference (between phases) threshold to start high speed phase balance. Q = 1 A."}, _
{"Loop1", "Phase Balance", "HSPB Error threshold", "hspb_err_th", "2102", "8", "4", "If error exceeds this window, it contributes to the frequency calculation for high speed phase balance. 4 mV Q."}, _
{"Loop1", "Phase Balance", "HSPB Freq Threshold", "hspb_freq_th", "2102", "12", "4", "load oscillation frequency below which high speed phase balance is disabled. A value of 0 always allows highspeed phase balance. Q level is 46.9 KHz."}, _
{"Loop1", "Phase Balance", "Enable Low Speed Phase Balance", "lspb_en", "2104", "7", "1", "Enable for low speed phase balance."}, _
{"Loop1", "PID", "P Term", "kp", "2082", "2", "6", "Single-phase proportional coefficient. Value = (4+kp[1:0]) * 2^(kp[5:2]-9)."}, _
{"Loop1", "PID", "I Term", "ki", "2082", "10", "6", "Single-phase integration coefficient. Value = (4+ki[1:0]) * 2^(ki[5:2]-21)."}, _
{"Loop1", "PID", "D Term", "kd", "2084", "2", "6", "Single-phase differentiation coefficient. Value = (4+kd[1:0]) * 2^(kd[5:2]-10)."}, _
{"Loop1", "PID", "Pole 1", "kpole1", "2084", "8", "4", "Single-phase pole1 coefficient. c = (4+kpole1[1:0]) * 2^(kpole1[3:2]-9). Bandwidth = (c * 48e6)/(pi * (4 - 4*c - c^2)^0.5)."}, _
{"Loop1", "PID", "Pole 2", "kpole2", "2084", "12", "4", "Single-phase pole2 coefficient. c = (4+kpole2[1:0]) * 2^(kpole2[3:2]-8). Bandwidth = (c * 24e6)/(pi * (4 - 4*c - c^2)^0.5)."}, _
{"Loop1", "PWM", "Min Pulse Width", "min_pulse_width", "2104", "8", "4", "The minimum pulse width for the pwm signal = (min_pulse_width*10) ns."}, _
{"Loop1", "Startup", "VBOOT", "svid_vboot", "2092", "0", "8", "The Vboot voltage during start-up. 0V can be set by using the value of 0xFE. Values are in VID resolution. In MPOLmode on Loop 2, these bits represent the delay between loop 1 start-up and loop 2 start-up (resolution=2.66 us, range =[0, 680 us])."}, _
{"Loop1", "SVID Alert Configuration", "Enable Alert on DAC", "dvid_alert_mode", "2092", "8", "1", "1= set ALERT when the DAC gets to the target voltage. 0= set ALERT when the output voltage reaches the target voltage."}, _
{"Loop1", "SVID Alert Configuration", "Enable ALERT on DECAY", "svid_alert_in_decay", "2092", "9", "1", "The SVID alert behavior in case of a SetVID Decay. 0= don't set the alert. 1= set the alert."}, _
{"Loop1", "SVID Alert Configuration", "Enable ALERT on 0V", "svid_alert_on_0v", "2092", "10", "1", "SVID configuration."}, _
{"Loop1", "SVID Alert Configuration", "Enable ALERT on Slew Rate", "svid_alert_on_slew_rate", "2092", "11", "1", "Sets alert according to slew rate (=1) or according to DAC (=0)."}, _
{"Loop1", "SVID Alert Configuration", "Enable ALERT on Start Up", "svid_alert_on_startup", "2092", "12", "1", "SVID VR 12.5 configuration."}, _
{"Loop1", "PMBus", "L1_CMD_OPERATION", "OPERATION", "2562", "8", "8", ""}, _
{"Loop1", "PMBus", "L1_CMD_ON_OFF_CONFIG", "ON_OFF_CONFIG", "2564", "8", "8", ""}, _
{"Loop1", "PMBus", "L1_CMD_VOUT_DROOP", "VOUT_DROOP", "2640", "0", "16", ""}, _
{"Loop1", "PMBus", "L1_CMD_FREQUENCY_SWITCH", "FREQUENCY_SWITCH", "2662", "0", "16", ""}, _
{"Loop1", "PMBus", "L1_CMD_VIN_ON", "VIN_ON", "2666", "0", "16", ""}, _
{"Loop1", "PMBus", "L1_CMD_VIN_OFF", "VIN_OFF", "2668", "0", "16", ""}, _
{"Loop1", "PMBus", "L1_CMD_VOUT_OV_FAULT_LIMIT", "VOUT_OV_FAULT_LIMIT", "2688", "0", "16", ""}, _
{"Loop1", "PMBus", "L1_CMD_VOUT_UV_FAULT_LIMIT", "VOUT_UV_FAULT_LIMIT", "2696", "0", "16", ""}, _
{"Loop1", "PMBus", "L1_CMD_IOUT_OC_FAULT_LIMIT", "IOUT_OC_FAULT_LIMIT", "2700", "0", "16", ""}, _
{"Loop1", "PMBus", "L1_CMD_IOUT_OC_FAULT_RESPONSE", "IOUT_OC_FAULT_RESPONSE", "2702", "8", "8", ""}, _
{"Loop1", "PMBus", "L1_CMD_OT_FAULT_LIMIT", "OT_FAULT_LIMIT", "2718", "0", "16", ""}, _
{"Loop1", "PMBus", "L1_CMD_OT_WARN_LIMIT", "OT_WARN_LIMIT", "2722", "0", "16", ""}, _
{"Loop1", "PMBus", "L1_CMD_VIN_OV_FAULT_LIMIT", "VIN_OV_FAULT_LIMIT", "2730", "0", "16", ""}}
End Module
