''' <summary>
''' Module members are implicitly Shared and are promoted to the enclosing namespace. Code in
''' ElviNex can therefore use EvsanorRegDesigner without the module name, and the whole
''' application shares one copy.
''' </summary>
Module EvsanorRegisterDesigner
    ''' <summary>
    ''' Each row holds eight text columns: section (Common, Loop0 or Loop1), group, display label,
    ''' field name, three decimal numbers stored as strings that callers must parse, and a
    ''' description that may be empty or carry HTML or ENUMBEGIN...ENUMEND markup. The numbers read
    ''' as address, start bit and bit width: the seven rows at 36 cover bits 0, 1-7, 8, 9, 10-11, 12
    ''' and 13-15 without overlap. Loop1's non-PMBus rows repeat Loop0's field names 1024 higher
    ''' (1056 becomes 2080), while both loops' PMBus rows share 3074-3242, so lookups by name or
    ''' address must also match the section.
    ''' </summary>
    Public EvsanorRegDesigner As String(,) = New String(,) { _
       {"Common", "AVS", "AVS SRM Alert Disable", "avs_alert_req_disable", "36", "0", "1", "If set, the funtion that avs slave requesting master alert will be disabled."}, _
      {"Common", "AVS", "AVS Idle Enter Delay", "avs_idle_enter_delay", "36", "1", "7", "The delay, in number of core clock cycles after synchronization, that avs slave will claim bus is idle."}, _
      {"Common", "AVS", "AVS Timeout Value", "avs_timeout_value", "46", "0", "8", "This value multiplied by 8*(48Mhz clock cycle) = 166.7 ns resolution, in which the VAS Bu"}, _
      {"Common", "AVS", "Source Select for Warn# Pin", "warn_src_sel", "58", "6", "2", "Source select for warn# pin. 2'b00: IOUT_OC_WARN, 2'b01: IIN_OC_WARN, 2'b10: PIN_OP_WARN, 2'b11: POUT_OP_WARN."}, _
      {"Common", "AVS", "AVS Local Addr 1", "avs_local_addr_1", "58", "8", "4", "AVS slave select address for loop 1."}, _
      {"Common", "AVS", "AVS Local Addr 2", "avs_local_addr_2", "58", "12", "4", "AVS slave select address for loop 2."}, _
      {"Common", "AVS", "AVS Iout Bandwith", "avs_iout_bw", "70", "0", "2", "Sets the AVS Iout (IMON) bandwidth for both the loops. 0 = 2.5 KHz, 1 = 5 KHz, 2 = 7.5 KHz, 3 = 60 KHz."}, _
      {"Common", "Configuration", "Sleep mode on POR Enable", "por_sleep_mode_en", "34", "12", "1", "This bit prepares the Power-On Reset circuit to act on the SLEEP input pin. The arming clock runs when this bit is asserted."}, _
      {"Common", "Configuration", "Loop2 active PS1 Phases", "loop_2_phase_active_ps1", "36", "9", "1", "The number of active phases in PS1 mode. 0 = 1 phase, 1 = 2 phases."}, _
      {"Common", "Configuration", "Loop2 active Phases", "loop_2_phase_active_max", "36", "10", "2", "The maximum number of phases that can be active on loop 2 = <em>loop_2_phase_active_max + 1</em>."}, _
      {"Common", "Configuration", "Loop1 active PS1 Phases", "loop_1_phase_active_ps1", "36", "12", "1", "The number of active phases in PS1 mode. 0 = 1 phase, 1 = 2 phases."}, _
      {"Common", "Configuration", "Loop1 active Phases", "loop_1_phase_active_max", "36", "13", "3", "The maximum number of phases that can be active on loop 1 = <em>loop_1_phase_active_max + 1</em>."}, _
      {"Common", "Configuration", "Disable Loop Output", "disable_output", "64", "6", "2", "These bits are used to hold the corresponding output in a low-power state. They cannot be used as on/off switches for the outputs. [1]=Loop 1, [0]=Loop 0."}, _
      {"Common", "Configuration", "Loop2 Enable Threshold", "d2p_imon_smb_alert_catflt_lvt_thresh", "70", "8", "1", "Sets the input threshold level (0=TTL, 1=LVT) for the corresponding multi-function pad"}, _
      {"Common", "Configuration", "Loop1 Enable Threshold", "d2p_enable_lvt_thresh", "72", "0", "1", "Sets the input threshold level (0=TTL, 1=LVT) for the EN input pads"}, _
      {"Common", "Faults Enable", "VAUX UV Fault Enable", "vaux_uv_en", "34", "1", "1", "Enable Vaux undervoltage fault protection. The thresholds are set by <em>vaux_uv_hth</em> and <em>vaux_uv_lth</em>."}, _
      {"Common", "Faults Enable", "VCC UV Fault Enable", "vcc_uv_en", "34", "2", "1", "Enable VCC undervoltage fault protection. The threshold is fixed at 2.64V with 0.165V hysteresis."}, _
      {"Common", "Faults Enable", "Global Fault Enable", "global_fault_en", "34", "11", "1", "When set, any fault that causes one output to shut down will cause all outputs to shut down."}, _
      {"Common", "Faults Enable", "Phase Overcurrent Flag Enable", "enable_poc_flag", "68", "1", "1", "Enable phase overcurrent warning flag in the status registers. Setting this flag to zero disables the feature and clears the flag."}, _
      {"Common", "Faults OCP", "Enable OCP on CATFLT pin", "en_iout_oc_on_cat_fault", "42", "8", "1", "Enable IOUT OC fault to assert the CAT_FAULT pin."}, _
      {"Common", "Faults OVP", "Enable LSFET release", "vcpu_high_release_en", "34", "0", "1", "Enable the release of the low-side FETs if the output voltage is below 0.5V after a VCPU high fault. ENUMBEGIN{'dont release'=>0, 'release'=>1}ENUMEND"}, _
      {"Common", "Faults OVP", "Start-up OVP Fixed Threshold", "fixed_ovp_thresh", "34", "3", "2", ""}, _
      {"Common", "Faults Temperature", "VR_HOT pin configuration", "vrhot_mode", "42", "13", "3", "The functionality of the VRHOT pin. 0= vrhot. 1= vrhot or Icritical. 2= vrhot or OCP. 3= Icritical, 4= ext tsen."}, _
      {"Common", "Faults Vin", "Vaux On Threshold", "vaux_uv_hth", "66", "0", "8", "The voltage over which the Vaux UV fault will be removed. Resolution is 1/32 V."}, _
      {"Common", "Faults Vin", "Vaux OFF Threshold", "vaux_uv_lth", "66", "8", "8", "The voltage under which the Vaux UV fault will be declared. Resolution is 1/32 V."}, _
      {"Common", "Faults Vin", "vin_uvp_en", "vin_uvp_en", "128", "4", "1", "Enable VIN under-voltage protection."}, _
      {"Common", "GPR", "Customer GPR", "gpr_customer", "60", "0", "16", "General purpose register for customer use."}, _
      {"Common", "I2C/PMBus Address", "I2C NVM address", "i2c_device_addr", "32", "1", "7", "Sets the I2C device address. If set to 0, the I2C interface is effectively disabled. In test mode, th"}, _
      {"Common", "I2C/PMBus Address", "PMBUS NVM address", "pmb_device_addr", "32", "9", "7", "<a id=pmb_device_addr></a> Sets the PMBus device address. If set to 0, the PMBus interface is effectivel"}, _
      {"Common", "I2C/PMBus Address", "I2C/PMBUS addess offset Enable", "i2c_use_addr_offset", "88", "3", "1", "The I2C and PMBus device addresses reset to 0x10 and 0x40. They can also be loaded from the OTP. If thi"}, _
      {"Common", "I2C/PMBus Setting", "Prevent CML Fault During Bus Scan", "pmb_no_cml_on_bus_scan", "34", "8", "1", "Set this to prevent CML faults for too-short commands produced by unenlightened I2C/PMBus bus scans"}, _
      {"Common", "I2C/PMBus Setting", "Pmbus Page Retain", "pmb_page_plus_latch_new_page", "34", "9", "1", "When set, the Page received in a PAGE_PLUS PMBus command will be retained. Otherwise the Page numbe"}, _
      {"Common", "I2C/PMBus Setting", "PMBUS MFR ID", "pmb_mfr_id", "50", "0", "16", "The 16-bit ASCII code for the manufacturers ID. ASCII='IXLAVO', hex=0x4952, decimal=18770."}, _
      {"Common", "I2C/PMBus Setting", "PMBUS MFR Date", "pmb_mfr_date", "52", "0", "16", "Manufacturer date byte1."}, _
      {"Common", "I2C/PMBus Setting", "PMBUS MFR Model", "pmb_mfr_model", "54", "0", "16", "Manufacturer model."}, _
      {"Common", "I2C/PMBus Setting", "PMBUS MFR Revision", "pmb_mfr_revision", "56", "0", "16", "Manufacturer revision."}, _
      {"Common", "I2C/PMBus Setting", "Disable PMBUS timeout", "pmb_timeout_disable", "58", "0", "1", "Debug only. 1=disable timeout on PMBus."}, _
      {"Common", "I2C/PMBus Setting", "Disable PMBUS Alert", "pmb_salert_disable", "58", "1", "1", "Disable the SALERT pin. ENUMBEGIN{'SALERT not supported'=>1, 'SALERT is supported'=>0}ENUMEND"}, _
      {"Common", "I2C/PMBus Setting", "PEC Mode", "pmb_pec_mode", "58", "2", "2", "PMBus PEC mode. In mode 0 (automatic mode), the logic sinks/sources a PEC byte if the bus master strobes an extra byte following a normal transfer. In mode 1 (PEC Off), inclusion of a PEC byte will cause a CML error (Other Communication Fault). In mode 2 (PEC On), omission of a PEC byte will cause a CML error (Other Communication Fault). ENUMBEGIN{automatic_pec=>0, pec_off=>1, pec_always_on=>2,}ENUMEND"}, _
      {"Common", "I2C/PMBus Setting", "PMBUS User Data_00", "pmb_user_data_00", "84", "0", "16", "Storage for the USER_DATA_00 PMBus command. It's basically a scratch pad."}, _
      {"Common", "I2C/PMBus Setting", "PMBUS User Data_01", "pmb_user_data_01", "86", "0", "16", "Storage for the USER_DATA_01 PMBus command. It's basically a scratch pad."}, _
      {"Common", "I2C/PMBus Setting", "Add I2C delay", "i2c_add_dout_hold", "88", "4", "1", "Set this bit to provide additional hold time (SCL to SDA) for outgoing I2C data."}, _
      {"Common", "I2C/PMBus Setting", "Enable 1MHz I2C", "i2c_add_din_hold", "88", "5", "1", "Set this bit to provide additional hold time (SCL to SDA) for incoming I2C data. Enable this when th"}, _
      {"Common", "I2C/PMBus Setting", "I2C/PMBUS Address Lock", "i2c_pmb_addr_lock", "148", "13", "1", "Set this bit to lock I2C and PMBus address registers."}, _
      {"Common", "Input Current Sense", "Iin Offset", "fixed_measured_iin_offset", "62", "1", "5", "2's complement offset to the measured IIN. Q = 1/32 A."}, _
      {"Common", "Input Current Sense", "Pi Cal Correction Enable", "pi_cal_correct_en", "90", "2", "1", "pi calibration correction enable for single compl. pair."}, _
      {"Common", "Input Current Sense", "Adjust Iin Gain", "iin_gain_adj", "90", "3", "5", "digital gain adjust for pi iin sense. 1+(val/128)."}, _
      {"Common", "Input Current Sense", "Iin Output Amplifier Gain", "pi_iin_output_amp_gain", "90", "8", "1", "pi output amplifier gain selection, 0 for Av=20, 1 for Av=10"}, _
      {"Common", "Input Current Sense", "Select Iin Configuration", "iin_config_select", "90", "9", "3", "vin isense configuration enable, reporting selection"}, _
      {"Common", "Input Power", "Measured Input Power Scale Factor", "input_current_scale", "42", "10", "2", "conversion factor of input current to ADC voltage. 1A = 20mV (0), 40mV (1), 50mV (2), 100mV (3)."}, _
      {"Common", "Input Power", "P_IN ALERT# Threshold", "svid_pin_alert_thresh", "48", "0", "8", "SVID Pwr_In_Alert assertion threshold (2Fh).  VR13 or IMPV8 modes only. [u8.-1]. <em>VR13/IMVP8: reset by the SVID interface logic when the output is disabled.</em>"}, _
      {"Common", "INTEL Configuration", "Enable ICC_MAX and Temp_MAX hysteresis", "svid_hysteresis_en", "44", "0", "1", "Enables hysteresis on the ICC_max and TEMP_max indicators used for SVID alert."}, _
      {"Common", "INTEL Configuration", "Enable ISENSE Shutdown Disable", "ps3_isense_shutdown_disable", "48", "13", "1", "When this bit is set, isense will not be shutdown during ps3 mode."}, _
      {"Common", "INTEL Configuration", "PS4 Allow LSADC Shutdown", "ps4_allow_lsadc_shutdown", "48", "14", "1", "When set, the LS ADC will be placed in a low-power mode during PS4."}, _
      {"Common", "INTEL Configuration", "Enable PS4", "ps4_enable", "48", "15", "1", "SVID configuration."}, _
      {"Common", "INTEL Mode", "Enable VR12.5", "vr125_mode_nvm", "46", "15", "1", "SVID configuration."}, _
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
      {"Common", "Iout Calibration", "Enable I_Phase Calibration", "phase_gate", "130", "7", "1", "This register allows only 1 phase to operate per loop. Can be used for current sense gain trimming of each phase."}, _
      {"Common", "Iout Calibration", "Loop1 Select Phase", "L0_select_phase", "148", "3", "3", "Used to choose the 1 phase to operate in L0."}, _
      {"Common", "Iout Calibration", "Loop2 Select Phase", "L1_select_phase", "148", "6", "2", "Used to choose the 1 phase to operate in L1."}, _
      {"Common", "Noise Rejection Utilities", "Digital SCL Degitcher EN", "i2c_scl_deglitch_en", "88", "1", "1", "Enable the digital SCL deglitcher, for use in sampling data bits."}, _
      {"Common", "Noise Rejection Utilities", "Digital SDA Deglitcher EN", "i2c_sda_deglitch_en", "88", "2", "1", "Enable the digital SDA deglitcher, for use in Start and Stop symbol detection (not used for data bits)."}, _
      {"Common", "Power Saving", "Enable VSEN Comparator power down Disable", "comp_pwr_dn_disable", "34", "10", "1", "Vsense comparators are powered down during ps3. 1= disables this feature."}, _
      {"Common", "Power Saving", "Phase 2 on Threshold", "loop_1_phase1_thresh", "38", "0", "4", "The current threshold for loop 1, above which it is 2 phase operation. (2*val - 3) A."}, _
      {"Common", "Power Saving", "Phase 3 on Delta", "loop_1_phase2_delta", "38", "4", "4", "Value when added to loop_1_phase1_thresh gives loop_1_phase2_thresh, the current threshold above which it i"}, _
      {"Common", "Power Saving", "Phase 4 on Delta", "loop_1_phase3_delta", "38", "8", "4", "Value, when added to loop_1_phase2_thresh gives loop_1_phase3_thresh, the current threshold above which it i"}, _
      {"Common", "Power Saving", "Phase 5 on Delta", "loop_1_phase4_delta", "38", "12", "4", "Value, when added to loop_1_phase3_thresh gives loop_1_phase4_thresh, the current threshold above which it i"}, _
      {"Common", "Power Saving", "Phase 6 on Delta", "loop_1_phase5_delta", "40", "0", "4", "Value, when added to loop_1_phase4_thresh gives loop_1_phase5_thresh, the current threshold above which it i"}, _
      {"Common", "Power Saving", "Phase 7,8 on Delta", "loop_1_phase6_delta", "40", "4", "4", "Value, when added to loop_1_phase5/6_thresh gives loop_1_phase6/7_thresh, the current threshold above which it i"}, _
      {"Common", "Power Saving", "Loop2 phase 2 on Threshold", "loop_2_phase1_thresh", "40", "8", "4", "The current threshold for loop 2, above which it is 2 phase operation. (2*val - 3) A."}, _
      {"Common", "Power Saving", "Loop2 phase 3,4 on Delta", "loop_2_phase2_delta", "40", "12", "4", "Value when added to loop_2_phase1,2_thresh gives loop_2_phase2/3_thresh, the current threshold above which it i"}, _
      {"Common", "PWM", "Enable Loop1 ATS Drive", "pwm_en_ats_loop_1", "62", "6", "1", "Enable active tri-state PWM drivers for loop 1."}, _
      {"Common", "PWM", "Enable Loop2 ATS Drive", "pwm_en_ats_loop_2", "62", "7", "1", "Enable active tri-state PWM drivers for loop 2."}, _
      {"Common", "PWM", "PWM8 tri-state Enable", "d2p_pwm_en_tri_state_boost_mod8", "62", "9", "1", "Standard tri-state mode boost enable for PWM 8."}, _
      {"Common", "PWM", "PWM7 tri-state Enable", "d2p_pwm_en_tri_state_boost_mod7", "62", "10", "1", "Standard tri-state mode boost enable for PWM 7."}, _
      {"Common", "PWM", "PWM6 tri-state Enable", "d2p_pwm_en_tri_state_boost_mod6", "62", "11", "1", "Standard tri-state mode boost enable for PWM 6."}, _
      {"Common", "PWM", "PWM5 tri-state Enable", "d2p_pwm_en_tri_state_boost_mod5", "62", "12", "1", "Standard tri-state mode boost enable for PWM 5."}, _
      {"Common", "PWM", "PWM1-4 tri-state Enable", "d2p_pwm_en_tri_state_boost_mod14", "62", "13", "1", "Standard tri-state mode boost enable for PWM 1-4."}, _
      {"Common", "PWM", "Boost Cap Charge Time", "d2p_pwm_tri_state_1shot_del", "62", "14", "2", "Standard tri-state mode boost 1-shot timer selection"}, _
      {"Common", "Security", "Write Protect Mode", "write_protect_mode", "42", "2", "1", "<a id=protect_mode></a> Select the write protection mode for the USER section of the REGMAP"}, _
      {"Common", "Security", "Read Protect Mode", "read_protect_mode", "42", "3", "1", "Select the read protection mode for the CNFG, TRIM and USER sections of the REGMAP"}, _
      {"Common", "Security", "Write Protect Section", "write_protect_section", "42", "4", "2", "Select the REGMAP section to be write-protected. Writes to protected registers will be silently ignored"}, _
      {"Common", "Security", "Read Protect Section", "read_protect_section", "42", "6", "2", "Select the REGMAP section to be read-protected. Reads from protected registers return 0xFFFF"}, _
      {"Common", "Security", "User Password", "user_password", "92", "0", "16", "A 16 bit password that provides read/write protection for the USER section in all REGMAPs. Use of this password is enabled by the <a href=#protect_mode>Protect Section and Protect Mode</a> registers. See <a href=./doc/access_protection.html>Access Protection</a> for details. This register resets to zero, which is the default password. Once the password is set, access protection is enabled until <em>user_try_password</em> is set to the same value."}, _
      {"Common", "Startup", "Delay Mode", "EN_delay_mode", "64", "9", "3", "Specify the sequencing of the outputs based on the VR_EN pin(s). This is only useful when the Enable pin(s) are used to control the outputs (see the PMBus ON_OFF_CONFIG command). "}, _
      {"Common", "Startup", "Sequencing Delay Time", "EN_delay_time", "64", "13", "3", "Specify a startup delay for the loops."}, _
      {"Common", "Telemetry", "MAX IMON CODE", "imon_max_code", "34", "5", "3", "Code for IMON reference current. This register is saturated at 4. Imon ref current = 2^(imon_max_code+5) A"}, _
      {"Common", "Telemetry", "Telemetry Bandwidth", "telemetry_bw", "34", "13", "3", "Telemetry bandwidth for input and output currents, input and output voltages, and temperatures"}, _
      {"Common", "Telemetry", "Loop1 PMBUS IOUT resolution", "loop_1_read_iout_scale", "36", "8", "1", "Select the range/resolution for the PMBus command READ_IOUT. 0= [u9.1], 1= [u8.2]."}, _
      {"Loop0", "ATA", "ATA D term", "fc_d", "1076", "0", "4", "ATA differential term. Resolution is 2^3."}, _
      {"Loop0", "ATA", "ATA undershoot threshold", "fc_hth", "1076", "4", "4", "Undershoot threshold when ATA will start. Creates large error signal when in PS0, signifying undershoot. 4 mV Q"}, _
      {"Loop0", "ATA", "Shape Term", "fc_shape", "1076", "8", "3", "ATA response non-linear shaping term. (approx resolution is 3%)."}, _
      {"Loop0", "ATA", "ATA P term", "fc_p", "1076", "11", "5", "ATA proportional term (0 disable ATA). Resolution is 2^-2."}, _
      {"Loop0", "ATA", "ATA Offset", "v_lift", "1080", "12", "4", "added voltage offset during load oscillation. 2 mV Q."}, _
      {"Loop0", "ATA", "Body Brake Max Duration", "db_duration", "1082", "0", "3", "Maximum duration of diode braking = (db_duration + 1)*666ns."}, _
      {"Loop0", "ATA", "ATA Overshoot Threshold", "err_lth", "1082", "8", "4", "Overshoot threshold beyond which PWM pulses are not issued. A value of 0 disables the feature. 4 mV Q."}, _
      {"Loop0", "ATA", "ATA error slope threshold", "fc_slope_th", "1082", "13", "3", "slope threshold when ATA will start. 12 mV/us Q."}, _
      {"Loop0", "ATA", "Enable Body Brake", "diode_brake", "1088", "8", "1", "During load release, enable diode braking."}, _
      {"Loop0", "ATA", "Body Braking Freq Threshold", "bbrk_freq_th", "1092", "9", "2", "load oscillation frequency below which body braking is allowed. 0 = 187.6 KHz, 1 = 281.4 KHz, 2 = 375.2 KHz, 3 = 469 KHz."}, _
      {"Loop0", "AVS", "AVS Vout Voltage", "avs_vout_voltage", "1096", "0", "16", "AVS vout voltage target commanded by AVS master."}, _
      {"Loop0", "AVS", "AVS Transition Rate", "avs_transition_rate", "1098", "0", "16", "up and donw slew rate programmed by AVS master.[15:8] is for dvid up, [7:0] is for dvid down."}, _
      {"Loop0", "AVS", "AVS Vout Reset", "avs_vout_reset", "1100", "0", "16", "the VID target when a vout reset command is received from AVS master."}, _
      {"Loop0", "AVS", "AVS Alert Mask", "avs_alert_mask", "1102", "1", "15", "used to mask the status bit to generate alert, 1: block, 0: no block."}, _
      {"Loop0", "Configuration", "Enable PMBUS DAC control", "sel_svid_or_pmbus", "1066", "9", "1", "Select whether SVID (0) or PMBus (1) controls VOUT. SVID is selected after reset. Note that two manufacturer-specifi"}, _
      {"Loop0", "Configuration", "MAX DAC LIMIT", "vmax_value", "1086", "12", "4", "This encoded value sets the maximum voltage allowed at the DAC input. The voltage setting i"}, _
      {"Loop0", "Current Sense", "DCR Temp Sense Adjust", "tc_offset", "1064", "0", "4", "dcr_tc = (32 + tc_offset)/2^13, rdson_tc = tc_offset/2^13, where tc_offset is signed 2's complement."}, _
      {"Loop0", "Current Sense", "Enable DCR Sense", "dcr_sense", "1066", "8", "1", "1=dcr current sense. 0=rdson current sense."}, _
      {"Loop0", "Current Sense", "Inductance Value Reciprocal", "inductance_reciprocal", "1084", "0", "8", "value = 1024 * 20.833/inductor value (in nH)."}, _
      {"Loop0", "Current Sense", "Nominal Duty Cycle", "dutyc_nom", "1088", "0", "4", "Nominal duty cycle at which the isense gain factor is 1. [8, 83]/256 with Q of 5/256."}, _
      {"Loop0", "Current Sense", "Isense Duty Cycle Gain Coefficient", "isns_d_gain", "1088", "4", "4", "isense duty cycle gain coefficient. Q=1/8. isense duty cycle gain = 1 + isns_d_gain(D - dutyc_nom). 2's complement."}, _
      {"Loop0", "Current Sense", "Lower Vaux Boundary", "vaux_b1", "1090", "0", "4", "Lower Vaux boundary below which isense gain is < 1. [4.5, 6.375] V with Q = 0.125 V."}, _
      {"Loop0", "Current Sense", "Isense Vaux Gain 1", "isns_vaux_gain1", "1090", "4", "4", "isense vaux gain coefficient. Q=1/64. isense vaux gain = 1 + isns_vaux_gain1(vaux - vaux_b1)."}, _
      {"Loop0", "Current Sense", "Upper Vaux Boundary", "vaux_b2", "1090", "8", "4", "Upper Vaux boundary above which isense gain is > 1. [4.625, 6.5] V with Q = 0.125 V."}, _
      {"Loop0", "Current Sense", "Isense Vaux Gain 2", "isns_vaux_gain2", "1090", "12", "4", "isense vaux gain coefficient. Q=1/64. isense vaux gain = 1 + isns_vaux_gain2(vaux - vaux_b2)."}, _
      {"Loop0", "Current Sense", "Current synthesis P term", "isyn_p", "1094", "1", "3", "Current synthesis P term. P = 2^(reg_val-8)."}, _
      {"Loop0", "Current Sense", "Ignore ADC Output Window", "isyn_ig_window", "1094", "4", "2", "During current synthesis ignore ADC output if pwm low time is less than this window. Q = 160 ns."}, _
      {"Loop0", "Current Sense", "Current synthesis I term", "isyn_i", "1094", "6", "2", "Current synthesis I term. I = 2^(reg_val-14)."}, _
      {"Loop0", "Current Sense", "Driver Fall Edge Delay", "pwm_neg_dly", "1094", "10", "2", "The delay added to PWM -ve edge to mimic the driver for phase current synthesis. Q = 10 ns (10-80 ns)."}, _
      {"Loop0", "Current Sense", "Driver Rising edge Delay", "pwm_pos_dly", "1094", "13", "3", "The delay added to PWM +ve edge to mimic the driver for phase current synthesis. Q = 10 ns (20-90 ns)."}, _
      {"Loop0", "DVID", "Default Slow Slew Rate", "svid_slew_rate_slow_dflt", "1056", "8", "2", "The default Slow Slew Rate value. The slew rate is reset when ENABLE is deasserted. See <em>svid_slew_rate_slow</em"}, _
      {"Loop0", "DVID", "DVID Cap Up", "dvid_cap_up", "1062", "0", "8", "Load capacitance for dvid-up compensation. Unit 50 uF."}, _
      {"Loop0", "DVID", "DVID Cap Down", "dvid_cap_down", "1062", "8", "8", "Load capacitance for dvid-down compensation. Unit 50 uF."}, _
      {"Loop0", "DVID", "DVID BB delay", "dvid_body_brake_delay", "1070", "2", "2", "This determines how long body braking is disabled after an active DVID event. Delay - ((reg_value+1)*64+63)/96 us."}, _
      {"Loop0", "DVID", "Alert delay after DVID", "dvid_delay", "1070", "4", "4", "The time delay from when the DAC reaches the target voltage to when the error voltage is checked. As a side-effect"}, _
      {"Loop0", "DVID", "Fast DVID slew rate", "svid_slew_rate_fast", "1072", "0", "4", "Set the output slew rate"}, _
      {"Loop0", "DVID", "DVID speed reduction", "reduce_dvid_speed", "1074", "4", "2", "Reduce programmed DVID speed. 0= speed as programmed, 1= speed/2, 2= speed/4, 3= speed/8. Actual rates are shown i"}, _
      {"Loop0", "DVID", "Slow DVID slew rate", "svid_slew_rate_slow", "1074", "6", "2", "Slows the output slew rate by a factor. 0= 1/2, 1= 1/4, 2= 1/8, 3= 1/16. In VR12.6, VR13 and IMVP8 modes, the slow slew rat"}, _
      {"Loop0", "Faults Enable", "TOUT pin Fault Enable", "tsen_fault_shutdown", "1056", "10", "1", "Shutdown the output in response to a TSEN fault."}, _
      {"Loop0", "Faults Enable", "Enable TOUT Fault reporting", "tsen_fault_en", "1056", "11", "1", "Enable TSEN fault reporting."}, _
      {"Loop0", "Faults Enable", "Enable OCP in PS1", "psi_oc_en", "1086", "0", "1", "Over current fault enable during power states other than 0. 1 = shutdown loop, 0 = add phases."}, _
      {"Loop0", "Faults Enable", "Phase Fault Enable", "pi_fault_en", "1088", "9", "1", "Enable phase current fault. If the current in any phase is too high/low, the loop is shutdown."}, _
      {"Loop0", "Faults OCP", "Phase Current Limit", "phase_current_limit", "1084", "8", "8", "phase current limit for pulse by pulse current limiting. Q = 1/2 A. All 1s disables phase current limiting."}, _
      {"Loop0", "Faults OCP", "PS1 OC limit", "psi_oc_limit", "1086", "1", "6", "Over current limit for power states other than 0. Q = 2A."}, _
      {"Loop0", "Faults OVP", "Enable Relative OVP Threshold", "relative_ovp_thresh_en", "1056", "0", "1", "Use register <em>relative_ovp_thresh</em> to specify the OVP threshold. This register overrides the PMBus commands."}, _
      {"Loop0", "Faults OVP", "Relative OVP Threshold", "relative_ovp_thresh", "1056", "1", "3", "Specify the relative OVP threshold."}, _
      {"Loop0", "Faults OVP", "Enable Comparator for OVP", "c_comp_ovp_en", "1080", "4", "1", "Enable the common compartor. 1= use the common comparator for OVP. 0= use the ADC for OVP (248 mV)."}, _
      {"Loop0", "Faults OVP", "Disable OVP When Chip is Disabled", "en_ovp_on_disable", "1080", "6", "1", "Set this bit to enable over-voltage detection when the chip is disabled."}, _
      {"Loop0", "Faults UVP", "Enable Comparator for UVP", "c_comp_uvp_en", "1080", "5", "1", "Enable the common compartor. 1= use the common comparator for UVP. 0= use the ADC for UVP (248 mV)."}, _
      {"Loop0", "INTEL Configuration", "ICCMAX", "icc_max", "1066", "0", "8", "The maximum total Icc supported by the loop. Resolution is 1A."}, _
      {"Loop0", "INTEL Configuration", "DAC Step Size", "svid_vid_step_sel", "1068", "13", "1", "The default VID table is 5mV. Set this bit to use a 10mV VID table."}, _
      {"Loop0", "INTEL Configuration", "SVID Lock", "svid_lock_vid", "1068", "14", "1", "A logic 1 locks the SVID interface from changing the current VID and PS setting. This gets unlocked if the CP"}, _
      {"Loop0", "INTEL Configuration", "Enable VR_RDY HIGH on 0V", "svid_vr_ready_0v", "1068", "15", "1", "This bit determines the behavior when a SetVID=00h is issued. 0= shutdown. 1= stays ready. <em>Reset by the SVI"}, _
      {"Loop0", "INTEL Configuration", "Enable VID settle on 0V decay", "vr_settled_at_0", "1070", "0", "1", "Controls whether the VID settled bit in SVID status_1 register is set after the output decays to 0V. 0: bit is no"}, _
      {"Loop0", "INTEL Configuration", "Enable Slow ramp at DVID end", "dvid_slow_ramp_at_end", "1070", "1", "1", "Enables a slower rate at the end of a DVID (1/2 at 3 and 4 steps before the end and 1/4 at 2 and 1 step from the end)."}, _
      {"Loop0", "INTEL Configuration", "SVID Vout MAX", "svid_vout_max", "1070", "8", "8", "The maximum VID that the VR accepts on the SVID interface. <em>Reset by the SVID interface logic when the output is disabled.</em>"}, _
      {"Loop0", "Load Line", "Load Line Bandwidth", "loadline_bw", "1082", "3", "5", "Load line bandwidth. Value = (loadline_bw+1)*30 KHz."}, _
      {"Loop0", "Manual Power State", "Enable Override Power State", "ps_override", "1074", "12", "1", "When set, force the Power State to the value in <em>ps_override_val</em>."}, _
      {"Loop0", "Manual Power State", "Override Power State", "ps_override_val", "1074", "13", "3", "Manually force the Power State to the value in this register."}, _
      {"Loop0", "Offset", "Iin neg Offset", "dutyc_adj", "1056", "12", "4", "This register is used to adjust(reduce) the measured duty cycle to compensate for a non-ideal driver"}, _
      {"Loop0", "Offset", "Vout offset", "svid_fine_offset", "1072", "4", "4", "High-resolution VOUT offset, in DAC steps. Saddleback DAC resolution is 5mV. Value is 2's complement, range is +8 to -7."}, _
      {"Loop0", "Offset", "SVID Vout Offset", "svid_vout_offset", "1072", "8", "8", "VOUT offset, in VID steps. Value is 2's complement. <em>Reset by the SVID interface logic when the output is disabled.</em>"}, _
      {"Loop0", "Offset", "Temp Offset", "temperature_offset", "1086", "7", "5", "Temperature offset trim. 2's complement, [s5.0]."}, _
      {"Loop0", "Offset", "Per Phase Iin Offset", "iin_per_phase_offset", "1092", "3", "5", "A signed per-phase offset to adjust the estimated input current. Q = 1/128 A. 2's complement."}, _
      {"Loop0", "Offset", "Iin pos offset", "iin_fixed_offset", "1092", "11", "5", "A fixed offset (2's complement) to adjust the estimated input current. Q = 1/32 A. 2's complement."}, _
      {"Loop0", "Phase Balance", "HSBPAL exit delay", "hspb_exit_latency", "1074", "0", "4", "The delay to get out of high speed phase balance mode. Q = 333 ns."}, _
      {"Loop0", "Phase Balance", "HSPBAL Entry Delay", "hspb_enter_latency", "1074", "8", "3", "The delay to get into high speed phase balance mode. Q = 333 ns."}, _
      {"Loop0", "Phase Balance", "HSPB Current Threshold", "hspb_thresh", "1078", "3", "5", "Current difference (between phases) threshold to start high speed phase balance. Q = 1 A."}, _
      {"Loop0", "Phase Balance", "HSPB Error threshold", "hspb_err_th", "1078", "8", "4", "If error exceeds this window, it contributes to the frequency calculation for high speed phase balance. 4 mV Q."}, _
      {"Loop0", "Phase Balance", "HSPB Freq Threshold", "hspb_freq_th", "1078", "12", "4", "load oscillation frequency below which high speed phase balance is disabled. A value of 0 always allows hig"}, _
      {"Loop0", "Phase Balance", "Enable Low Speed Phase Balance", "lspb_en", "1080", "7", "1", "Enable for low speed phase balance."}, _
      {"Loop0", "PID", "P Term", "kp", "1058", "2", "6", "Single-phase proportional coefficient. Value = (4+<b>kp[1:0]</b>) * 2^(<b>kp[5:2]</b>-9)."}, _
      {"Loop0", "PID", "I Term", "ki", "1058", "10", "6", "Single-phase integration coefficient. Value = (4+<b>ki[1:0]</b>) * 2^(<b>ki[5:2]</b>-21)."}, _
      {"Loop0", "PID", "D Term", "kd", "1060", "2", "6", "Single-phase differentiation coefficient. Value = (4+<b>kd[1:0]</b>) * 2^(<b>kd[5:2]</b>-10)."}, _
      {"Loop0", "PID", "Pole 1", "kpole1", "1060", "8", "4", "Single-phase pole1 coefficient. c = (4+kpole1[1:0]) * 2^(kpole1[3:2]-9). Bandwidth = (c * 48e6)/(pi * (4 - 4*c - c^2)^0.5)."}, _
      {"Loop0", "PID", "Pole 2", "kpole2", "1060", "12", "4", "Single-phase pole2 coefficient. c = (4+kpole2[1:0]) * 2^(kpole2[3:2]-8). Bandwidth = (c * 24e6)/(pi * (4 - 4*c - c^2)^0.5)."}, _
      {"Loop0", "Power Saving", "Double DE Pulse Width", "diode_emu_x2", "1064", "4", "1", "1=doubles ON/OFF times for diode emulation. Used when using large L & C."}, _
      {"Loop0", "Power Saving", "DE pulse width", "diode_emu_pw", "1064", "5", "3", "Fixed pulse width 'on' time during diode emulation. on time = (4+de_pw[1:0] x 2^(de_pw[2]))*sqrt(Vo/(Vi.(Vi-Vo)))*11.49*20.83 ns."}, _
      {"Loop0", "Power Saving", "DE Start Threshold", "diode_emu_thresh", "1064", "9", "3", "Error threshold to start a pulse during diode emulation. The resolution is 4mv."}, _
      {"Loop0", "Power Saving", "DE off time adjust", "de_off_time_adj", "1064", "12", "4", "Reduction in the diode emulation off time, to adjust for some drivers. Q=62.5 ns"}, _
      {"Loop0", "Power Saving", "All Phases on Threshold", "le_th", "1066", "12", "4", "error threshold to go from discontinuous to continuous mode. Creates large error signal when in PS1/2/3, signifying undershoot"}, _
      {"Loop0", "Power Saving", "Enable Automatic DE mode", "auto_ps_mode", "1074", "11", "1", "Enables automatic power state mode."}, _
      {"Loop0", "Power Saving", "DE Mode Current Threshold", "inductor_ni_thresh", "1088", "10", "6", "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution=1/4 A."}, _
      {"Loop0", "PWM", "Min PWM output Pulse width", "min_pulse_width", "1080", "8", "4", "The minimum pulse width for the pwm signal = (min_pulse_width*10) ns."}, _
      {"Loop0", "PWM", "Enable Forced Off time", "force_off_time", "1082", "12", "1", "Forces a minimum off time of ~60ns between pulses of a phase."}, _
      {"Loop0", "Startup", "VBOOT", "svid_vboot", "1068", "0", "8", "The Vboot voltage during start-up. 0V can be set by using the value of 0xFE. Values are in VID resolution. In MPO"}, _
      {"Loop0", "Startup", "Dr Blade Mode", "dr_blade_mode", "1094", "12", "1", "1=enable dr_blade driver compatibility mode."}, _
      {"Loop0", "SVID Alert Configuration", "Enable Alert on DAC", "dvid_alert_mode", "1068", "8", "1", "1= set ALERT when the DAC gets to the target voltage. 0= set ALERT when the output voltage reaches the target voltage."}, _
      {"Loop0", "SVID Alert Configuration", "Enable ALERT on DECAY", "svid_alert_in_decay", "1068", "9", "1", "The SVID alert behavior in case of a SetVID Decay. 0= don't set the alert. 1= set the alert."}, _
      {"Loop0", "SVID Alert Configuration", "Enable ALERT on 0V", "svid_alert_on_0v", "1068", "10", "1", "SVID configuration."}, _
      {"Loop0", "SVID Alert Configuration", "Enable ALERT on Slew Rate", "svid_alert_on_slew_rate", "1068", "11", "1", "Sets alert according to slew rate (=1) or according to DAC (=0)."}, _
      {"Loop0", "SVID Alert Configuration", "Enable ALERT on Start Up", "svid_alert_on_startup", "1068", "12", "1", "SVID VR 12.5 configuration."}, _
      {"Loop0", "PMBus", "L0_CMD_OPERATION", "OPERATION", "3074", "8", "8", ""}, _
      {"Loop0", "PMBus", "L0_CMD_ON_OFF_CONFIG", "ON_OFF_CONFIG", "3076", "8", "8", ""}, _
      {"Loop0", "PMBus", "L0_CMD_VOUT_DROOP", "VOUT_DROOP", "3152", "0", "16", ""}, _
      {"Loop0", "PMBus", "L0_CMD_FREQUENCY_SWITCH", "FREQUENCY_SWITCH", "3174", "0", "16", ""}, _
      {"Loop0", "PMBus", "L0_CMD_VIN_ON", "VIN_ON", "3178", "0", "16", ""}, _
      {"Loop0", "PMBus", "L0_CMD_VIN_OFF", "VIN_OFF", "3180", "0", "16", ""}, _
      {"Loop0", "PMBus", "L0_CMD_VOUT_OV_FAULT_LIMIT", "VOUT_OV_FAULT_LIMIT", "3200", "0", "16", ""}, _
      {"Loop0", "PMBus", "L0_CMD_VOUT_UV_FAULT_LIMIT", "VOUT_UV_FAULT_LIMIT", "3208", "0", "16", ""}, _
      {"Loop0", "PMBus", "L0_CMD_IOUT_OC_FAULT_LIMIT", "IOUT_OC_FAULT_LIMIT", "3212", "0", "16", ""}, _
      {"Loop0", "PMBus", "L0_CMD_IOUT_OC_FAULT_RESPONSE", "IOUT_OC_FAULT_RESPONSE", "3214", "8", "8", ""}, _
      {"Loop0", "PMBus", "L0_CMD_OT_FAULT_LIMIT", "OT_FAULT_LIMIT", "3230", "0", "16", ""}, _
      {"Loop0", "PMBus", "L0_CMD_OT_WARN_LIMIT", "OT_WARN_LIMIT", "3234", "0", "16", ""}, _
      {"Loop0", "PMBus", "L0_CMD_VIN_OV_FAULT_LIMIT", "VIN_OV_FAULT_LIMIT", "3242", "0", "16", ""}, _
      {"Loop1", "ATA", "ATA D term", "fc_d", "2100", "0", "4", "ATA differential term. Resolution is 2^3."}, _
      {"Loop1", "ATA", "ATA undershoot threshold", "fc_hth", "2100", "4", "4", "Undershoot threshold when ATA will start. Creates large error signal when in PS0, signifying undershoot. 4 mV Q"}, _
      {"Loop1", "ATA", "Shape Term", "fc_shape", "2100", "8", "3", "ATA response non-linear shaping term. (approx resolution is 3%)."}, _
      {"Loop1", "ATA", "ATA P term", "fc_p", "2100", "11", "5", "ATA proportional term (0 disable ATA). Resolution is 2^-2."}, _
      {"Loop1", "ATA", "ATA Offset", "v_lift", "2104", "12", "4", "added voltage offset during load oscillation. 2 mV Q."}, _
      {"Loop1", "ATA", "Body Brake Max Duration", "db_duration", "2106", "0", "3", "Maximum duration of diode braking = (db_duration + 1)*666ns."}, _
      {"Loop1", "ATA", "ATA Overshoot Threshold", "err_lth", "2106", "8", "4", "Overshoot threshold beyond which PWM pulses are not issued. A value of 0 disables the feature. 4 mV Q."}, _
      {"Loop1", "ATA", "ATA error slope threshold", "fc_slope_th", "2106", "13", "3", "slope threshold when ATA will start. 12 mV/us Q."}, _
      {"Loop1", "ATA", "Enable Body Brake", "diode_brake", "2112", "8", "1", "During load release, enable diode braking."}, _
      {"Loop1", "ATA", "Body Braking Freq Threshold", "bbrk_freq_th", "2116", "9", "2", "load oscillation frequency below which body braking is allowed. 0 = 187.6 KHz, 1 = 281.4 KHz, 2 = 375.2 KHz, 3 = 469 KHz."}, _
      {"Loop1", "AVS", "AVS Vout Voltage", "avs_vout_voltage", "2120", "0", "16", "AVS vout voltage target commanded by AVS master."}, _
      {"Loop1", "AVS", "AVS Transition Rate", "avs_transition_rate", "2122", "0", "16", "up and donw slew rate programmed by AVS master.[15:8] is for dvid up, [7:0] is for dvid down."}, _
      {"Loop1", "AVS", "AVS Vout Reset", "avs_vout_reset", "2124", "0", "16", "the VID target when a vout reset command is received from AVS master."}, _
      {"Loop1", "AVS", "AVS Alert Mask", "avs_alert_mask", "2126", "1", "15", "used to mask the status bit to generate alert, 1: block, 0: no block."}, _
      {"Loop1", "Configuration", "Enable PMBUS DAC control", "sel_svid_or_pmbus", "2090", "9", "1", "Select whether SVID (0) or PMBus (1) controls VOUT. SVID is selected after reset. Note that two manufacturer-specifi"}, _
      {"Loop1", "Configuration", "MAX DAC LIMIT", "vmax_value", "2110", "12", "4", "This encoded value sets the maximum voltage allowed at the DAC input. The voltage setting i"}, _
      {"Loop1", "Current Sense", "DCR Temp Sense Adjust", "tc_offset", "2088", "0", "4", "dcr_tc = (32 + tc_offset)/2^13, rdson_tc = tc_offset/2^13, where tc_offset is signed 2's complement."}, _
      {"Loop1", "Current Sense", "Enable DCR Sense", "dcr_sense", "2090", "8", "1", "1=dcr current sense. 0=rdson current sense."}, _
      {"Loop1", "Current Sense", "Inductance Value Reciprocal", "inductance_reciprocal", "2108", "0", "8", "value = 1024 * 20.833/inductor value (in nH)."}, _
      {"Loop1", "Current Sense", "Nominal Duty Cycle", "dutyc_nom", "2112", "0", "4", "Nominal duty cycle at which the isense gain factor is 1. [8, 83]/256 with Q of 5/256."}, _
      {"Loop1", "Current Sense", "Isense Duty Cycle Gain Coefficient", "isns_d_gain", "2112", "4", "4", "isense duty cycle gain coefficient. Q=1/8. isense duty cycle gain = 1 + isns_d_gain(D - dutyc_nom). 2's complement."}, _
      {"Loop1", "Current Sense", "Lower Vaux Boundary", "vaux_b1", "2114", "0", "4", "Lower Vaux boundary below which isense gain is < 1. [4.5, 6.375] V with Q = 0.125 V."}, _
      {"Loop1", "Current Sense", "Isense Vaux Gain 1", "isns_vaux_gain1", "2114", "4", "4", "isense vaux gain coefficient. Q=1/64. isense vaux gain = 1 + isns_vaux_gain1(vaux - vaux_b1)."}, _
      {"Loop1", "Current Sense", "Upper Vaux Boundary", "vaux_b2", "2114", "8", "4", "Upper Vaux boundary above which isense gain is > 1. [4.625, 6.5] V with Q = 0.125 V."}, _
      {"Loop1", "Current Sense", "Isense Vaux Gain 2", "isns_vaux_gain2", "2114", "12", "4", "isense vaux gain coefficient. Q=1/64. isense vaux gain = 1 + isns_vaux_gain2(vaux - vaux_b2)."}, _
      {"Loop1", "Current Sense", "Current synthesis P term", "isyn_p", "2118", "1", "3", "Current synthesis P term. P = 2^(reg_val-8)."}, _
      {"Loop1", "Current Sense", "Ignore ADC Output Window", "isyn_ig_window", "2118", "4", "2", "During current synthesis ignore ADC output if pwm low time is less than this window. Q = 160 ns."}, _
      {"Loop1", "Current Sense", "Current synthesis I term", "isyn_i", "2118", "6", "2", "Current synthesis I term. I = 2^(reg_val-14)."}, _
      {"Loop1", "Current Sense", "Driver Fall Edge Delay", "pwm_neg_dly", "2118", "10", "2", "The delay added to PWM -ve edge to mimic the driver for phase current synthesis. Q = 10 ns (10-80 ns)."}, _
      {"Loop1", "Current Sense", "Driver Rising edge Delay", "pwm_pos_dly", "2118", "13", "3", "The delay added to PWM +ve edge to mimic the driver for phase current synthesis. Q = 10 ns (20-90 ns)."}, _
      {"Loop1", "DVID", "Default Slow Slew Rate", "svid_slew_rate_slow_dflt", "2080", "8", "2", "The default Slow Slew Rate value. The slew rate is reset when ENABLE is deasserted. See <em>svid_slew_rate_slow</em"}, _
      {"Loop1", "DVID", "DVID Cap Up", "dvid_cap_up", "2086", "0", "8", "Load capacitance for dvid-up compensation. Unit 50 uF."}, _
      {"Loop1", "DVID", "DVID Cap Down", "dvid_cap_down", "2086", "8", "8", "Load capacitance for dvid-down compensation. Unit 50 uF."}, _
      {"Loop1", "DVID", "DVID BB delay", "dvid_body_brake_delay", "2094", "2", "2", "This determines how long body braking is disabled after an active DVID event. Delay - ((reg_value+1)*64+63)/96 us."}, _
      {"Loop1", "DVID", "Alert delay after DVID", "dvid_delay", "2094", "4", "4", "The time delay from when the DAC reaches the target voltage to when the error voltage is checked. As a side-effect"}, _
      {"Loop1", "DVID", "Fast DVID slew rate", "svid_slew_rate_fast", "2096", "0", "4", "Set the output slew rate"}, _
      {"Loop1", "DVID", "DVID speed reduction", "reduce_dvid_speed", "2098", "4", "2", "Reduce programmed DVID speed. 0= speed as programmed, 1= speed/2, 2= speed/4, 3= speed/8. Actual rates are shown i"}, _
      {"Loop1", "DVID", "Slow DVID slew rate", "svid_slew_rate_slow", "2098", "6", "2", "Slows the output slew rate by a factor. 0= 1/2, 1= 1/4, 2= 1/8, 3= 1/16. In VR12.6, VR13 and IMVP8 modes, the slow slew rat"}, _
      {"Loop1", "Faults Enable", "TOUT pin Fault Enable", "tsen_fault_shutdown", "2080", "10", "1", "Shutdown the output in response to a TSEN fault."}, _
      {"Loop1", "Faults Enable", "Enable TOUT Fault reporting", "tsen_fault_en", "2080", "11", "1", "Enable TSEN fault reporting."}, _
      {"Loop1", "Faults Enable", "Enable OCP in PS1", "psi_oc_en", "2110", "0", "1", "Over current fault enable during power states other than 0. 1 = shutdown loop, 0 = add phases."}, _
      {"Loop1", "Faults Enable", "Phase Fault Enable", "pi_fault_en", "2112", "9", "1", "Enable phase current fault. If the current in any phase is too high/low, the loop is shutdown."}, _
      {"Loop1", "Faults OCP", "Phase Current Limit", "phase_current_limit", "2108", "8", "8", "phase current limit for pulse by pulse current limiting. Q = 1/2 A. All 1s disables phase current limiting."}, _
      {"Loop1", "Faults OCP", "PS1 OC limit", "psi_oc_limit", "2110", "1", "6", "Over current limit for power states other than 0. Q = 2A."}, _
      {"Loop1", "Faults OVP", "Enable Relative OVP Threshold", "relative_ovp_thresh_en", "2080", "0", "1", "Use register <em>relative_ovp_thresh</em> to specify the OVP threshold. This register overrides the PMBus commands."}, _
      {"Loop1", "Faults OVP", "Relative OVP Threshold", "relative_ovp_thresh", "2080", "1", "3", "Specify the relative OVP threshold."}, _
      {"Loop1", "Faults OVP", "Enable Comparator for OVP", "c_comp_ovp_en", "2104", "4", "1", "Enable the common compartor. 1= use the common comparator for OVP. 0= use the ADC for OVP (248 mV)."}, _
      {"Loop1", "Faults OVP", "Disable OVP When Chip is Disabled", "en_ovp_on_disable", "2104", "6", "1", "Set this bit to enable over-voltage detection when the chip is disabled."}, _
      {"Loop1", "Faults UVP", "Enable Comparator for UVP", "c_comp_uvp_en", "2104", "5", "1", "Enable the common compartor. 1= use the common comparator for UVP. 0= use the ADC for UVP (248 mV)."}, _
      {"Loop1", "INTEL Configuration", "ICCMAX", "icc_max", "2090", "0", "8", "The maximum total Icc supported by the loop. Resolution is 1A."}, _
      {"Loop1", "INTEL Configuration", "DAC Step Size", "svid_vid_step_sel", "2092", "13", "1", "The default VID table is 5mV. Set this bit to use a 10mV VID table."}, _
      {"Loop1", "INTEL Configuration", "SVID Lock", "svid_lock_vid", "2092", "14", "1", "A logic 1 locks the SVID interface from changing the current VID and PS setting. This gets unlocked if the CP"}, _
      {"Loop1", "INTEL Configuration", "Enable VR_RDY HIGH on 0V", "svid_vr_ready_0v", "2092", "15", "1", "This bit determines the behavior when a SetVID=00h is issued. 0= shutdown. 1= stays ready. <em>Reset by the SVI"}, _
      {"Loop1", "INTEL Configuration", "Enable VID settle on 0V decay", "vr_settled_at_0", "2094", "0", "1", "Controls whether the VID settled bit in SVID status_1 register is set after the output decays to 0V. 0: bit is no"}, _
      {"Loop1", "INTEL Configuration", "Enable Slow ramp at DVID end", "dvid_slow_ramp_at_end", "2094", "1", "1", "Enables a slower rate at the end of a DVID (1/2 at 3 and 4 steps before the end and 1/4 at 2 and 1 step from the end)."}, _
      {"Loop1", "INTEL Configuration", "SVID Vout MAX", "svid_vout_max", "2094", "8", "8", "The maximum VID that the VR accepts on the SVID interface. <em>Reset by the SVID interface logic when the output is disabled.</em>"}, _
      {"Loop1", "Load Line", "Load Line Bandwidth", "loadline_bw", "2106", "3", "5", "Load line bandwidth. Value = (loadline_bw+1)*30 KHz."}, _
      {"Loop1", "Manual Power State", "Enable Override Power State", "ps_override", "2098", "12", "1", "When set, force the Power State to the value in <em>ps_override_val</em>."}, _
      {"Loop1", "Manual Power State", "Override Power State", "ps_override_val", "2098", "13", "3", "Manually force the Power State to the value in this register."}, _
      {"Loop1", "Offset", "Iin neg Offset", "dutyc_adj", "2080", "12", "4", "This register is used to adjust(reduce) the measured duty cycle to compensate for a non-ideal driver"}, _
      {"Loop1", "Offset", "Vout offset", "svid_fine_offset", "2096", "4", "4", "High-resolution VOUT offset, in DAC steps. Saddleback DAC resolution is 5mV. Value is 2's complement, range is +8 to -7."}, _
      {"Loop1", "Offset", "SVID Vout Offset", "svid_vout_offset", "2096", "8", "8", "VOUT offset, in VID steps. Value is 2's complement. <em>Reset by the SVID interface logic when the output is disabled.</em>"}, _
      {"Loop1", "Offset", "Temp Offset", "temperature_offset", "2110", "7", "5", "Temperature offset trim. 2's complement, [s5.0]."}, _
      {"Loop1", "Offset", "Per Phase Iin Offset", "iin_per_phase_offset", "2116", "3", "5", "A signed per-phase offset to adjust the estimated input current. Q = 1/128 A. 2's complement."}, _
      {"Loop1", "Offset", "Iin pos offset", "iin_fixed_offset", "2116", "11", "5", "A fixed offset (2's complement) to adjust the estimated input current. Q = 1/32 A. 2's complement."}, _
      {"Loop1", "Phase Balance", "HSBPAL exit delay", "hspb_exit_latency", "2098", "0", "4", "The delay to get out of high speed phase balance mode. Q = 333 ns."}, _
      {"Loop1", "Phase Balance", "HSPBAL Entry Delay", "hspb_enter_latency", "2098", "8", "3", "The delay to get into high speed phase balance mode. Q = 333 ns."}, _
      {"Loop1", "Phase Balance", "HSPB Current Threshold", "hspb_thresh", "2102", "3", "5", "Current difference (between phases) threshold to start high speed phase balance. Q = 1 A."}, _
      {"Loop1", "Phase Balance", "HSPB Error threshold", "hspb_err_th", "2102", "8", "4", "If error exceeds this window, it contributes to the frequency calculation for high speed phase balance. 4 mV Q."}, _
      {"Loop1", "Phase Balance", "HSPB Freq Threshold", "hspb_freq_th", "2102", "12", "4", "load oscillation frequency below which high speed phase balance is disabled. A value of 0 always allows hig"}, _
      {"Loop1", "Phase Balance", "Enable Low Speed Phase Balance", "lspb_en", "2104", "7", "1", "Enable for low speed phase balance."}, _
      {"Loop1", "PID", "P Term", "kp", "2082", "2", "6", "Single-phase proportional coefficient. Value = (4+<b>kp[1:0]</b>) * 2^(<b>kp[5:2]</b>-9)."}, _
      {"Loop1", "PID", "I Term", "ki", "2082", "10", "6", "Single-phase integration coefficient. Value = (4+<b>ki[1:0]</b>) * 2^(<b>ki[5:2]</b>-21)."}, _
      {"Loop1", "PID", "D Term", "kd", "2084", "2", "6", "Single-phase differentiation coefficient. Value = (4+<b>kd[1:0]</b>) * 2^(<b>kd[5:2]</b>-10)."}, _
      {"Loop1", "PID", "Pole 1", "kpole1", "2084", "8", "4", "Single-phase pole1 coefficient. c = (4+kpole1[1:0]) * 2^(kpole1[3:2]-9). Bandwidth = (c * 48e6)/(pi * (4 - 4*c - c^2)^0.5)."}, _
      {"Loop1", "PID", "Pole 2", "kpole2", "2084", "12", "4", "Single-phase pole2 coefficient. c = (4+kpole2[1:0]) * 2^(kpole2[3:2]-8). Bandwidth = (c * 24e6)/(pi * (4 - 4*c - c^2)^0.5)."}, _
      {"Loop1", "Power Saving", "Double DE Pulse Width", "diode_emu_x2", "2088", "4", "1", "1=doubles ON/OFF times for diode emulation. Used when using large L & C."}, _
      {"Loop1", "Power Saving", "DE pulse width", "diode_emu_pw", "2088", "5", "3", "Fixed pulse width 'on' time during diode emulation. on time = (4+de_pw[1:0] x 2^(de_pw[2]))*sqrt(Vo/(Vi.(Vi-Vo)))*11.49*20.83 ns."}, _
      {"Loop1", "Power Saving", "DE Start Threshold", "diode_emu_thresh", "2088", "9", "3", "Error threshold to start a pulse during diode emulation. The resolution is 4mv."}, _
      {"Loop1", "Power Saving", "DE off time adjust", "de_off_time_adj", "2088", "12", "4", "Reduction in the diode emulation off time, to adjust for some drivers. Q=62.5 ns"}, _
      {"Loop1", "Power Saving", "All Phases on Threshold", "le_th", "2090", "12", "4", "error threshold to go from discontinuous to continuous mode. Creates large error signal when in PS1/2/3, signifying undershoot"}, _
      {"Loop1", "Power Saving", "Enable Automatic DE mode", "auto_ps_mode", "2098", "11", "1", "Enables automatic power state mode."}, _
      {"Loop1", "Power Saving", "DE Mode Current Threshold", "inductor_ni_thresh", "2112", "10", "6", "Total current threshold below which it is assumed that the inductor current has a negative component. Resolution=1/4 A."}, _
      {"Loop1", "PWM", "Min PWM output Pulse width", "min_pulse_width", "2104", "8", "4", "The minimum pulse width for the pwm signal = (min_pulse_width*10) ns."}, _
      {"Loop1", "PWM", "Enable Forced Off time", "force_off_time", "2106", "12", "1", "Forces a minimum off time of ~60ns between pulses of a phase."}, _
      {"Loop1", "Startup", "VBOOT", "svid_vboot", "2092", "0", "8", "The Vboot voltage during start-up. 0V can be set by using the value of 0xFE. Values are in VID resolution. In MPO"}, _
      {"Loop1", "Startup", "Dr Blade Mode", "dr_blade_mode", "2118", "12", "1", "1=enable dr_blade driver compatibility mode."}, _
      {"Loop1", "SVID Alert Configuration", "Enable Alert on DAC", "dvid_alert_mode", "2092", "8", "1", "1= set ALERT when the DAC gets to the target voltage. 0= set ALERT when the output voltage reaches the target voltage."}, _
      {"Loop1", "SVID Alert Configuration", "Enable ALERT on DECAY", "svid_alert_in_decay", "2092", "9", "1", "The SVID alert behavior in case of a SetVID Decay. 0= don't set the alert. 1= set the alert."}, _
      {"Loop1", "SVID Alert Configuration", "Enable ALERT on 0V", "svid_alert_on_0v", "2092", "10", "1", "SVID configuration."}, _
      {"Loop1", "SVID Alert Configuration", "Enable ALERT on Slew Rate", "svid_alert_on_slew_rate", "2092", "11", "1", "Sets alert according to slew rate (=1) or according to DAC (=0)."}, _
      {"Loop1", "SVID Alert Configuration", "Enable ALERT on Start Up", "svid_alert_on_startup", "2092", "12", "1", "SVID VR 12.5 configuration."}, _
      {"Loop1", "PMBus", "L1_CMD_OPERATION", "OPERATION", "3074", "8", "8", ""}, _
      {"Loop1", "PMBus", "L1_CMD_ON_OFF_CONFIG", "ON_OFF_CONFIG", "3076", "8", "8", ""}, _
      {"Loop1", "PMBus", "L1_CMD_VOUT_DROOP", "VOUT_DROOP", "3152", "0", "16", ""}, _
      {"Loop1", "PMBus", "L1_CMD_FREQUENCY_SWITCH", "FREQUENCY_SWITCH", "3174", "0", "16", ""}, _
      {"Loop1", "PMBus", "L1_CMD_VIN_ON", "VIN_ON", "3178", "0", "16", ""}, _
      {"Loop1", "PMBus", "L1_CMD_VIN_OFF", "VIN_OFF", "3180", "0", "16", ""}, _
      {"Loop1", "PMBus", "L1_CMD_VOUT_OV_FAULT_LIMIT", "VOUT_OV_FAULT_LIMIT", "3200", "0", "16", ""}, _
      {"Loop1", "PMBus", "L1_CMD_VOUT_UV_FAULT_LIMIT", "VOUT_UV_FAULT_LIMIT", "3208", "0", "16", ""}, _
      {"Loop1", "PMBus", "L1_CMD_IOUT_OC_FAULT_LIMIT", "IOUT_OC_FAULT_LIMIT", "3212", "0", "16", ""}, _
      {"Loop1", "PMBus", "L1_CMD_IOUT_OC_FAULT_RESPONSE", "IOUT_OC_FAULT_RESPONSE", "3214", "8", "8", ""}, _
      {"Loop1", "PMBus", "L1_CMD_OT_FAULT_LIMIT", "OT_FAULT_LIMIT", "3230", "0", "16", ""}, _
      {"Loop1", "PMBus", "L1_CMD_OT_WARN_LIMIT", "OT_WARN_LIMIT", "3234", "0", "16", ""}, _
      {"Loop1", "PMBus", "L1_CMD_VIN_OV_FAULT_LIMIT", "VIN_OV_FAULT_LIMIT", "3242", "0", "16", ""}}
End Module
