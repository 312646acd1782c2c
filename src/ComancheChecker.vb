''' <summary>
''' Checks the selected device's registers against the expected settings for one operating profile,
''' lists every deviation in lvwChecker, and lets the user write the proposed values back.
''' btnCheck_Click resets GlobalVariables.TotalCheckerList, runs the profile method chosen by the
''' radio buttons, then checkMisc, checkKvref and CheckIGainIScale. Each check reads a register
''' through UsbCommandModule.GetRegisterValue; on a deviation it fills the next
''' GlobalVariables.CheckerList slot and advances the counter. Rows are numbered from 1, so a row's
''' number minus one is its slot index, which the write-back handlers use before UpdateRegisterValue
''' splices NewValue into the device Buffer. The Mode field carries the chosen profile into
''' CheckIGainIScale, so a profile method must run before it.
''' </summary>
Public Class ComancheChecker
    ''' <summary>
    ''' Set from loop 1's phase count when the form loads. CheckIGainIScale declares a local with
    ''' the same name, so its calculations read the device entry afresh and never use this field.
    ''' </summary>
    Private numberOfPhases As Integer
    ''' <summary>
    ''' Profile tag assigned by btnCheck_Click ("VR12", "VR125", "MPOL", "AMDGPU", "AMDSVI1" or
    ''' "AMDSVI2") and read by CheckIGainIScale to choose its constant for a zero loadline. If no
    ''' radio button is checked, it keeps the value from the previous click, or Nothing before the
    ''' first click; CheckIGainIScale handles both through its Case Else.
    ''' </summary>
    Private Mode As String

    ''' <summary>
    ''' Has seven slots, indexes 0 to 6, one per list column: each row carries its number plus six
    ''' sub-items. Each slot holds that column's width as a fraction of the list width, captured at
    ''' load, so resizing keeps the proportions.
    ''' </summary>
    Private columnWidthCoefficient(6) As Single
    ''' <summary>
    ''' Stays False until the width fractions are captured. Until then lvwChecker_SizeChanged does
    ''' nothing, because unset fractions are zero and would shrink every column to nothing.
    ''' </summary>
    Private formLoaded As Boolean = False
    ' ----------------------------------------------------------------------------------------
    Private Sub CheckIntelVR125Mode()
        ' Runs the fixed checklist for the "VR125" profile. Each call adds a list row only when
        ' the register differs from its target, and rows appear in the order of these calls, so
        ' moving a call renumbers the list. Compared with CheckIntelVR12Mode, this method expects
        ' LOOP_1_VBOOT 121, LOOP_1_LL_REG 42, LOOP_1_HSPB_DELTA 3, and 1 for both alert settings
        ' and for VR125_MODE_NVM.
        CheckRegisterValue(ComancheRegisterList.Comanche.ALWAYS_DECAY_DOWN, 0, "Switch to decay down or not when DVID to lower voltage - Off, do not decay down")              'L1_decay_down
        CheckRegisterValue(ComancheRegisterList.Comanche.REDUCE_DVID_SPEED_BY_10X, 0, "Switch to reduce DVID Slew Rate by 10X or not. - Off, do not reduce rate")            'reduce_L1_dvid_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.VID_DECAY_MODE, 0, "Power-State Decay Mode: Decay in PS2 only or PS2 & PS1 - Decay in PS2 Only") 'power_state_decay_mode
        ' Target 0 here, while CheckAMDSVI2Mode, CheckAMDSVI1Mode and CheckAMDGPUMode all expect
        ' 1. A device prepared for one of those profiles therefore shows this row as soon as this
        ' profile is checked.
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_OCP, 0, "Delay OCP reaction by add'l 10uS (use for AMD mode) - Do not delay for Intel")                      'delay_ocp
        ' Every profile method in this class expects 1 here, so a wrong value is reported
        ' whichever radio button is chosen.
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_OVP_ON_DISABLE, 1, "OVP active with IC EN/DISB - OVP active when IC is off")                                    'EN_ovp_when_disabled
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Enable OVP fault even when Vin is low / off - Enable fault always")           'disable_vcpu_high_with_no_v12
        ' The two protection enables are plain exact-match checks. A device holding 0 gets one row
        ' each, proposing 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.OC_EN, 1, "Enable Over-Current protection fault - Enabled")                                                      'oc_en
        CheckRegisterValue(ComancheRegisterList.Comanche.OTP_EN, 1, "Enable Over-Temp protection Fault - Enabled")                                                         'otp_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_RELEASE_EN, 1, "Release LS FET once Vout < 250mV during OVP Reaction to prevent Vout going below GND - Enabled") 'vcpu_high_release_en
        CheckRegisterValue(ComancheRegisterList.Comanche.P_IN_THR, 0, "Input Power Threshold - to set VRHOT# pin in 4W increments - Disabled")                            'p_in_thr_reg
        ' Exact match on 1. Any other telemetry setting is listed with 1 as the new value,
        ' whatever the reason text says about its meaning.
        CheckRegisterValue(ComancheRegisterList.Comanche.TELEMETRY_BW, 1, "Telemetry BW Setting for Iout, Vin, Vout, temp1, etc. - 52 Hz")                                  'telemetry_bw
        CheckRegisterValue(ComancheRegisterList.Comanche.ADC_UVP, 0, "Use Analog Comparator (faster) or use ADC for UVP Detection - Analog Comparator")                   'adc_uvp
        CheckRegisterValue(ComancheRegisterList.Comanche.V3_LOW_EN, 1, "Enable Vcc 3.3V Under-Voltage Lockout if 3.3V is too low - Enabled")                              '+3.3V_low_en  <- any low voltage goes below this, a UVLO flag gets issued
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_HIGH_EN, 1, "Enable Vin Over-Voltage Protection - Enabled")                                                   '+12V_high_en
        ' CheckRegisterRange accepts 144 to 192, bounds included. Outside that band it proposes
        ' the integer midpoint (144 + 192) \ 2 = 168, which is the hexadecimal A8 quoted as the
        ' default in the reason text.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_HTH, 144, 192, "Vin Under_Voltage HIGH threshold - UV Flag is cleared once Vin goes above this value - Range Setting, Default = 10.5V (0xA8)") '+12V UV rising threshold
        ' The accepted band is 128 to 160, and a value outside it is offered (128 + 160) \ 2 =
        ' 144, the hexadecimal 90 the reason names. The proposal for the threshold above is 168,
        ' so applying both proposals keeps the upper threshold above the lower one.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_LTH, 128, 160, "Vin Under_Voltage LOW threshold - UV Flag issued if Vin goes below this value - Range Setting, Default = 9.0V (0x90)")      '+12V UV falling threshold
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_LOW_EN, 1, "Enable Vin Under-Voltage Lockout Protection - Enabled")                                           '+12V_low_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_EN, 1, "Enable Vout Over-Voltage Protection  - Enabled")                                                '+0.9V_high_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_LOW_EN, 1, "Enable Vout Under-Voltage Protection - Enabled")                                                '+0.9V_low_en
        ' Expects 0. The three CheckAMD methods expect 1 for this register, so it is one of the
        ' settings that separate those profiles from this one.
        CheckRegisterValue(ComancheRegisterList.Comanche.VR_HOT_MODE, 0, "VR HOT Pin Functionality - what triggers a VRHOT# assertion?  VRHOT, Icritical, OCP, etc.  - VRHOT only")                                                                          'vr_hot_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_DEL_SKEW, 0, "Extra delay for SVID CLK - Disabled")                                                         'svid_del_skew
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_FILTER_CORNER, 1, "RC Time constant of Filter on SVID Bus - Set to 1")                                                      'svid_filter_corner
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_GLITCH_EATER_DEL, 1, "Max Glitch Length blocked - Set to 1")                                                        'svid_glitch_eater_del
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_TCO_DELAY_MODE, 0, "Adds glitch delay to TCO - Disabled")                                                   'SVID_tco_delay_mode
        ' Expects 0. CheckIntelMPOLMode and CheckAMDGPUMode expect 1 for the same register.
        CheckRegisterValue(ComancheRegisterList.Comanche.APPLICATION_MODE, 0, "CPU or GPU/mPOL mode - 0=CPU")                                                               'dacif_application_mode
        ' CLEAR_GAMER_WITH_0_V_ENABLE is checked again near the end of this method with the same
        ' target. A wrong value therefore produces two rows for the same register, one with each
        ' reason text, and applying both writes the same value twice.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clear the Gamer CMD when SetVID=00h is received on SVID Bus - Always clear Gamer, Enabled") 'clear_gamer_with_0_v_enable
        ' The profile methods split on this register: 0 in the three Intel-named methods and 1 in
        ' the three AMD-named ones.
        CheckRegisterValue(ComancheRegisterList.Comanche.DEVICE_PERSONALITIES, 0, "Intel or AMD Mode - Intel Mode")   'device_version
        ' Every profile expects 0 here, so only the reason text differs between the copies of this
        ' check.
        CheckRegisterValue(ComancheRegisterList.Comanche.VIN_DIV_MODE, 0, "1:14 for 12V Vin & 1:22 for 19.5V Vin - 1:14 Vinsen divdier")                                                        'V_IN_range
        'LOOP 1 CommandList0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PHASE_MULT, 0, "0 = normal operation, 1 = phase doubling, 2 = phase quadrupling - Disable phase doubling")  'L1_phase_doubling
        'LOOP 2 CommandList 0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_PHASE_MULT, 0, "0 = normal operation, 1 = phase doubling, 2 = phase quadrupling - Disable phase doubling")  'L2_phase_doubling
        ' Checked the same way, with target 0, in every profile method of this class.
        CheckRegisterValue(ComancheRegisterList.Comanche.POPULATED_CHECK_NVM, 0, "Perform populated phase check at start-up - Disabled")                                                        'CHECK_POP_PHASE
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 1 pulses (use only for phase doubling) - Disabled")           'L1_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 2 pulses (use only for phase doubling) - Disabled")           'L2_force_off_time
        ' Exact match on 0. Any other value is listed with "0" proposed, and the reason text
        ' explains why no other setting is accepted.
        CheckRegisterValue(ComancheRegisterList.Comanche.I2C_HIGH_SPEED_MODE, 0, "100k & 400k rates supported - always use 0 here - 100k & 400k") 'high_speed_setting
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_MODE, 0, "Delay from EN or VRRDY signal - Delay from Loop Ready")                                                                'EN_delay_mode
        ' Expected at 0. Any nonzero delay is reported, and the proposal is 0 rather than a range
        ' midpoint.
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_DELAY_TIME, 0, "Delay time (mS) - 0mS")                                                                                         'EN_delay_time
        ' Target 121, the hexadecimal 79 the reason spells out. CheckIntelVR12Mode expects 0 for
        ' the same register, and CheckIntelMPOLMode and CheckAMDGPUMode do not check it.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_VBOOT, 121, " - 0x79 = 1.700V")                                                                                                              'L1_vboot (1.7v)
        CheckRegisterValue(ComancheRegisterList.Comanche.SEQUENCE_MODE, 0, "Sequence Mode - Both Loops Start Together")                                                                         'seq_config
        ' These two driver-output settings are checked together. The expected pair is 0 and 1, and
        ' each mismatch gets its own row.
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_EN_ATS, 0, "VGD PWM Mode: ATL or TTL - Always TTL unless using ATL (CHiL) Driver for VGD")                                          'VGD_type
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_INVERT, 1, "Invert PWM pulses since using LS Driver Output - Inverted")                                                            'VGD_Invert
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DIODE_BRAKE, 0, "Diode Braking During ATA - ON/OFF Toggle - Off Always")                                                        'L1_diode_brake
        ' Range check. Values 10 to 15 pass; anything else is listed with (10 + 15) \ 2 = 12,
        ' because integer division drops the half.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_ERR_LTH, 10, 15, "ATA THRESHOLD --> Overshoot (Vos) (mV) - Reg Setting Range: 10-15 (40-60mV)")                                                    'L1_ATA_Err_TH
        ' Values 3 to 10 pass; outside them the row proposes (3 + 10) \ 2 = 6.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_D, 3, 10, "ATA GAIN --> Kd Term (lsb = 8) - Reg Setting Range: 3 - 10")                                                                  'L1_fastcomp_curve_D
        ' Values 4 to 8 pass; outside them the proposal is (4 + 8) \ 2 = 6.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_HTH, 4, 8, "ATA THRESHOLD --> Undershoot (Vdroop) (mV) - Reg Setting Range: 4 - 8 (16mV-32mV)")                                           'L1_ATA_Derr_TH
        ' CheckValueOrRange with all three arguments set. The register passes if it equals 0 or
        ' lies between 6 and 16, and only a value failing both tests is listed, with (6 + 16) \ 2
        ' = 11 proposed. For example, 3 is listed with 11, while 0 or 9 produce no row.
        CheckValueOrRange(ComancheRegisterList.Comanche.LOOP_1_FC_P, 0, 6, 16, "ATA GAIN --> Kp Term (lsb = 0.25) - Reg Setting Range: {0}  <OR> {6 - 16} (1.50 - 4.0)")                                    'L1_fastcomp_curve_P
        ' Values 0 to 5 pass; outside them the proposal is (0 + 5) \ 2 = 2.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_SHAPE, 0, 5, "ATA GAIN --> ATA Shape (non-linear) Term (%) - Reg Setting Range:  0 - 5")                                              'L1_ATA_Shape
        ' This threshold is an exact-match check on 2, not a range, so 1 or 3 is reported as well.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FC_SLOPE_TH, 2, "ATA THRESHOLD -->  Slope (lsb = 1mV/83.3nS) - 2 Always")                                                        'L1_ATA_SLOPE_TH
        ' Values 0 to 8 pass; outside them the proposal is (0 + 8) \ 2 = 4.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_V_LIFT, 0, 8, "Vlift --> Voltage offset (lift) added proportional to load rep-rate - Reg Setting Range: 0 - 8")                             'L1_vlift
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0, "DVID Delay (only use if L1_c and L1_ll_bw aren't enough) - 0uS")                                                 'L1_DVID_DELAY
        ' Targets 2 for the fast rate and 1 for the slow rate. The three CheckAMD methods expect 0
        ' for both registers.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SR_FAST, 2, "DVID_Fast Slew Rate (mV/uS) - 20mV/uSec")                                                                          'L1_sr_fast  -> L1_sr_fast = (L1_DVID_step * 20/13) < 20mV/uS or 10mV/uS
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SR_SLOW, 1, "DVID_Slow Slew Rate (mV/uS) - 1/4 of L1_sr_fast (5mV/uS)")                                                       'L1_sr_slow = L1_sr_fast/4
        ' Only the three Intel-named profile methods check this register, each with target 0.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SLOW_IPH_MAX, 0, "Per-Phase SLOW OCP Current (A)  - Disabled")                                                                'L1_iph_max_slow
        ' Expected at 0 in every profile method of this class.
        CheckRegisterValue(ComancheRegisterList.Comanche.AVP_EN_4UVP_LOOP_1, 0, "Factor Loadline into UVP threshold - Loadline is factored into UVP")                                          'L1_AVP_EN_4UVP
        ' Target 42. CheckIGainIScale scales this register by 0.025, so 42 becomes 1.05 there. The
        ' "VR125" constant in its zero-loadline fallback, 1.07415, equals 1023 × 0.001 × 1.05, so
        ' this target and that fallback give the same Iscale.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LL_REG, 42, "Loadline (mOhm) - 1.05mOhm = VR12.5 Default")                                                                      '1_ll_reg
        ' Expected at 1 together with the loadline value above. CheckIntelMPOLMode and
        ' CheckAMDGPUMode expect 0 and do not check the loadline value at all.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LL_EN, 1, "Enable or Disable the Loadline (Disable Loadline for LL = 0mOhm!) - Enabled")                                        '1_ll_en
        ' This profile is the only one expecting 3; every other profile method expects 2 for this
        ' register.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_DELTA, 3, "HSPB Threshold --> Phase On Time Delta (nS)  to enable a skip (0=HSPB OFF) - '3 = 120nS")                      'L1_hspb_delta
        ' The HSPB thresholds (frequency 4, error 3) are the same in every profile method. Only
        ' the on-time delta above varies.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_FTH, 4, "HSPB Threshold --> HSPB is disabled below this rep-rate frequency (kHz) - '4 = 187.6kHz")                       'L1_hspb_fth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_HTH, 3, "HSPB Threshold --> HSPB is disabled when Verror < this value (mV) - '3 = 12mV")                                 'L1_hspb_hth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LOW_PBAL_EN, 1, "Enable / Disable LSPB Function - '1 = LSPB ON")                                                                 'l_lpb_en
        ' Eight separate calls, one per phase gain, each expecting 0, so each phase with a nonzero
        ' gain gets its own row and can be marked on its own.
        CheckRegisterValue(ComancheRegisterList.Comanche.PH1_GAIN, 0, "Add extra current (%) to this phase - +0.0% (Disabled)")                                                                  'phase_gain_ph1
        CheckRegisterValue(ComancheRegisterList.Comanche.PH2_GAIN, 0, "Add extra current (%) to this phase - +0.0% (Disabled)")                                                                  'phase_gain_ph2
        CheckRegisterValue(ComancheRegisterList.Comanche.PH3_GAIN, 0, "Add extra current (%) to this phase - +0.0% (Disabled)")                                                                  'phase_gain_ph3
        CheckRegisterValue(ComancheRegisterList.Comanche.PH4_GAIN, 0, "Add extra current (%) to this phase - +0.0% (Disabled)")                                                                  'phase_gain_ph4
        CheckRegisterValue(ComancheRegisterList.Comanche.PH5_GAIN, 0, "Add extra current (%) to this phase - +0.0% (Disabled)")                                                                  'phase_gain_ph5
        CheckRegisterValue(ComancheRegisterList.Comanche.PH6_GAIN, 0, "Add extra current (%) to this phase - +0.0% (Disabled)")                                                                  'phase_gain_ph6
        CheckRegisterValue(ComancheRegisterList.Comanche.PH7_GAIN, 0, "Add extra current (%) to this phase - +0.0% (Disabled)")                                                                  'phase_gain_ph7
        CheckRegisterValue(ComancheRegisterList.Comanche.PH8_GAIN, 0, "Add extra current (%) to this phase - +0.0% (Disabled)")                                                                  'phase_gain_ph8
        ' PID Kd band 40 to 47; a value outside it is offered (40 + 47) \ 2 = 43.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KD, 40, 47, "PID Kd Gain Term (dB) - Kd Valid Range: 40 - 47 (reg setting, in decimal)")                           'L1_a0
        ' Ki band 26 to 40; the proposal outside it is (26 + 40) \ 2 = 33.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KI, 26, 40, "PID Ki Gain Term (dB) - Ki Valid Range: 26 - 40 (reg setting, in decimal)")                           'L1_a1
        ' Kp band 30 to 38; the proposal outside it is (30 + 38) \ 2 = 34.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KP, 30, 38, "PID Kp Gain Term (dB) - Kp Valid Range: 30 - 38 (reg setting, in decimal)")                           'L1_a2
        ' Filter band 2 to 5; the proposal outside it is (2 + 5) \ 2 = 3.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE1, 2, 5, "Pre Filter / LPF #1 BW Setting (kHz) - Range: 2-5")                                                      'a1_pre_filter  = (1+K1_s)/(1+K2_s)  -> K1, K2 represent time constants / BW for LPF # 1 & # 2
        ' Filter band 7 to 10; the proposal outside it is (7 + 10) \ 2 = 8.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE2, 7, 10, "Post Filter / LPF #2 BW Setting (kHz) - Range: 7-10")                                                    'a2_post_filter
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_AUTO_PS_MODE, 0, "Enable / Disable Auto-PS Function - Disabled")                                                         'L1_auto_ps_mode
        ' The target 7 sits beside a reason naming eight phases, and the loop 2 target of 1 beside
        ' two phases. The value checked is one less than the phase count in its reason.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_REGISTER, 7, "Max # of active phases on Loop 1 - Loop 1 Max Phases = 8")                                              'L1_p_active_register
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_P_ACTIVE_REGISTER, 1, "Max # of active phases on Loop 2 - Loop 2 Max Phases = 2")                                              'L2_p_active_register
        ' Expected at 0 in every profile method of this class.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_PSI, 0, "Always set to 0, 1 phase in PS1 mode - '0 = 1 phase in PS1 Mode")                                             'L1_p_active_psi
        ' Values 4 to 9 pass, and 9 falls inside the band; outside it the proposal is (4 + 9) \ 2
        ' = 6.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_PULSE_WIDTH_DE, 4, 9, "PS2 On Time / Pulse Width (nS) - 200 - 400nS range")                                                  'L1_pw_de  -> Loop 1 On Time / Pulse width for Discontinuous mode  (9 = "Auto Pulse width")
        ' Expected at 2, checked as an exact value rather than a range.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PW_LIMIT, 2, "Min PW Limit (%) - 50% Feed Forward (nominal PW)")                                                            'L1_pw_limit
        ' The three half-strength pad bits are checked one by one, each expecting 0. Every profile
        ' method repeats the same three targets.
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_1, 0, "When set to 1, the SVT pad will be at half the driver strength - Disabled")                                 'en_half_drv_pad_1
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_2, 0, "When set to 1, the SVC pad will be at half the driver strength - Disabled")                                 'en_half_drv_pad_2
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_3, 0, "When set to 1, the SVD pad will be at half the driver strength - Disabled")                                 'en_half_drv_pad_3
        ' Expects 0 here. CheckAMDSVI2Mode and CheckAMDGPUMode expect 1 for this register.
        CheckRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0, "The SVID / SVI pads output mode (Open Drain, NMOS, PMOS) - Open Drain")                                        'output mode 'drive mode setting'
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 0, "Enables a ~50k pull-up on SVD & SVC lines - Disabled")                                                     'c_d_pullup_enable
        ' Expects 0. CheckAMDSVI2Mode and CheckAMDGPUMode are the only methods expecting 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, 0, "SVI Mode - Set to 0 always, unless specifically using SVI 2 AMD Mode - SVI 1 (always use SVI 1 for Intel)")          'SVI2_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 0, "Enables a ~ 50k pull-up on SVT line - Disabled")                                                              't_pullup_enable
        ' The GPU-related registers below are checked even in this CPU profile. Each expects 0, so
        ' a value left over from another profile shows up here.
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_LOOP_1_DVID_SPEED, 0, "DVID speed used for all VID changes in GPU mode for Loop 1 - Use L1_sr_fast REG Setting for GPU Mode")     'L1_gpu_trans_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_GPU_START_DVID, 0, "Start up to Vboot or wait for DVID CMD for Loop 1 - Don't DVID, go to Vboot")                            'L1_gpu_start_at
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0, "Loop 1 PVID bit 1 Vboot Setting - Disabled, 0.00V")                                                        'L1_main_svid_val1
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_2, 0, "Loop 1 PVID bit 2 Vboot Setting - Disabled, 0.00V")                                                        'L1_main_svid_val2
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_3, 0, "Loop 1 PVID bit 3 Vboot Setting - Disabled, 0.00V")                                                        'L1_main_svid_val3
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_LOOP_2_DVID_SPEED, 0, "DVID speed used for all VID changes in GPU mode for Loop 2 - Use L2_sr_fast REG Setting for GPU Mode")     'L2_gpu_trans_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_GPU_START_DVID, 0, "Start up to Vboot or wait for DVID CMD for Loop 2 - Don't DVID, go to Vboot")                            'L2_gpu_start_at
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_SECOND_VID_VALUE_0, 0, "Loop 2 PVID bit 0 Vboot Setting - Disabled, 0.00V")                                                       'L2_main_svid_val0
        'DACIF Group
        CheckRegisterValue(ComancheRegisterList.Comanche.VBOOT_TRANS_ENABLE, 0, "Translate the VID select pin to a vboot value (special feature for GPU Mode) - Disable translating VID Select PIN to Vboot")  'vid_translator_enable
        ' Both loops' maximum-code registers are expected at 255.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_VOUTMAX, 255, "Max VID Code accepted on Loop 1 - 0xFF = 1.52V / 3.04V (VR12/12.5)") 'OTP_vid_range
        ' Exact match on 0. Any other value is listed with 0 proposed.
        CheckRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_FROM_PIN, 0, "Enable 2nd EN pin for loop 2 (define pin function) - Loop 2 not controlled from 2nd EN pin")  'enable2_from_pin
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_VOUTMAX, 255, "Max VID Code accepted on Loop 2 - 0xFF = 1.52V / 3.04V (VR12/12.5)") 'OTP_vidrange2
        ' These three targets at 1 (the two alert settings and VR125_MODE_NVM below) are where
        ' this profile's DACIF checks differ from CheckIntelVR12Mode, which expects 0 for the same
        ' registers.
        CheckRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 1, "Assert ALERT# signal after reaching Vboot on start-up - Enabled for VR12.5")   'vr12_alert_on_startup
        CheckRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 1, "Assert ALERT# signal after decaying down - Enabled for VR12.5") 'vr12_decay_alert
        CheckRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0, "Enable INMODE pin for selection of VR MODE (VR12 vs VR12.5) - INMODE pin is disabled, use REG only") 'vr12_5_enable2_on_inmode
        CheckRegisterValue(ComancheRegisterList.Comanche.VR125_MODE_NVM, 1, "Intel SVID Mode - VR12 or VR12.5 - Set to VR12.5 Mode") 'vr12_5_mode
        ' Every profile method expects 0 here, with the same reason text.
        CheckRegisterValue(ComancheRegisterList.Comanche.MULTI_VR_DEFAULT, 0, "Must always be set to 0 --> Loop 2 shuts down when SetVID=00h is issued - 0") 'multi_vr_default   <- should always be 0 for now
        CheckRegisterValue(ComancheRegisterList.Comanche.AUTO_ALERT, 0, "Automatically Asserts ALERT# ~ 485uS after previous ALERT# is cleared (used for debug only) - Disabled")    'auto_alert
        ' Expected at 1 in every profile method.
        CheckRegisterValue(ComancheRegisterList.Comanche.ADDR_16_MODE, 1, "Always set to 1, 16 bins Addressing mode for Comanche - 1 = 16 bins Addr") 'SVID_addr_a00
        ' The power-state, short-detect and start-up checks that follow have the same targets in
        ' every profile method: 1, 1, 0, 1, 1 and 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 1, "1 = ignore PS during DVIDs, 0 = VR12.5 accepts PS CMDs & VR12 rejects PS CMDs during DVIDs - Ignore always, Setting = 1") 'disable_ps_in_dvid
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_SHORT_DETECT, 1, "Enables a Vcpu_low fault when a short is detected on the output - Enabled")  'enable_short_detect
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_LOW_ON_START_UP, 0, "Disable Vcpu_low fault during start-up - Enable Vcpu_fault during startup")  'disable_vcpu_low_on_start_up
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_POWER_STATE_READ_MODE, 1, "0 - report power state after overrides, 1 - report power state commanded by CPU - Report CPU commanded PS")  'SVID_power_state_read_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.EARLY_CLEAR_ENABLE, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'early_clear_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.DVID_ALERT_MODE, 1, "Assert ALERT# when DAC hits target, instead of waiting for Verror = 0 - Enabled")   'disable_dvid_alert
        ' Second check of a register already tested earlier in this method with the same target.
        ' If the register is wrong, both rows appear, each with its own reason text.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clears the Gamer Mode when the CPU issues a 0V DVID CMD - Enabled")     'clear_gamer_with_0_v_enable
        ' Expected at 1 in every profile method.
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_CLEAR_REGISTER_ENABLE, 1, "Reset all the SVID R/W REGs when 12V Vin is low - Enabled")   'Vin_Clear_REG_Enable
        ' The register name column tells this row apart from the EARLY_CLEAR_ENABLE row, which
        ' carries the same reason text.
        CheckRegisterValue(ComancheRegisterList.Comanche.DONT_STOP_DAC, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'dont_stop_dac
    End Sub
    ''' <summary>
    ''' Runs the "VR12" checklist. Compared with CheckIntelVR125Mode it expects LOOP_1_VBOOT 0,
    ''' LOOP_1_LL_REG 32, LOOP_1_HSPB_DELTA 2, and 0 for both alert settings and for VR125_MODE_NVM.
    ''' It checks the active-phase registers next to the phase-multiplier checks, which changes
    ''' their row numbers but not the result.
    ''' </summary>
    Private Sub CheckIntelVR12Mode()
        ' The decay and DVID-speed settings start the list at 0, as in CheckIntelVR125Mode. All
        ' three CheckAMD methods expect 1 for the first register.
        CheckRegisterValue(ComancheRegisterList.Comanche.ALWAYS_DECAY_DOWN, 0, "Switch to decay down or not when DVID to lower voltage - Off, do not decay down")              'L1_decay_down
        CheckRegisterValue(ComancheRegisterList.Comanche.REDUCE_DVID_SPEED_BY_10X, 0, "Switch to reduce DVID Slew Rate by 10X or not. - Off, do not reduce rate")            'reduce_L1_dvid_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.VID_DECAY_MODE, 0, "Power-State Decay Mode: Decay in PS2 only or PS2 & PS1 - Decay in PS2 Only") 'power_state_decay_mode
        ' Expects 0. All three CheckAMD methods expect 1 here.
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_OCP, 0, "Delay OCP reaction by add'l 10uS (use for AMD mode) - Do not delay for Intel")                      'delay_ocp
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_OVP_ON_DISABLE, 1, "OVP active with IC EN/DISB - OVP active when IC is off")                                    'EN_ovp_when_disabled
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Enable OVP fault even when Vin is low / off - Enable fault always")           'disable_vcpu_high_with_no_v12
        CheckRegisterValue(ComancheRegisterList.Comanche.OC_EN, 1, "Enable Over-Current protection fault - Enabled")                                                      'oc_en
        CheckRegisterValue(ComancheRegisterList.Comanche.OTP_EN, 1, "Enable Over-Temp protection Fault - Enabled")                                                         'otp_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_RELEASE_EN, 1, "Release LS FET once Vout < 250mV during OVP Reaction to prevent Vout going below GND - Enabled") 'vcpu_high_release_en
        CheckRegisterValue(ComancheRegisterList.Comanche.P_IN_THR, 0, "Input Power Threshold - to set VRHOT# pin in 4W increments - Disabled")                            'p_in_thr_reg
        CheckRegisterValue(ComancheRegisterList.Comanche.TELEMETRY_BW, 1, "Telemetry BW Setting for Iout, Vin, Vout, temp1, etc. - 52 Hz Slow Rate")                                  'telemetry_bw
        CheckRegisterValue(ComancheRegisterList.Comanche.ADC_UVP, 0, "Use Analog Comparator (faster) or use ADC for UVP Detection - Comparator Used")                   'adc_uvp
        CheckRegisterValue(ComancheRegisterList.Comanche.V3_LOW_EN, 1, "Enable Vcc 3.3V Under-Voltage Lockout if 3.3V is too low - Enabled")                              '+3.3V_low_en  <- any low voltage goes below this, a UVLO flag gets issued
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_HIGH_EN, 1, "Enable Vin Over-Voltage Protection - Enabled")                                                   '+12V_high_en
        ' Same band and midpoint proposal as in CheckIntelVR125Mode: 144 to 192 accepted, 168
        ' offered.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_HTH, 144, 192, "Vin Under_Voltage HIGH threshold - UV Flag is cleared once Vin goes above this value - Range Setting, Default = 10.5V (0xA8)") '+12V UV rising threshold
        ' Accepts 128 to 160 and offers 144, the same as the other profile methods.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_LTH, 128, 160, "Vin Under_Voltage LOW threshold - UV Flag issued if Vin goes below this value - Range Setting, Default = 9.0V (0x90)")         '+12V UV falling threshold
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_LOW_EN, 1, "Enable Vin Under-Voltage Lockout Protection - Enabled")                                                              '+12V_low_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_EN, 1, "Enable Vout Over-Voltage Protection  - Enabled")                                                                    '+0.9V_high_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_LOW_EN, 1, "Enable Vout Under-Voltage Protection - Enabled")                                                             '+0.9V_low_en
        ' Expects 0, while all three CheckAMD methods expect 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.VR_HOT_MODE, 0, "VR HOT Pin Functionality - what triggers a VRHOT# assertion?  VRHOT, Icritical, OCP, etc.  - VRHOT only")             'vr_hot_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_DEL_SKEW, 0, "Extra delay for SVID CLK - Disabled")                                                         'svid_del_skew
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_FILTER_CORNER, 1, "RC Time constant of Filter on SVID Bus - Set to 1")                                                      'svid_filter_corner
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_GLITCH_EATER_DEL, 1, "Max Glitch Length blocked - Set to 1")                                                        'svid_glitch_eater_del
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_TCO_DELAY_MODE, 0, "Adds glitch delay to TCO - Disabled")                                                   'SVID_tco_delay_mode
        ' Expects 0, like the other CPU profiles. CheckIntelMPOLMode and CheckAMDGPUMode expect 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.APPLICATION_MODE, 0, "CPU or GPU/mPOL mode - 0=CPU")                                                               'dacif_application_mode
        ' This register is tested twice in this method. A wrong value yields two rows with
        ' different reason texts.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clear the Gamer CMD when SetVID=00h is received on SVID Bus - Always clear Gamer, Enabled") 'clear_gamer_with_0_v_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.DEVICE_PERSONALITIES, 0, "Intel or AMD Mode - Intel Mode")   'device_version
        CheckRegisterValue(ComancheRegisterList.Comanche.VIN_DIV_MODE, 0, "1:14 for 12V Vin & 1:22 for 19.5V Vin - 1:14 Vinsen divdier")                                                        'V_IN_range
        'LOOP 1 CommandList0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_REGISTER, 7, "Max # of active phases on Loop 1 - Loop 1 Max Phases = 8")                                             'L1_p_active_register
        ' Exact-value check. Unlike CheckAMDSVI2Mode, which also accepts 2, this profile lists any
        ' multiplier other than 0, including 2.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PHASE_MULT, 0, "0 = normal operation, 1 = phase doubling, 2 = phase quadrupling - Disable phase doubling")  'L1_phase_doubling
        'LOOP 2 CommandList 0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_P_ACTIVE_REGISTER, 1, "Max # of active phases on Loop 2 - Loop 2 Max Phases = 2")                                               'L2_p_active_register
        ' Loop 2's multiplier gets the same exact-match rule as loop 1, so 2 is reported here too.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_PHASE_MULT, 0, "0 = normal operation, 1 = phase doubling, 2 = phase quadrupling - Disable phase doubling")  'L2_phase_doubling
        CheckRegisterValue(ComancheRegisterList.Comanche.POPULATED_CHECK_NVM, 0, "Perform populated phase check at start-up - Disabled")                                                        'CHECK_POP_PHASE
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 1 pulses (use only for phase doubling) - Disabled")           'L1_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 2 pulses (use only for phase doubling) - Disabled")           'L2_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.I2C_HIGH_SPEED_MODE, 0, "100k & 400k rates supported - always use 0 here - 100k & 400k") 'high_speed_setting
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_MODE, 0, "Delay from EN or VRRDY signal - Delay from Loop Ready")                                                                'EN_delay_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_DELAY_TIME, 0, "Delay time (mS) - 0mS")                                                                                         'EN_delay_time
        ' Expects 0, where CheckIntelVR125Mode expects 121. Switching the radio button between
        ' these two profiles makes this row appear or disappear.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_VBOOT, 0, " - 0x00 = 0.000V")                                                                                                   'L1_vboot (0.0v)
        CheckRegisterValue(ComancheRegisterList.Comanche.SEQUENCE_MODE, 0, "Sequence Mode - Both Loops Start Together")                                                                         'seq_config
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_EN_ATS, 0, "VGD PWM Mode: ATL or TTL - Use TTL Mode")                                                                             'VGD_type
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_INVERT, 1, "Invert PWM pulses since using LS Driver Output - Inverted")                                                            'VGD_Invert
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DIODE_BRAKE, 0, "Diode Braking During ATA - ON/OFF Toggle - Off Always")                                                        'L1_diode_brake
        ' The ATA bounds here match the other profile methods. An out-of-band value is offered the
        ' integer midpoint, 12 for this register.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_ERR_LTH, 10, 15, "ATA THRESHOLD --> Overshoot (Vos) (mV) - Reg Setting Range: 10-15 (40-60mV)")                                                    'L1_ATA_Err_TH
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_D, 3, 10, "ATA GAIN --> Kd Term (lsb = 8) - Reg Setting Range: 3 - 10")                                                                  'L1_fastcomp_curve_D
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_HTH, 4, 8, "ATA THRESHOLD --> Undershoot (Vdroop) (mV) - Reg Setting Range: 4 - 8 (16mV-32mV)")                                           'L1_ATA_Derr_TH
        ' 0 passes, 6 to 16 passes, and anything else is listed with 11, the same rule as in every
        ' profile method.
        CheckValueOrRange(ComancheRegisterList.Comanche.LOOP_1_FC_P, 0, 6, 16, "ATA GAIN --> Kp Term (lsb = 0.25) - Reg Setting Range: {0}  <OR> {6 - 16} (1.50 - 4.0)")                                    'L1_fastcomp_curve_P
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_SHAPE, 0, 5, "ATA GAIN --> ATA Shape (non-linear) Term (%) - Reg Setting Range:  0 - 5")                                              'L1_ATA_Shape
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FC_SLOPE_TH, 2, "ATA THRESHOLD -->  Slope (lsb = 1mV/83.3nS) - 2 Always")                                                        'L1_ATA_SLOPE_TH
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_V_LIFT, 0, 8, "Vlift --> Voltage offset (lift) added proportional to load rep-rate - Reg Setting Range: 0 - 8")                             'L1_vlift
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0, "DVID Delay (only use if L1_c and L1_ll_bw aren't enough) - 0uS")                                                 'L1_DVID_DELAY
        ' Fast and slow rates are expected at 2 and 1, matching CheckIntelVR125Mode.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SR_FAST, 2, "DVID_Fast Slew Rate (mV/uS) - 20mV/uSec")                                                                          'L1_sr_fast  -> L1_sr_fast = (L1_DVID_step * 20/13) < 20mV/uS or 10mV/uS
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SR_SLOW, 1, "DVID_Slow Slew Rate (mV/uS) - 1/4 of L1_sr_fast (5mV/uS)")                                                       'L1_sr_slow = L1_sr_fast/4
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SLOW_IPH_MAX, 0, "Per-Phase SLOW OCP Current (A)  - Disabled")                                                                'L1_iph_max_slow
        CheckRegisterValue(ComancheRegisterList.Comanche.AVP_EN_4UVP_LOOP_1, 0, "Factor Loadline into UVP threshold - Loadline is factored into UVP")                                          'L1_AVP_EN_4UVP
        ' Target 32. At 0.025 per step CheckIGainIScale reads it as 0.8, and 1023 × 0.001 × 0.8 =
        ' 0.8184 is the "VR12" constant that method falls back on when the loadline reads zero.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LL_REG, 32, "Loadline (mOhm) - 0.8mOhm = VR12 Default")                                                                    '1_ll_reg
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LL_EN, 1, "Enable or Disable the Loadline (Disable Loadline for LL = 0mOhm!) - Enabled")                                       '1_ll_en
        ' Expects 2 here, one less than CheckIntelVR125Mode's 3.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_DELTA, 2, "HSPB Threshold --> Phase On Time Delta (nS)  to enable a skip (0=HSPB OFF) - '2 = 80nS")                       'L1_hspb_delta
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_FTH, 4, "HSPB Threshold --> HSPB is disabled below this rep-rate frequency (kHz) - '4 = 187.6kHz")                       'L1_hspb_fth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_HTH, 3, "HSPB Threshold --> HSPB is disabled when Verror < this value (mV) - '3 = 12mV")                                 'L1_hspb_hth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LOW_PBAL_EN, 1, "Enable / Disable LSPB Function - '1 = LSPB ON")                                                                'l_lpb_en
        ' Phase gains one to eight each expect 0, giving one row per offending phase.
        CheckRegisterValue(ComancheRegisterList.Comanche.PH1_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph1
        CheckRegisterValue(ComancheRegisterList.Comanche.PH2_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph2
        CheckRegisterValue(ComancheRegisterList.Comanche.PH3_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph3
        CheckRegisterValue(ComancheRegisterList.Comanche.PH4_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph4
        CheckRegisterValue(ComancheRegisterList.Comanche.PH5_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph5
        CheckRegisterValue(ComancheRegisterList.Comanche.PH6_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")
        CheckRegisterValue(ComancheRegisterList.Comanche.PH7_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph7
        CheckRegisterValue(ComancheRegisterList.Comanche.PH8_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph8
        ' PID bands 40–47, 26–40 and 30–38 with midpoints 43, 33 and 34, the same as
        ' CheckIntelVR125Mode.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KD, 40, 47, "PID Kd Gain Term (dB) - Kd Valid Range: 40 - 47 (reg setting, in decimal)")                           'L1_a0
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KI, 26, 40, "PID Ki Gain Term (dB) - Ki Valid Range: 26 - 40 (reg setting, in decimal)")                           'L1_a1
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KP, 30, 38, "PID Kp Gain Term (dB) - Kp Valid Range: 30 - 38 (reg setting, in decimal)")                           'L1_a2
        ' Filter bands 2–5 and 7–10, offering 3 and 8 when a value falls outside.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE1, 2, 5, "Pre Filter / LPF #1 BW Setting (kHz) - Range: 2-5")                                                      'a1_pre_filter  = (1+K1_s)/(1+K2_s)  -> K1, K2 represent time constants / BW for LPF # 1 & # 2
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE2, 7, 10, "Post Filter / LPF #2 BW Setting (kHz) - Range: 7-10")                                                    'a2_post_filter
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_AUTO_PS_MODE, 0, "Enable / Disable Auto-PS Function - Disabled")                                                         'L1_auto_ps_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_PSI, 0, "Always set to 0, 1 phase in PS1 mode - '0 = 1 phase in PS1 Mode")                                             'L1_p_active_psi
        ' Band 4 to 9 with proposal 6, shared by every profile method.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_PULSE_WIDTH_DE, 4, 9, "PS2 On Time / Pulse Width (nS) - 200 - 400nS range")                                                  'L1_pw_de  -> Loop 1 On Time / Pulse width for Discontinuous mode  (9 = "Auto Pulse width")
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PW_LIMIT, 2, "Min PW Limit (%) - 50% Feed Forward (nominal PW)")                                                            'L1_pw_limit           
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_1, 0, "When set to 1, the SVT pad will be at half the driver strength - Disabled")                                 'en_half_drv_pad_1
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_2, 0, "When set to 1, the SVC pad will be at half the driver strength - Disabled")                                 'en_half_drv_pad_2
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_3, 0, "When set to 1, the SVD pad will be at half the driver strength - Disabled")                                 'en_half_drv_pad_3
        CheckRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0, "The SVID / SVI pads output mode (Open Drain, NMOS, PMOS) - Open Drain")                                        'output mode 'drive mode setting'
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 0, "Enables a ~50k pull-up on SVD & SVC lines - Disabled")                                                     'c_d_pullup_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, 0, "SVI Mode - Set to 0 always, unless specifically using SVI 2 AMD Mode - SVI 1 (always use SVI 1 for Intel)")          'SVI2_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 0, "Enables a ~ 50k pull-up on SVT line - Disabled")                                                              't_pullup_enable
        ' The GPU-related registers are checked at 0 in this CPU profile as well.
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_LOOP_1_DVID_SPEED, 0, "DVID speed used for all VID changes in GPU mode for Loop 1 - Use L1_sr_fast REG Setting for GPU Mode")     'L1_gpu_trans_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_GPU_START_DVID, 0, "Start up to Vboot or wait for DVID CMD for Loop 1 - Don't DVID, go to Vboot")                            'L1_gpu_start_at
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0, "Loop 1 PVID bit 1 Vboot Setting - Disabled, 0.00V")                                                        'L1_main_svid_val1
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_2, 0, "Loop 1 PVID bit 2 Vboot Setting - Disabled, 0.00V")                                                        'L1_main_svid_val2
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_3, 0, "Loop 1 PVID bit 3 Vboot Setting - Disabled, 0.00V")                                                        'L1_main_svid_val3
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_LOOP_2_DVID_SPEED, 0, "DVID speed used for all VID changes in GPU mode for Loop 2 - Use L2_sr_fast REG Setting for GPU Mode")     'L2_gpu_trans_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_GPU_START_DVID, 0, "Start up to Vboot or wait for DVID CMD for Loop 2 - Don't DVID, go to Vboot")                            'L2_gpu_start_at
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_SECOND_VID_VALUE_0, 0, "Loop 2 PVID bit 0 Vboot Setting - Disabled, 0.00V")                                                       'L2_main_svid_val0
        'DACIF Group
        CheckRegisterValue(ComancheRegisterList.Comanche.VBOOT_TRANS_ENABLE, 0, "Translate the VID select pin to a vboot value (special feature for GPU Mode) - Disable translating VID Select PIN to Vboot")  'vid_translator_enable
        ' Both loops' maximum-code registers expected at 255, as in CheckIntelVR125Mode.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_VOUTMAX, 255, "Max VID Code accepted on Loop 1 - 0xFF = 1.52V / 3.04V (VR12/12.5)") 'OTP_vid_range
        CheckRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_FROM_PIN, 0, "Enable 2nd EN pin for loop 2 (define pin function) - Loop 2 not controlled from 2nd EN pin")  'enable2_from_pin
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_VOUTMAX, 255, "Max VID Code accepted on Loop 2 - 0xFF = 1.52V / 3.04V (VR12/12.5)") 'OTP_vidrange2
        ' The alert settings are expected at 0 here and at 1 in CheckIntelVR125Mode, so the two
        ' profiles disagree on these two rows.
        CheckRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 0, "Assert ALERT# signal after reaching Vboot on start-up - Disabled for VR12")          'vr12_alert_on_startup
        CheckRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 0, "Assert ALERT# signal after decaying down - Disabled for VR12")  'vr12_decay_alert
        CheckRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0, "Enable INMODE pin for selection of VR MODE (VR12 vs VR12.5) - INMODE pin is disabled, use REG only") 'vr12_5_enable2_on_inmode
        ' Expected at 0, while CheckIntelVR125Mode expects 1. It is the only profile-mode register
        ' these two methods disagree on in this group.
        CheckRegisterValue(ComancheRegisterList.Comanche.VR125_MODE_NVM, 0, "Intel SVID Mode - VR12 or VR12.5 - Set to VR12 Mode") 'vr12_5_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.MULTI_VR_DEFAULT, 0, "Must always be set to 0 --> Loop 2 shuts down when SetVID=00h is issued - 0") 'multi_vr_default   <- should always be 0 for now
        CheckRegisterValue(ComancheRegisterList.Comanche.AUTO_ALERT, 0, "Automatically Asserts ALERT# ~ 485uS after previous ALERT# is cleared (used for debug only) - Disabled")    'auto_alert
        ' Expected at 1, as in every profile method.
        CheckRegisterValue(ComancheRegisterList.Comanche.ADDR_16_MODE, 1, "Always set to 1, 16 bins Addressing mode for Comanche - 1 = 16 bins Addr") 'SVID_addr_a00
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 1, "1 = ignore PS during DVIDs, 0 = VR12.5 accepts PS CMDs & VR12 rejects PS CMDs during DVIDs - Ignore always, Setting = 1") 'disable_ps_in_dvid
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_SHORT_DETECT, 1, "Enables a Vcpu_low fault when a short is detected on the output - Enabled")  'enable_short_detect
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_LOW_ON_START_UP, 0, "Disable Vcpu_low fault during start-up - Enable Vcpu_fault during startup")  'disable_vcpu_low_on_start_up
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_POWER_STATE_READ_MODE, 1, "0 - report power state after overrides, 1 - report power state commanded by CPU - Report CPU commanded PS")  'SVID_power_state_read_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.EARLY_CLEAR_ENABLE, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'early_clear_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.DVID_ALERT_MODE, 1, "Assert ALERT# when DAC hits target, instead of waiting for Verror = 0 - Enabled")   'disable_dvid_alert
        ' Repeats the check made near the top of this method, so a wrong value is listed twice.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clears the Gamer Mode when the CPU issues a 0V DVID CMD - Enabled")     'clear_gamer_with_0_v_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_CLEAR_REGISTER_ENABLE, 1, "Reset all the SVID R/W REGs when 12V Vin is low - Enabled")   'Vin_Clear_REG_Enable
        ' Its reason text matches EARLY_CLEAR_ENABLE's, so the register column is what tells the
        ' two rows apart.
        CheckRegisterValue(ComancheRegisterList.Comanche.DONT_STOP_DAC, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'dont_stop_dac
    End Sub

    ' -------------------------------------------------------------------------------------------
    Private Sub CheckIntelMPOLMode()
        ' Runs the "MPOL" checklist. It expects APPLICATION_MODE 1 and the loadline disabled
        ' (LOOP_1_LL_EN 0) without checking LOOP_1_LL_REG, and it checks neither boot voltage nor
        ' DVID slew rates. Its PID and filter bands differ from the CPU profiles. It also checks
        ' CFP_EN, which CheckIntelVR12Mode and CheckIntelVR125Mode do not.
        CheckRegisterValue(ComancheRegisterList.Comanche.ALWAYS_DECAY_DOWN, 0, "Switch to decay down or not when DVID to lower voltage - Off, do not decay down")              'L1_decay_down
        CheckRegisterValue(ComancheRegisterList.Comanche.REDUCE_DVID_SPEED_BY_10X, 0, "Switch to reduce DVID Slew Rate by 10X or not. - Off, do not reduce rate")            'reduce_L1_dvid_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.VID_DECAY_MODE, 0, "Power-State Decay Mode: Decay in PS2 only or PS2 & PS1 - Decay in PS2 Only") 'power_state_decay_mode
        ' Expected at 0. checkMisc may add a second CFP_EN row for some product IDs.
        CheckRegisterValue(ComancheRegisterList.Comanche.CFP_EN, 0, "Enable Catastropic Fault Protection (CFP) - OFF")
        ' Expects 0, matching the other Intel-named methods.
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_OCP, 0, "Delay OCP reaction by add'l 10uS (use for AMD mode) - Do not delay for Intel")                      'delay_ocp
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_OVP_ON_DISABLE, 1, "OVP active with IC EN/DISB - OVP active when IC is off")                                    'EN_ovp_when_disabled
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Enable OVP fault even when Vin is low / off - Enable fault always")           'disable_vcpu_high_with_no_v12
        CheckRegisterValue(ComancheRegisterList.Comanche.OC_EN, 1, "Enable Over-Current protection fault - Enabled")                                                      'oc_en
        CheckRegisterValue(ComancheRegisterList.Comanche.OTP_EN, 1, "Enable Over-Temp protection Fault - Enabled")                                                         'otp_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_RELEASE_EN, 1, "Release LS FET once Vout < 250mV during OVP Reaction to prevent Vout going below GND - Enabled") 'vcpu_high_release_en
        CheckRegisterValue(ComancheRegisterList.Comanche.P_IN_THR, 0, "Input Power Threshold - to set VRHOT# pin in 4W increments - Disabled")                            'p_in_thr_reg
        CheckRegisterValue(ComancheRegisterList.Comanche.TELEMETRY_BW, 1, "Telemetry BW Setting for Iout, Vin, Vout, temp1, etc. - 52 Hz Slow Rate")                                  'telemetry_bw
        CheckRegisterValue(ComancheRegisterList.Comanche.ADC_UVP, 0, "Use Analog Comparator (faster) or use ADC for UVP Detection - Comparator Used")                   'adc_uvp
        CheckRegisterValue(ComancheRegisterList.Comanche.V3_LOW_EN, 1, "Enable Vcc 3.3V Under-Voltage Lockout if 3.3V is too low - Enabled")                              '+3.3V_low_en  <- any low voltage goes below this, a UVLO flag gets issued
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_HIGH_EN, 1, "Enable Vin Over-Voltage Protection - Enabled")                                                   '+12V_high_en
        ' Accepts 144 to 192 and offers 168, like every profile.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_HTH, 144, 192, "Vin Under_Voltage HIGH threshold - UV Flag is cleared once Vin goes above this value - Range Setting, Default = 10.5V (0xA8)") '+12V UV rising threshold
        ' Accepts 128 to 160 and offers 144, like every profile.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_LTH, 128, 160, "Vin Under_Voltage LOW threshold - UV Flag issued if Vin goes below this value - Range Setting, Default = 9.0V (0x90)")         '+12V UV falling threshold
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_LOW_EN, 1, "Enable Vin Under-Voltage Lockout Protection - Enabled")                                                              '+12V_low_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_EN, 1, "Enable Vout Over-Voltage Protection  - Enabled")                                                                    '+0.9V_high_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_LOW_EN, 1, "Enable Vout Under-Voltage Protection - Enabled")                                                             '+0.9V_low_en
        ' Expects 0. The CheckAMD methods expect 1 here.
        CheckRegisterValue(ComancheRegisterList.Comanche.VR_HOT_MODE, 0, "VR HOT Pin Functionality - what triggers a VRHOT# assertion?  VRHOT, Icritical, OCP, etc.  - VRHOT only")             'vr_hot_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_DEL_SKEW, 0, "Extra delay for SVID CLK - Disabled")                                                         'svid_del_skew
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_FILTER_CORNER, 1, "RC Time constant of Filter on SVID Bus - Set to 1")                                                      'svid_filter_corner
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_GLITCH_EATER_DEL, 1, "Max Glitch Length blocked - Set to 1")                                                        'svid_glitch_eater_del
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_TCO_DELAY_MODE, 0, "Adds glitch delay to TCO - Disabled")                                                   'SVID_tco_delay_mode
        ' Expects 1 where the CPU profiles expect 0. CheckAMDGPUMode is the other method expecting
        ' 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.APPLICATION_MODE, 1, "CPU or GPU/mPOL mode - 1=mPOL")                                                               'dacif_application_mode
        ' Checked again near the end of this method, so a wrong value shows as two rows.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clear the Gamer CMD when SetVID=00h is received on SVID Bus - Always clear Gamer, Enabled") 'clear_gamer_with_0_v_enable
        ' Expects 0, matching CheckIntelVR12Mode and CheckIntelVR125Mode.
        CheckRegisterValue(ComancheRegisterList.Comanche.DEVICE_PERSONALITIES, 0, "Intel or AMD Mode - Intel Mode")   'device_version
        CheckRegisterValue(ComancheRegisterList.Comanche.VIN_DIV_MODE, 0, "1:14 for 12V Vin & 1:22 for 19.5V Vin - 1:14 Vinsen divdier")                                                        'V_IN_range
        'LOOP 1 CommandList0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_REGISTER, 7, "Max # of active phases on Loop 1 - Loop 1 Max Phases = 8")                                             'L1_p_active_register
        ' Exact match on 0, so a multiplier of 2 is reported here even though CheckAMDSVI2Mode
        ' accepts it.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PHASE_MULT, 0, "0 = normal operation, 1 = phase doubling, 2 = phase quadrupling - Disable phase doubling")  'L1_phase_doubling
        'LOOP 2 CommandList 0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_P_ACTIVE_REGISTER, 1, "Max # of active phases on Loop 2 - Loop 2 Max Phases = 2")                                               'L2_p_active_register
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_PHASE_MULT, 0, "0 = normal operation, 1 = phase doubling, 2 = phase quadrupling - Disable phase doubling")  'L2_phase_doubling
        CheckRegisterValue(ComancheRegisterList.Comanche.POPULATED_CHECK_NVM, 0, "Perform populated phase check at start-up - Disabled")                                                        'CHECK_POP_PHASE
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 1 pulses (use only for phase doubling) - Disabled")           'L1_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 2 pulses (use only for phase doubling) - Disabled")           'L2_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.I2C_HIGH_SPEED_MODE, 0, "100k & 400k rates supported - always use 0 here - 100k & 400k") 'high_speed_setting
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_MODE, 0, "Delay from EN or VRRDY signal - Delay from Loop Ready")                                                                'EN_delay_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_DELAY_TIME, 0, "Delay time (mS) - 0mS")                                                                                         'EN_delay_time
        ' Both loops starting together is expected in every profile method.
        CheckRegisterValue(ComancheRegisterList.Comanche.SEQUENCE_MODE, 0, "Sequence Mode - Both Loops Start Together")                                                                         'seq_config
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_EN_ATS, 0, "VGD PWM Mode: ATL or TTL - Use TTL Mode")                                                                             'VGD_type
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_INVERT, 1, "Invert PWM pulses since using LS Driver Output - Inverted")                                                            'VGD_Invert
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DIODE_BRAKE, 0, "Diode Braking During ATA - ON/OFF Toggle - Off Always")                                                        'L1_diode_brake
        ' ATA bounds and midpoints are the same as in the CPU profiles; only the PID and filter
        ' bands below differ.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_ERR_LTH, 10, 15, "ATA THRESHOLD --> Overshoot (Vos) (mV) - Reg Setting Range: 10-15 (40-60mV)")                                                    'L1_ATA_Err_TH
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_D, 3, 10, "ATA GAIN --> Kd Term (lsb = 8) - Reg Setting Range: 3 - 10")                                                                  'L1_fastcomp_curve_D
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_HTH, 4, 8, "ATA THRESHOLD --> Undershoot (Vdroop) (mV) - Reg Setting Range: 4 - 8 (16mV-32mV)")                                           'L1_ATA_Derr_TH
        ' Combined check: 0 or 6 to 16 passes, and anything else is offered 11.
        CheckValueOrRange(ComancheRegisterList.Comanche.LOOP_1_FC_P, 0, 6, 16, "ATA GAIN --> Kp Term (lsb = 0.25) - Reg Setting Range: {0}  <OR> {6 - 16} (1.50 - 4.0)")                                    'L1_fastcomp_curve_P
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_SHAPE, 0, 5, "ATA GAIN --> ATA Shape (non-linear) Term (%) - Reg Setting Range:  0 - 5")                                              'L1_ATA_Shape
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FC_SLOPE_TH, 2, "ATA THRESHOLD -->  Slope (lsb = 1mV/83.3nS) - 2 Always")                                                        'L1_ATA_SLOPE_TH
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_V_LIFT, 0, 8, "Vlift --> Voltage offset (lift) added proportional to load rep-rate - Reg Setting Range: 0 - 8")                             'L1_vlift
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0, "DVID Delay (only use if L1_c and L1_ll_bw aren't enough) - 0uS")                                                 'L1_DVID_DELAY
        ' Expected at 0. Only the three Intel-named methods check this register.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SLOW_IPH_MAX, 0, "Per-Phase SLOW OCP Current (A)  - Disabled")                                                                'L1_iph_max_slow
        CheckRegisterValue(ComancheRegisterList.Comanche.AVP_EN_4UVP_LOOP_1, 0, "Factor Loadline into UVP threshold - Loadline is factored into UVP")                                          'L1_AVP_EN_4UVP
        ' Expected at 0, and no loadline value is checked in this profile. CheckIGainIScale still
        ' reads LOOP_1_LL_REG. If it reads 0, "MPOL" falls into that method's Case Else and the
        ' "VR12" constant is used.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LL_EN, 0, "Enable or Disable the Loadline (Disable Loadline for LL = 0mOhm!) - Disabled")                                       '1_ll_en
        ' Expects 2, as do all profiles except CheckIntelVR125Mode.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_DELTA, 2, "HSPB Threshold --> Phase On Time Delta (nS)  to enable a skip (0=HSPB OFF) - '2 = 80nS")                       'L1_hspb_delta
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_FTH, 4, "HSPB Threshold --> HSPB is disabled below this rep-rate frequency (kHz) - '4 = 187.6kHz")                       'L1_hspb_fth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_HTH, 3, "HSPB Threshold --> HSPB is disabled when Verror < this value (mV) - '3 = 12mV")                                 'L1_hspb_hth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LOW_PBAL_EN, 1, "Enable / Disable LSPB Function - '1 = LSPB ON")                                                                'l_lpb_en
        ' Phase gains each expect 0, one row per phase that differs.
        CheckRegisterValue(ComancheRegisterList.Comanche.PH1_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph1
        CheckRegisterValue(ComancheRegisterList.Comanche.PH2_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph2
        CheckRegisterValue(ComancheRegisterList.Comanche.PH3_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph3
        CheckRegisterValue(ComancheRegisterList.Comanche.PH4_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph4
        CheckRegisterValue(ComancheRegisterList.Comanche.PH5_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph5
        CheckRegisterValue(ComancheRegisterList.Comanche.PH6_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")
        CheckRegisterValue(ComancheRegisterList.Comanche.PH7_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph7
        CheckRegisterValue(ComancheRegisterList.Comanche.PH8_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph8
        ' Kd accepted from 26 to 36 here, so an out-of-band value is offered (26 + 36) \ 2 = 31.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KD, 26, 36, "PID Kd Gain Term (dB) - Kd Valid Range: 40 - 47 (reg setting, in decimal)")                           'L1_a0
        ' Ki band 22 to 38; the proposal outside it is (22 + 38) \ 2 = 30.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KI, 22, 38, "PID Ki Gain Term (dB) - Ki Valid Range: 26 - 40 (reg setting, in decimal)")                           'L1_a1
        ' Kp band 40 to 50; the proposal outside it is (40 + 50) \ 2 = 45.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KP, 40, 50, "PID Kp Gain Term (dB) - Kp Valid Range: 30 - 38 (reg setting, in decimal)")                           'L1_a2
        ' Filter band 3 to 7; the proposal outside it is (3 + 7) \ 2 = 5.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE1, 3, 7, "Pre Filter / LPF #1 BW Setting (kHz) - Range: 2-5")                                                      'a1_pre_filter  = (1+K1_s)/(1+K2_s)  -> K1, K2 represent time constants / BW for LPF # 1 & # 2
        ' Filter band 5 to 10; the proposal outside it is (5 + 10) \ 2 = 7.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE2, 5, 10, "Post Filter / LPF #2 BW Setting (kHz) - Range: 7-10")                                                    'a2_post_filter
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_AUTO_PS_MODE, 0, "Enable / Disable Auto-PS Function - Disabled")                                                         'L1_auto_ps_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_PSI, 0, "Always set to 0, 1 phase in PS1 mode - '0 = 1 phase in PS1 Mode")                                             'L1_p_active_psi
        ' Same 4-to-9 band and proposal 6 as the other profiles.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_PULSE_WIDTH_DE, 4, 9, "PS2 On Time / Pulse Width (nS) - 200 - 400nS range")                                                  'L1_pw_de  -> Loop 1 On Time / Pulse width for Discontinuous mode  (9 = "Auto Pulse width")
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PW_LIMIT, 2, "Min PW Limit (%) - 50% Feed Forward (nominal PW)")                                                            'L1_pw_limit           
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_1, 0, "When set to 1, the SVT pad will be at half the driver strength - Disabled")                                 'en_half_drv_pad_1
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_2, 0, "When set to 1, the SVC pad will be at half the driver strength - Disabled")                                 'en_half_drv_pad_2
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_3, 0, "When set to 1, the SVD pad will be at half the driver strength - Disabled")                                 'en_half_drv_pad_3
        CheckRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0, "The SVID / SVI pads output mode (Open Drain, NMOS, PMOS) - Open Drain")                                        'output mode 'drive mode setting'
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 0, "Enables a ~50k pull-up on SVD & SVC lines - Disabled")                                                     'c_d_pullup_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, 0, "SVI Mode - Set to 0 always, unless specifically using SVI 2 AMD Mode - SVI 1 (always use SVI 1 for Intel)")          'SVI2_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 0, "Enables a ~ 50k pull-up on SVT line - Disabled")                                                              't_pullup_enable
        ' The GPU-related registers are expected at 0 in this profile too.
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_LOOP_1_DVID_SPEED, 0, "DVID speed used for all VID changes in GPU mode for Loop 1 - Use L1_sr_fast REG Setting for GPU Mode")     'L1_gpu_trans_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_GPU_START_DVID, 0, "Start up to Vboot or wait for DVID CMD for Loop 1 - Don't DVID, go to Vboot")                            'L1_gpu_start_at
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0, "Loop 1 PVID bit 1 Vboot Setting - Disabled, 0.00V")                                                        'L1_main_svid_val1
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_2, 0, "Loop 1 PVID bit 2 Vboot Setting - Disabled, 0.00V")                                                        'L1_main_svid_val2
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_3, 0, "Loop 1 PVID bit 3 Vboot Setting - Disabled, 0.00V")                                                        'L1_main_svid_val3
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_LOOP_2_DVID_SPEED, 0, "DVID speed used for all VID changes in GPU mode for Loop 2 - Use L2_sr_fast REG Setting for GPU Mode")     'L2_gpu_trans_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_GPU_START_DVID, 0, "Start up to Vboot or wait for DVID CMD for Loop 2 - Don't DVID, go to Vboot")                            'L2_gpu_start_at
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_SECOND_VID_VALUE_0, 0, "Loop 2 PVID bit 0 Vboot Setting - Disabled, 0.00V")                                                       'L2_main_svid_val0
        'DACIF Group
        CheckRegisterValue(ComancheRegisterList.Comanche.VBOOT_TRANS_ENABLE, 0, "Translate the VID select pin to a vboot value (special feature for GPU Mode) - Disable translating VID Select PIN to Vboot")  'vid_translator_enable
        ' Maximum-code registers for both loops are expected at 255.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_VOUTMAX, 255, "Max VID Code accepted on Loop 1 - 0xFF = 1.52V / 3.04V (VR12/12.5)") 'OTP_vid_range
        CheckRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_FROM_PIN, 0, "Enable 2nd EN pin for loop 2 (define pin function) - Loop 2 not controlled from 2nd EN pin")  'enable2_from_pin
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_VOUTMAX, 255, "Max VID Code accepted on Loop 2 - 0xFF = 1.52V / 3.04V (VR12/12.5)") 'OTP_vidrange2
        ' Both alert settings are expected at 0, as in CheckIntelVR12Mode. VR125_MODE_NVM is not
        ' checked in this profile.
        CheckRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 0, "Assert ALERT# signal after reaching Vboot on start-up - Disabled for VR12")          'vr12_alert_on_startup
        CheckRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 0, "Assert ALERT# signal after decaying down - Disabled for VR12")  'vr12_decay_alert
        CheckRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0, "Enable INMODE pin for selection of VR MODE (VR12 vs VR12.5) - INMODE pin is disabled, use REG only") 'vr12_5_enable2_on_inmode
        CheckRegisterValue(ComancheRegisterList.Comanche.MULTI_VR_DEFAULT, 0, "Must always be set to 0 --> Loop 2 shuts down when SetVID=00h is issued - 0") 'multi_vr_default   <- should always be 0 for now
        CheckRegisterValue(ComancheRegisterList.Comanche.AUTO_ALERT, 0, "Automatically Asserts ALERT# ~ 485uS after previous ALERT# is cleared (used for debug only) - Disabled")    'auto_alert
        ' Expected at 1 in every profile method.
        CheckRegisterValue(ComancheRegisterList.Comanche.ADDR_16_MODE, 1, "Always set to 1, 16 bins Addressing mode for Comanche - 1 = 16 bins Addr") 'SVID_addr_a00
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 1, "1 = ignore PS during DVIDs, 0 = VR12.5 accepts PS CMDs & VR12 rejects PS CMDs during DVIDs - Ignore always, Setting = 1") 'disable_ps_in_dvid
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_SHORT_DETECT, 1, "Enables a Vcpu_low fault when a short is detected on the output - Enabled")  'enable_short_detect
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_LOW_ON_START_UP, 0, "Disable Vcpu_low fault during start-up - Enable Vcpu_fault during startup")  'disable_vcpu_low_on_start_up
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_POWER_STATE_READ_MODE, 1, "0 - report power state after overrides, 1 - report power state commanded by CPU - Report CPU commanded PS")  'SVID_power_state_read_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.EARLY_CLEAR_ENABLE, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'early_clear_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.DVID_ALERT_MODE, 1, "Assert ALERT# when DAC hits target, instead of waiting for Verror = 0 - Enabled")   'disable_dvid_alert
        ' Second check of this register within this method.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clears the Gamer Mode when the CPU issues a 0V DVID CMD - Enabled")     'clear_gamer_with_0_v_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_CLEAR_REGISTER_ENABLE, 1, "Reset all the SVID R/W REGs when 12V Vin is low - Enabled")   'Vin_Clear_REG_Enable
        ' Its reason text repeats EARLY_CLEAR_ENABLE's, so the register name column identifies the
        ' row.
        CheckRegisterValue(ComancheRegisterList.Comanche.DONT_STOP_DAC, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'dont_stop_dac
    End Sub

    ' ------------------------------------------------------------------------------------------------------------------->
    Private Sub CheckAMDSVI2Mode()
        ' Runs the "AMDSVI2" checklist. Decay, OCP delay, VR_HOT_MODE and DEVICE_PERSONALITIES are
        ' all expected at 1, and both loops' boot values at 0. The SVI interface is expected in
        ' its second form: ACK_SUPPORT 1, INTERFACE_MODE 0, PAD_OUTPUT_MODE 1 and SVI2_MODE 1. The
        ' loadline target is 84, and the phase multipliers may read 0 or 2.
        CheckRegisterValue(ComancheRegisterList.Comanche.ALWAYS_DECAY_DOWN, 1, "Switch to decay down or not when DVID to lower voltage - On, Decay Down")              'L1_decay_down
        CheckRegisterValue(ComancheRegisterList.Comanche.REDUCE_DVID_SPEED_BY_10X, 0, "Switch to reduce DVID Slew Rate by 10X or not. - Off, do not reduce rate")            'reduce_L1_dvid_speed
        ' Expects 1, as do the other two CheckAMD methods. The Intel-named methods expect 0.
        CheckRegisterValue(ComancheRegisterList.Comanche.VID_DECAY_MODE, 1, "Power-State Decay Mode: Decay in PS2 only or PS2 & PS1 - Decay in PS1 or PS2 Modes") 'power_state_decay_mode
        ' Expected at 0. checkMisc may add a second CFP_EN row on some product IDs.
        CheckRegisterValue(ComancheRegisterList.Comanche.CFP_EN, 0, "Enable Catastropic Fault Protection (CFP) - OFF")
        ' Expects 1, while the Intel-named methods expect 0.
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_OCP, 1, "Delay OCP reaction by add'l 10uS (use for AMD mode) - Delay for AMD")                               'delay_ocp
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_OVP_ON_DISABLE, 1, "OVP active with IC EN/DISB - OVP active when IC is off")                                    'EN_ovp_when_disabled
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Enable OVP fault even when Vin is low / off - Enable fault always")           'disable_vcpu_high_with_no_v12
        CheckRegisterValue(ComancheRegisterList.Comanche.OC_EN, 1, "Enable Over-Current protection fault - Enabled")                                                      'oc_en
        CheckRegisterValue(ComancheRegisterList.Comanche.OTP_EN, 1, "Enable Over-Temp protection Fault - Enabled")                                                         'otp_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_RELEASE_EN, 1, "Release LS FET once Vout < 250mV during OVP Reaction to prevent Vout going below GND - Enabled") 'vcpu_high_release_en
        CheckRegisterValue(ComancheRegisterList.Comanche.P_IN_THR, 0, "Input Power Threshold - to set VRHOT# pin in 4W increments - Disabled")                            'p_in_thr_reg
        CheckRegisterValue(ComancheRegisterList.Comanche.TELEMETRY_BW, 1, "Telemetry BW Setting for Iout, Vin, Vout, temp1, etc. - 52 Hz Slow Rate")                                  'telemetry_bw
        CheckRegisterValue(ComancheRegisterList.Comanche.ADC_UVP, 0, "Use Analog Comparator (faster) or use ADC for UVP Detection - Comparator Used")                   'adc_uvp
        CheckRegisterValue(ComancheRegisterList.Comanche.V3_LOW_EN, 1, "Enable Vcc 3.3V Under-Voltage Lockout if 3.3V is too low - Enabled")                              '+3.3V_low_en  <- any low voltage goes below this, a UVLO flag gets issued
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_HIGH_EN, 1, "Enable Vin Over-Voltage Protection - Enabled")                                                   '+12V_high_en
        ' Accepts 144 to 192 and offers 168, the same as every profile.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_HTH, 144, 192, "Vin Under_Voltage HIGH threshold - UV Flag is cleared once Vin goes above this value - Range Setting, Default = 10.5V (0xA8)") '+12V UV rising threshold
        ' Accepts 128 to 160 and offers 144, the same as every profile.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_LTH, 128, 160, "Vin Under_Voltage LOW threshold - UV Flag issued if Vin goes below this value - Range Setting, Default = 9.0V (0x90)")       '+12V UV falling threshold
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_LOW_EN, 1, "Enable Vin Under-Voltage Lockout Protection - Enabled")                                           '+12V_low_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_EN, 1, "Enable Vout Over-Voltage Protection  - Enabled")                                                '+0.9V_high_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_LOW_EN, 1, "Enable Vout Under-Voltage Protection - Enabled")                                                '+0.9V_low_en
        ' Expects 1 in all three CheckAMD methods and 0 elsewhere.
        CheckRegisterValue(ComancheRegisterList.Comanche.VR_HOT_MODE, 1, "VR HOT Pin Functionality - what triggers a VRHOT# assertion?  VRHOT, Icritical, OCP, etc.  - VRHOT or Icritical")
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_DEL_SKEW, 0, "Extra delay for SVID CLK - Disabled")                                                                 'svid_del_skew
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_FILTER_CORNER, 1, "RC Time constant of Filter on SVID Bus - Set to 1")                                               'svid_filter_corner
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_GLITCH_EATER_DEL, 1, "Max Glitch Length blocked - Set to 1")                                                         'svid_glitch_eater_del
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_TCO_DELAY_MODE, 0, "Adds glitch delay to TCO - Disabled")                                                            'SVID_tco_delay_mode
        ' Expects 0 here. CheckAMDGPUMode expects 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.APPLICATION_MODE, 0, "CPU or GPU/mPOL mode - 0=CPU")                                                                    'dacif_application_mode
        ' Checked again at the end of this method, so a wrong value gives two rows.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clear the Gamer CMD when SetVID=00h is received on SVID Bus - Always clear Gamer, Enabled")      'clear_gamer_with_0_v_enable
        ' Expects 1, the value every CheckAMD method uses.
        CheckRegisterValue(ComancheRegisterList.Comanche.DEVICE_PERSONALITIES, 1, "Intel or AMD Mode - AMD Mode")   'device_version
        CheckRegisterValue(ComancheRegisterList.Comanche.VIN_DIV_MODE, 0, "1:14 for 12V Vin & 1:22 for 19.5V Vin - 1:14 Vinsen divdier")                                         'V_IN_range
        'LOOP 1 CommandList0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_REGISTER, 7, "Max # of active phases on Loop 1 - Loop 1 Max Phases = 8")                           'L1_p_active_register
        ' CheckValueOrRange(…, 2, 0, 0). All three arguments differ from −1, so the combined
        ' branch runs. The register passes at 2 or at 0 (the range 0 to 0), and anything else is
        ' listed with (0 + 0) \ 2 = 0. checkKvref divides by 1 for both 0 and 2, consistent with
        ' the two accepted values.
        CheckValueOrRange(ComancheRegisterList.Comanche.LOOP_1_PHASE_MULT, 2, 0, 0, "0 & 2 = normal operation, 1 = phase doubling, 3 = phase quadrupling - Disable phase doubling")  'L1_phase_doubling
        'LOOP 2 CommandList 0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_P_ACTIVE_REGISTER, 1, "Max # of active phases on Loop 2 - Loop 2 Max Phases = 2")                             'L2_p_active_register
        ' Same rule for loop 2: 0 or 2 passes, and any other value is offered 0.
        CheckValueOrRange(ComancheRegisterList.Comanche.LOOP_2_PHASE_MULT, 2, 0, 0, "0 & 2 = normal operation, 1 = phase doubling, 3 = phase quadrupling - Disable phase doubling")   'L2_phase_doubling
        CheckRegisterValue(ComancheRegisterList.Comanche.POPULATED_CHECK_NVM, 0, "Perform populated phase check at start-up - Disabled")                                         'CHECK_POP_PHASE
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 1 pulses (use only for phase doubling) - Disabled")  'L1_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 2 pulses (use only for phase doubling) - Disabled")  'L2_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.I2C_HIGH_SPEED_MODE, 0, "100k & 400k rates supported - always use 0 here - 100k & 400k") 'high_speed_setting
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_MODE, 0, "Delay from EN or VRRDY signal - Delay from Loop Ready")                                                 'EN_delay_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_DELAY_TIME, 0, "Delay time (mS) - 0mS")                                                                          'EN_delay_time
        ' Both loops' boot values are expected at 0. Of the Intel-named methods, only
        ' CheckIntelVR12Mode also expects 0, and only for loop 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_VBOOT, 0, " - 0x00 = use SVC/SVD")                                                                              'L1_vboot (0.0v)
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_VBOOT, 0, " - 0x00 = use SVC/SVD")                                                                              'L2_vboot (0.0v)
        CheckRegisterValue(ComancheRegisterList.Comanche.SEQUENCE_MODE, 0, "Sequence Mode - Both Loops Start Together")                                                          'seq_config
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_EN_ATS, 0, "VGD PWM Mode: ATL or TTL - Use TTL Mode")                                                              'VGD_type
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_INVERT, 1, "Invert PWM pulses since using LS Driver Output - Inverted")                                             'VGD_Invert
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DIODE_BRAKE, 0, "Diode Braking During ATA - ON/OFF Toggle - Off Always")                                         'L1_diode_brake
        ' ATA bounds and midpoints are shared with the CPU profiles.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_ERR_LTH, 10, 15, "ATA THRESHOLD --> Overshoot (Vos) (mV) - Reg Setting Range: 10-15 (40-60mV)")                                                     'L1_ATA_Err_TH
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_D, 3, 10, "ATA GAIN --> Kd Term (lsb = 8) - Reg Setting Range: 3 - 10")                                                                           'L1_fastcomp_curve_D
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_HTH, 4, 8, "ATA THRESHOLD --> Undershoot (Vdroop) (mV) - Reg Setting Range: 4 - 8 (16mV-32mV)")                                                'L1_ATA_Derr_TH
        ' 0 or 6 to 16 passes, and anything else is offered 11.
        CheckValueOrRange(ComancheRegisterList.Comanche.LOOP_1_FC_P, 0, 6, 16, "ATA GAIN --> Kp Term (lsb = 0.25) - Reg Setting Range: {0}  <OR> {6 - 16} (1.50 - 4.0)")                                     'L1_fastcomp_curve_P
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_SHAPE, 0, 5, "ATA GAIN --> ATA Shape (non-linear) Term (%) - Reg Setting Range:  0 - 5")                                                   'L1_ATA_Shape
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FC_SLOPE_TH, 2, "ATA THRESHOLD -->  Slope (lsb = 1mV/83.3nS) - 2 Always")                                                             'L1_ATA_SLOPE_TH
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_V_LIFT, 0, 8, "Vlift --> Voltage offset (lift) added proportional to load rep-rate - Reg Setting Range: 0 - 8")                                  'L1_vlift
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0, "DVID Delay (only use if L1_c and L1_ll_bw aren't enough) - 0uS")                                      'L1_DVID_DELAY
        ' Both slew rates are expected at 0 in all three CheckAMD methods, where the Intel-named
        ' ones expect 2 and 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SR_FAST, 0, "DVID_Fast Slew Rate (mV/uS) - 10mV/uS")                                                               'L1_sr_fast  -> L1_sr_fast = (L1_DVID_step * 20/13) < 20mV/uS or 10mV/uS
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SR_SLOW, 0, "DVID_Slow Slew Rate (mV/uS) - 1/2 of L1_sr_fast (5mV/uS)")                                            'L1_sr_slow = L1_sr_fast/4
        CheckRegisterValue(ComancheRegisterList.Comanche.AVP_EN_4UVP_LOOP_1, 0, "Factor Loadline into UVP threshold - Loadline is factored into UVP")                               'L1_AVP_EN_4UVP
        ' 84 × 0.025 = 2.1 in CheckIGainIScale. The "AMDSVI2" constant that method uses when the
        ' loadline register reads 0 is 1023 × 0.001 × 2.1 = 2.1483.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LL_REG, 84, "Loadline (mOhm) - 2.1mOhm = SVI2 Default")                                                             '1_ll_reg
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LL_EN, 1, "Enable or Disable the Loadline (Disable Loadline for LL = 0mOhm!) - Enabled")                           '1_ll_en
        ' Expects 2, like most profiles.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_DELTA, 2, "HSPB Threshold --> Phase On Time Delta (nS)  to enable a skip (0=HSPB OFF) - '2 = 80nS")          'L1_hspb_delta
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_FTH, 4, "HSPB Threshold --> HSPB is disabled below this rep-rate frequency (kHz) - '4 = 187.6kHz")          'L1_hspb_fth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_HTH, 3, "HSPB Threshold --> HSPB is disabled when Verror < this value (mV) - '3 = 12mV")                    'L1_hspb_hth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LOW_PBAL_EN, 1, "Enable / Disable LSPB Function - '1 = LSPB ON")                                                    'l_lpb_en
        ' Phase gains each expect 0, one row per phase that differs.
        CheckRegisterValue(ComancheRegisterList.Comanche.PH1_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                          'phase_gain_ph1
        CheckRegisterValue(ComancheRegisterList.Comanche.PH2_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                          'phase_gain_ph2
        CheckRegisterValue(ComancheRegisterList.Comanche.PH3_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                          'phase_gain_ph3
        CheckRegisterValue(ComancheRegisterList.Comanche.PH4_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                          'phase_gain_ph4
        CheckRegisterValue(ComancheRegisterList.Comanche.PH5_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                          'phase_gain_ph5
        CheckRegisterValue(ComancheRegisterList.Comanche.PH6_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                          'phase_gain_ph6
        CheckRegisterValue(ComancheRegisterList.Comanche.PH7_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                          'phase_gain_ph7
        CheckRegisterValue(ComancheRegisterList.Comanche.PH8_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                          'phase_gain_ph8
        ' PID bands are the same as in the CPU profiles, with proposals 43, 33 and 34 for Kd, Ki
        ' and Kp.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KD, 40, 47, "PID Kd Gain Term (dB) - Kd Valid Range: 40 - 47 (reg setting, in decimal)")                           'L1_a0
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KI, 26, 40, "PID Ki Gain Term (dB) - Ki Valid Range: 26 - 40 (reg setting, in decimal)")                           'L1_a1
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KP, 30, 38, "PID Kp Gain Term (dB) - Kp Valid Range: 30 - 38 (reg setting, in decimal)")                           'L1_a2
        ' Filter bands 2–5 and 7–10, proposing 3 and 8.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE1, 2, 5, "Pre Filter / LPF #1 BW Setting (kHz) - Range: 2-5")                                                   'a1_pre_filter  = (1+K1_s)/(1+K2_s)  -> K1, K2 represent time constants / BW for LPF # 1 & # 2
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE2, 7, 10, "Post Filter / LPF #2 BW Setting (kHz) - Range: 7-10")                                               'a2_post_filter
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_AUTO_PS_MODE, 0, "Enable / Disable Auto-PS Function - Disabled")                                                    'L1_auto_ps_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_PSI, 0, "Always set to 0, 1 phase in PS1 mode - '0 = 1 phase in PS1 Mode")                                'L1_p_active_psi
        ' The 4-to-9 band and proposal 6 used by every profile.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_PULSE_WIDTH_DE, 4, 9, "PS2 On Time / Pulse Width (nS) - 200 - 400nS range")                                             'L1_pw_de  -> Loop 1 On Time / Pulse width for Discontinuous mode  (9 = "Auto Pulse width")
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PW_LIMIT, 2, "Min PW Limit (%) - 50% Feed Forward (nominal PW)")                                                       'L1_pw_limit
        ' Expects 1 here, while CheckAMDSVI1Mode expects 0.
        CheckRegisterValue(ComancheRegisterList.Comanche.ACK_SUPPORT, 1, "ACK Mode for SVI (enabled / disabled) - Enabled")                                                      'ack_support
        ' Expected at 0 in all three CheckAMD methods.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR, 0, "Swaps the Loop 1 and Loop 2 SVI Addresses to allow VDDNB on Loop 1 and VDD on Loop 2 - Loop 1 = VDD & Loop 2 = VDDNB")  'L1_SVID_local_addr
        CheckRegisterValue(ComancheRegisterList.Comanche.AMD_CMD_MODE, 0, "When auto_ps = 0, set this to '1 to enable following AMD SVI PS CMDs - Disabled")                     'AMD_cmd_mode
        ' Expects 0 here and 1 in CheckAMDSVI1Mode, one of the four settings that separate these
        ' two profiles.
        CheckRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 0, "Set to 0 for SVI 2 (CMOS) & Set to 1 for SVI 1 (Open-Drain) - SVI 2 / NMOS Mode")                 'interface_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_1, 0, "When set to 1, the SVT pad will be at half the driver strength - Disabled")                      'en_half_drv_pad_1
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_2, 0, "When set to 1, the SVC pad will be at half the driver strength - Disabled")                      'en_half_drv_pad_2
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_3, 0, "When set to 1, the SVD pad will be at half the driver strength - Disabled")                      'en_half_drv_pad_3
        ' Expects 1 here and in CheckAMDGPUMode. CheckAMDSVI1Mode and the Intel-named methods
        ' expect 0.
        CheckRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 1, "The SVID / SVI pads output mode (Open Drain, NMOS, PMOS) - NMOS")                                'output mode 'drive mode setting'
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 0, "Enables a ~50k pull-up on SVD & SVC lines - Disabled")                                          'c_d_pullup_enable 
        ' Expects 1, shared only with CheckAMDGPUMode.
        CheckRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, 1, "SVI Mode - Set to 0 always, unless specifically using SVI 2 AMD Mode - SVI 2 Mode")                 'SVI2_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 0, "Enables a ~ 50k pull-up on SVT line - Disabled")                                                 't_pullup_enable
        ' GPU-related registers are expected at 0 in this profile too.
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_LOOP_1_DVID_SPEED, 0, "DVID speed used for all VID changes in GPU mode for Loop 1 - Use L1_sr_fast REG Setting for GPU Mode") 'L1_gpu_trans_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_GPU_START_DVID, 0, "Start up to Vboot or wait for DVID CMD for Loop 1 - Don't DVID, go to Vboot")                                                           'L1_gpu_start_at
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0, "Loop 1 PVID bit 1 Vboot Setting - Disabled, 0.00V")                                                                 'L1_main_svid_val1
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_2, 0, "Loop 1 PVID bit 2 Vboot Setting - Disabled, 0.00V")                                                                 'L1_main_svid_val2
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_3, 0, "Loop 1 PVID bit 3 Vboot Setting - Disabled, 0.00V")                                                                 'L1_main_svid_val3
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_LOOP_2_DVID_SPEED, 0, "DVID speed used for all VID changes in GPU mode for Loop 2 - Use L2_sr_fast REG Setting for GPU Mode") 'L2_gpu_trans_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_GPU_START_DVID, 0, "Start up to Vboot or wait for DVID CMD for Loop 2 - Don't DVID, go to Vboot")                                                           'L2_gpu_start_at
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_SECOND_VID_VALUE_0, 0, "Loop 2 PVID bit 0 Vboot Setting - Disabled, 0.00V")                                                                'L2_main_svid_val0
        ' Expected at 0 in every method that checks it.
        CheckRegisterValue(ComancheRegisterList.Comanche.VBOOT_TRANS_ENABLE, 0, "Translate the VID select pin to a vboot value (special feature for GPU Mode) - Disable translating VID Select PIN to Vboot") 'vid_translator_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0, "Enable INMODE pin for selection of VR MODE (VR12 vs VR12.5) - INMODE pin is disabled, use REG only")'vr12_5_enable2_on_inmode
        ' Every profile method expects 0 here.
        CheckRegisterValue(ComancheRegisterList.Comanche.MULTI_VR_DEFAULT, 0, "Must always be set to 0 --> Loop 2 shuts down when SetVID=00h is issued - 0") 'multi_vr_default   <- should always be 0 for now
        CheckRegisterValue(ComancheRegisterList.Comanche.AUTO_ALERT, 0, "Automatically Asserts ALERT# ~ 485uS after previous ALERT# is cleared (used for debug only) - Disabled")    'auto_alert
        ' Expected at 1 everywhere.
        CheckRegisterValue(ComancheRegisterList.Comanche.ADDR_16_MODE, 1, "Always set to 1, 16 bins Addressing mode for Comanche - 1 = 16 bins Addr") 'SVID_addr_a00
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 1, "1 = ignore PS during DVIDs, 0 = VR12.5 accepts PS CMDs & VR12 rejects PS CMDs during DVIDs - Ignore always, Setting = 1") 'disable_ps_in_dvid
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_SHORT_DETECT, 1, "Enables a Vcpu_low fault when a short is detected on the output - Enabled")  'enable_short_detect
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_LOW_ON_START_UP, 0, "Disable Vcpu_low fault during start-up - Enable Vcpu_fault during startup")  'disable_vcpu_low_on_start_up
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_POWER_STATE_READ_MODE, 1, "0 - report power state after overrides, 1 - report power state commanded by CPU - Report CPU commanded PS")  'SVID_power_state_read_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.EARLY_CLEAR_ENABLE, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'early_clear_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.DVID_ALERT_MODE, 1, "Assert ALERT# when DAC hits target, instead of waiting for Verror = 0 - Enabled")   'disable_dvid_alert
        ' Second check of this register within this method.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clears the Gamer Mode when the CPU issues a 0V DVID CMD - Enabled")     'clear_gamer_with_0_v_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_CLEAR_REGISTER_ENABLE, 1, "Reset all the SVID R/W REGs when 12V Vin is low - Enabled")   'Vin_Clear_REG_Enable
        ' The register name column tells this row apart from the EARLY_CLEAR_ENABLE row with the
        ' same reason text.
        CheckRegisterValue(ComancheRegisterList.Comanche.DONT_STOP_DAC, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'dont_stop_dac
    End Sub

    ' -------------------------------------------------------------------------------------------
    Private Sub CheckAMDSVI1Mode()
        ' Runs the "AMDSVI1" checklist. It matches CheckAMDSVI2Mode in its decay, OCP-delay,
        ' VR_HOT_MODE, boot and slew targets. It differs on the SVI interface (ACK_SUPPORT 0,
        ' INTERFACE_MODE 1, PAD_OUTPUT_MODE 0, SVI2_MODE 0), on the loadline target 52, and in
        ' accepting only 0 for both phase multipliers.
        CheckRegisterValue(ComancheRegisterList.Comanche.ALWAYS_DECAY_DOWN, 1, "Switch to decay down or not when DVID to lower voltage - On, Decay Down")              'L1_decay_down
        CheckRegisterValue(ComancheRegisterList.Comanche.REDUCE_DVID_SPEED_BY_10X, 0, "Switch to reduce DVID Slew Rate by 10X or not. - Off, do not reduce rate")            'reduce_L1_dvid_speed
        ' Expects 1, like the other CheckAMD methods.
        CheckRegisterValue(ComancheRegisterList.Comanche.VID_DECAY_MODE, 1, "Power-State Decay Mode: Decay in PS2 only or PS2 & PS1 - Decay in PS1 or PS2 Modes") 'power_state_decay_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.CFP_EN, 0, "Enable Catastropic Fault Protection (CFP) - OFF")
        ' Expects 1 in all three CheckAMD methods.
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_OCP, 1, "Delay OCP reaction by add'l 10uS (use for AMD mode) - Delay for AMD")                               'delay_ocp
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_OVP_ON_DISABLE, 1, "OVP active with IC EN/DISB - OVP active when IC is off")                                    'EN_ovp_when_disabled
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Enable OVP fault even when Vin is low / off - Enable fault always")           'disable_vcpu_high_with_no_v12
        CheckRegisterValue(ComancheRegisterList.Comanche.OC_EN, 1, "Enable Over-Current protection fault - Enabled")                                                      'oc_en
        CheckRegisterValue(ComancheRegisterList.Comanche.OTP_EN, 1, "Enable Over-Temp protection Fault - Enabled")                                                         'otp_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_RELEASE_EN, 1, "Release LS FET once Vout < 250mV during OVP Reaction to prevent Vout going below GND - Enabled") 'vcpu_high_release_en
        CheckRegisterValue(ComancheRegisterList.Comanche.P_IN_THR, 0, "Input Power Threshold - to set VRHOT# pin in 4W increments - Disabled")                            'p_in_thr_reg
        CheckRegisterValue(ComancheRegisterList.Comanche.TELEMETRY_BW, 1, "Telemetry BW Setting for Iout, Vin, Vout, temp1, etc. - 52 Hz Slow Rate")                                  'telemetry_bw
        CheckRegisterValue(ComancheRegisterList.Comanche.ADC_UVP, 0, "Use Analog Comparator (faster) or use ADC for UVP Detection - Comparator Used")                   'adc_uvp
        CheckRegisterValue(ComancheRegisterList.Comanche.V3_LOW_EN, 1, "Enable Vcc 3.3V Under-Voltage Lockout if 3.3V is too low - Enabled")                              '+3.3V_low_en  <- any low voltage goes below this, a UVLO flag gets issued
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_HIGH_EN, 1, "Enable Vin Over-Voltage Protection - Enabled")                                                   '+12V_high_en
        ' Accepts 144 to 192 and offers 168.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_HTH, 144, 192, "Vin Under_Voltage HIGH threshold - UV Flag is cleared once Vin goes above this value - Range Setting, Default = 10.5V (0xA8)") '+12V UV rising threshold
        ' Accepts 128 to 160 and offers 144.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_LTH, 128, 160, "Vin Under_Voltage LOW threshold - UV Flag issued if Vin goes below this value - Range Setting, Default = 9.0V (0x90)")      '+12V UV falling threshold
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_LOW_EN, 1, "Enable Vin Under-Voltage Lockout Protection - Enabled")                                       '+12V_low_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_EN, 1, "Enable Vout Over-Voltage Protection  - Enabled")                                             '+0.9V_high_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_LOW_EN, 1, "Enable Vout Under-Voltage Protection - Enabled")                                        '+0.9V_low_en
        ' Expects 1, as in the other CheckAMD methods.
        CheckRegisterValue(ComancheRegisterList.Comanche.VR_HOT_MODE, 1, "VR HOT Pin Functionality - what triggers a VRHOT# assertion?  VRHOT, Icritical, OCP, etc.  - VRHOT or Icritical")
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_DEL_SKEW, 0, "Extra delay for SVID CLK - Disabled")                                                   'svid_del_skew
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_FILTER_CORNER, 1, "RC Time constant of Filter on SVID Bus - Set to 1")                                         'svid_filter_corner
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_GLITCH_EATER_DEL, 1, "Max Glitch Length blocked - Set to 1")                                           'svid_glitch_eater_del
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_TCO_DELAY_MODE, 0, "Adds glitch delay to TCO - Disabled")                                               'SVID_tco_delay_mode
        ' Expects 0, the CPU setting.
        CheckRegisterValue(ComancheRegisterList.Comanche.APPLICATION_MODE, 0, "CPU or GPU/mPOL mode - 0=CPU")                                           'dacif_application_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clear the Gamer CMD when SetVID=00h is received on SVID Bus - Always clear Gamer, Enabled") 'clear_gamer_with_0_v_enable
        ' Expects 1, like every CheckAMD method.
        CheckRegisterValue(ComancheRegisterList.Comanche.DEVICE_PERSONALITIES, 1, "Intel or AMD Mode - AMD Mode")   'device_version
        CheckRegisterValue(ComancheRegisterList.Comanche.VIN_DIV_MODE, 0, "1:14 for 12V Vin & 1:22 for 19.5V Vin - 1:14 Vinsen divdier")         'V_IN_range
        'LOOP 1 CommandList0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_REGISTER, 7, "Max # of active phases on Loop 1 - Loop 1 Max Phases = 8") 'L1_p_active_register
        ' Exact match on 0, so unlike CheckAMDSVI2Mode a multiplier of 2 is reported here.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PHASE_MULT, 0, "0 = normal operation, 1 = phase doubling, 2 = phase quadrupling - Disable phase doubling")  'L1_phase_doubling
        'LOOP 2 CommandList 0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_P_ACTIVE_REGISTER, 1, "Max # of active phases on Loop 2 - Loop 2 Max Phases = 2")  'L2_p_active_register
        ' Loop 2's multiplier also has to be exactly 0.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_PHASE_MULT, 0, "0 = normal operation, 1 = phase doubling, 2 = phase quadrupling - Disable phase doubling")  'L2_phase_doubling
        CheckRegisterValue(ComancheRegisterList.Comanche.POPULATED_CHECK_NVM, 0, "Perform populated phase check at start-up - Disabled")                                           'CHECK_POP_PHASE
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 1 pulses (use only for phase doubling) - Disabled")                   'L1_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 2 pulses (use only for phase doubling) - Disabled")                  'L2_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.I2C_HIGH_SPEED_MODE, 0, "100k & 400k rates supported - always use 0 here - 100k & 400k") 'high_speed_setting
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_MODE, 0, "Delay from EN or VRRDY signal - Delay from Loop Ready")                                                 'EN_delay_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_DELAY_TIME, 0, "Delay time (mS) - 0mS")                                                                          'EN_delay_time
        ' Both loops' boot values are expected at 0.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_VBOOT, 0, " - 0x00 = use SVC/SVD")                                 'L1_vboot (0.0v)
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_VBOOT, 0, " - 0x00 = use SVC/SVD")                                                                           'L2_vboot (0.0v)
        CheckRegisterValue(ComancheRegisterList.Comanche.SEQUENCE_MODE, 0, "Sequence Mode - Both Loops Start Together")                                                          'seq_config
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_EN_ATS, 0, "VGD PWM Mode: ATL or TTL - Use TTL Mode")                                                              'VGD_type
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_INVERT, 1, "Invert PWM pulses since using LS Driver Output - Inverted")                                             'VGD_Invert
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DIODE_BRAKE, 0, "Diode Braking During ATA - ON/OFF Toggle - Off Always")                                         'L1_diode_brake
        ' Shared ATA bounds; an out-of-band value is offered 12.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_ERR_LTH, 10, 15, "ATA THRESHOLD --> Overshoot (Vos) (mV) - Reg Setting Range: 10-15 (40-60mV)")                                                     'L1_ATA_Err_TH
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_D, 3, 10, "ATA GAIN --> Kd Term (lsb = 8) - Reg Setting Range: 3 - 10")                                                                           'L1_fastcomp_curve_D
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_HTH, 4, 8, "ATA THRESHOLD --> Undershoot (Vdroop) (mV) - Reg Setting Range: 4 - 8 (16mV-32mV)")                                                'L1_ATA_Derr_TH
        ' 0 or 6 to 16 passes, and anything else is offered 11.
        CheckValueOrRange(ComancheRegisterList.Comanche.LOOP_1_FC_P, 0, 6, 16, "ATA GAIN --> Kp Term (lsb = 0.25) - Reg Setting Range: {0}  <OR> {6 - 16} (1.50 - 4.0)")                                     'L1_fastcomp_curve_P
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_SHAPE, 0, 5, "ATA GAIN --> ATA Shape (non-linear) Term (%) - Reg Setting Range:  0 - 5")                                                   'L1_ATA_Shape
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FC_SLOPE_TH, 2, "ATA THRESHOLD -->  Slope (lsb = 1mV/83.3nS) - 2 Always")                                                             'L1_ATA_SLOPE_TH
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_V_LIFT, 0, 8, "Vlift --> Voltage offset (lift) added proportional to load rep-rate - Reg Setting Range: 0 - 8")                                  'L1_vlift
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0, "DVID Delay (only use if L1_c and L1_ll_bw aren't enough) - 0uS")     'L1_DVID_DELAY
        ' Both slew rates are expected at 0, as in the other CheckAMD methods.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SR_FAST, 0, "DVID_Fast Slew Rate (mV/uS) - 10mV/uS")                                                        'L1_sr_fast  -> L1_sr_fast = (L1_DVID_step * 20/13) < 20mV/uS or 10mV/uS
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SR_SLOW, 0, "DVID_Slow Slew Rate (mV/uS) - 1/2 of L1_sr_fast (5mV/uS)")                                           'L1_sr_slow = L1_sr_fast/4
        CheckRegisterValue(ComancheRegisterList.Comanche.AVP_EN_4UVP_LOOP_1, 0, "Factor Loadline into UVP threshold - Loadline is factored into UVP")                               'L1_AVP_EN_4UVP
        ' 52 × 0.025 = 1.3 in CheckIGainIScale, and 1023 × 0.001 × 1.3 = 1.3299 is the "AMDSVI1"
        ' constant used there for a zero loadline register.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LL_REG, 52, "Loadline (mOhm) - 1.3mOhm = SVI1 Default")                                                '1_ll_reg
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LL_EN, 1, "Enable or Disable the Loadline (Disable Loadline for LL = 0mOhm!) - Enabled")                 '1_ll_en
        ' Expects 2, like most profiles.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_DELTA, 2, "HSPB Threshold --> Phase On Time Delta (nS)  to enable a skip (0=HSPB OFF) - '2 = 80nS")                       'L1_hspb_delta
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_FTH, 4, "HSPB Threshold --> HSPB is disabled below this rep-rate frequency (kHz) - '4 = 187.6kHz")                       'L1_hspb_fth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_HTH, 3, "HSPB Threshold --> HSPB is disabled when Verror < this value (mV) - '3 = 12mV")                                 'L1_hspb_hth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LOW_PBAL_EN, 1, "Enable / Disable LSPB Function - '1 = LSPB ON")                                                                'l_lpb_en
        ' Phase gains each expect 0, one row per phase that differs.
        CheckRegisterValue(ComancheRegisterList.Comanche.PH1_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph1
        CheckRegisterValue(ComancheRegisterList.Comanche.PH2_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph2
        CheckRegisterValue(ComancheRegisterList.Comanche.PH3_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph3
        CheckRegisterValue(ComancheRegisterList.Comanche.PH4_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph4
        CheckRegisterValue(ComancheRegisterList.Comanche.PH5_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph5
        CheckRegisterValue(ComancheRegisterList.Comanche.PH6_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")
        CheckRegisterValue(ComancheRegisterList.Comanche.PH7_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph7
        CheckRegisterValue(ComancheRegisterList.Comanche.PH8_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                                       'phase_gain_ph8
        ' Same PID bands as the CPU profiles, proposing 43, 33 and 34.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KD, 40, 47, "PID Kd Gain Term (dB) - Kd Valid Range: 40 - 47 (reg setting, in decimal)")                           'L1_a0
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KI, 26, 40, "PID Ki Gain Term (dB) - Ki Valid Range: 26 - 40 (reg setting, in decimal)")                           'L1_a1
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KP, 30, 38, "PID Kp Gain Term (dB) - Kp Valid Range: 30 - 38 (reg setting, in decimal)")                           'L1_a2
        ' Filter bands 2–5 and 7–10, proposing 3 and 8.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE1, 2, 5, "Pre Filter / LPF #1 BW Setting (kHz) - Range: 2-5")                                                      'a1_pre_filter  = (1+K1_s)/(1+K2_s)  -> K1, K2 represent time constants / BW for LPF # 1 & # 2
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE2, 7, 10, "Post Filter / LPF #2 BW Setting (kHz) - Range: 7-10")                                                    'a2_post_filter
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_AUTO_PS_MODE, 0, "Enable / Disable Auto-PS Function - Disabled")                                                         'L1_auto_ps_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_PSI, 0, "Always set to 0, 1 phase in PS1 mode - '0 = 1 phase in PS1 Mode")                                             'L1_p_active_psi
        ' Band 4 to 9 with proposal 6.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_PULSE_WIDTH_DE, 4, 9, "PS2 On Time / Pulse Width (nS) - 200 - 400nS range")                                                  'L1_pw_de  -> Loop 1 On Time / Pulse width for Discontinuous mode  (9 = "Auto Pulse width")
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PW_LIMIT, 2, "Min PW Limit (%) - 50% Feed Forward (nominal PW)")                                                            'L1_pw_limit
        ' Expects 0 here, while CheckAMDSVI2Mode and CheckAMDGPUMode expect 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.ACK_SUPPORT, 0, "ACK Mode for SVI (enabled / disabled) - Disabled")                                                      'ack_support
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR, 0, "Swaps the Loop 1 and Loop 2 SVI Addresses to allow VDDNB on Loop 1 and VDD on Loop 2 - Loop 1 = VDD & Loop 2 = VDDNB")  'L1_SVID_local_addr
        CheckRegisterValue(ComancheRegisterList.Comanche.AMD_CMD_MODE, 0, "When auto_ps = 0, set this to '1 to enable following AMD SVI PS CMDs - Disabled")                     'AMD_cmd_mode
        ' Expects 1 here. CheckAMDSVI2Mode and CheckAMDGPUMode expect 0.
        CheckRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 1, "Set to 0 for SVI 2 (CMOS) & Set to 1 for SVI 1 (Open-Drain) - SVI 1 / Open-Drain Mode")                'interface_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_1, 0, "When set to 1, the SVT pad will be at half the driver strength - Disabled")                      'en_half_drv_pad_1
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_2, 0, "When set to 1, the SVC pad will be at half the driver strength - Disabled")                      'en_half_drv_pad_2
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_3, 0, "When set to 1, the SVD pad will be at half the driver strength - Disabled")                      'en_half_drv_pad_3
        ' Expects 0 here, unlike CheckAMDSVI2Mode and CheckAMDGPUMode, which expect 1.
        CheckRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0, "The SVID / SVI pads output mode (Open Drain, NMOS, PMOS) - Open Drain")                         'output mode 'drive mode setting'
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 0, "Enables a ~50k pull-up on SVD & SVC lines - Disabled")                              'c_d_pullup_enable 
        ' Expects 0, as do all methods except CheckAMDSVI2Mode and CheckAMDGPUMode.
        CheckRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, 0, "SVI Mode - Set to 0 always, unless specifically using SVI 2 AMD Mode - SVI 1 (always use SVI 1 for Intel)")          'SVI2_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 0, "Enables a ~ 50k pull-up on SVT line - Disabled")                           't_pullup_enable
        ' GPU-related registers are expected at 0 here as well.
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_LOOP_1_DVID_SPEED, 0, "DVID speed used for all VID changes in GPU mode for Loop 1 - Use L1_sr_fast REG Setting for GPU Mode") 'L1_gpu_trans_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_GPU_START_DVID, 0, "Start up to Vboot or wait for DVID CMD for Loop 1 - Don't DVID, go to Vboot")                                              'L1_gpu_start_at
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0, "Loop 1 PVID bit 1 Vboot Setting - Disabled, 0.00V")                                                                   'L1_main_svid_val1
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_2, 0, "Loop 1 PVID bit 2 Vboot Setting - Disabled, 0.00V")                                                                   'L1_main_svid_val2
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_3, 0, "Loop 1 PVID bit 3 Vboot Setting - Disabled, 0.00V")                                                                   'L1_main_svid_val3
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_LOOP_2_DVID_SPEED, 0, "DVID speed used for all VID changes in GPU mode for Loop 2 - Use L2_sr_fast REG Setting for GPU Mode")   'L2_gpu_trans_speed
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_GPU_START_DVID, 0, "Start up to Vboot or wait for DVID CMD for Loop 2 - Don't DVID, go to Vboot")                                              'L2_gpu_start_at
        CheckRegisterValue(ComancheRegisterList.Comanche.GPU_SECOND_VID_VALUE_0, 0, "Loop 2 PVID bit 0 Vboot Setting - Disabled, 0.00V")                                                                  'L2_main_svid_val0
        CheckRegisterValue(ComancheRegisterList.Comanche.VBOOT_TRANS_ENABLE, 0, "Translate the VID select pin to a vboot value (special feature for GPU Mode) - Disable translating VID Select PIN to Vboot") 'vid_translator_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0, "Enable INMODE pin for selection of VR MODE (VR12 vs VR12.5) - INMODE pin is disabled, use REG only") 'vr12_5_enable2_on_inmode
        ' Every profile method expects 0 here.
        CheckRegisterValue(ComancheRegisterList.Comanche.MULTI_VR_DEFAULT, 0, "Must always be set to 0 --> Loop 2 shuts down when SetVID=00h is issued - 0") 'multi_vr_default   <- should always be 0 for now
        CheckRegisterValue(ComancheRegisterList.Comanche.AUTO_ALERT, 0, "Automatically Asserts ALERT# ~ 485uS after previous ALERT# is cleared (used for debug only) - Disabled")    'auto_alert
        CheckRegisterValue(ComancheRegisterList.Comanche.ADDR_16_MODE, 1, "Always set to 1, 16 bins Addressing mode for Comanche - 1 = 16 bins Addr") 'SVID_addr_a00
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 1, "1 = ignore PS during DVIDs, 0 = VR12.5 accepts PS CMDs & VR12 rejects PS CMDs during DVIDs - Ignore always, Setting = 1") 'disable_ps_in_dvid
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_SHORT_DETECT, 1, "Enables a Vcpu_low fault when a short is detected on the output - Enabled")  'enable_short_detect
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_LOW_ON_START_UP, 0, "Disable Vcpu_low fault during start-up - Enable Vcpu_fault during startup")  'disable_vcpu_low_on_start_up
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_POWER_STATE_READ_MODE, 1, "0 - report power state after overrides, 1 - report power state commanded by CPU - Report CPU commanded PS")  'SVID_power_state_read_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.EARLY_CLEAR_ENABLE, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'early_clear_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.DVID_ALERT_MODE, 1, "Assert ALERT# when DAC hits target, instead of waiting for Verror = 0 - Enabled")   'disable_dvid_alert
        ' Second check of this register within this method.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clears the Gamer Mode when the CPU issues a 0V DVID CMD - Enabled")     'clear_gamer_with_0_v_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_CLEAR_REGISTER_ENABLE, 1, "Reset all the SVID R/W REGs when 12V Vin is low - Enabled")   'Vin_Clear_REG_Enable
        ' Same reason text as the EARLY_CLEAR_ENABLE row; the register column identifies it.
        CheckRegisterValue(ComancheRegisterList.Comanche.DONT_STOP_DAC, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'dont_stop_dac
    End Sub

    ' -------------------------------------------------------------------------------------------
    Private Sub CheckAMDGPUMode()
        ' Runs the "AMDGPU" checklist. It shares CheckAMDSVI2Mode's SVI interface targets and
        ' decay and OCP settings, but it expects APPLICATION_MODE 1 and the loadline disabled,
        ' with no loadline value, boot value or GPU VID registers checked. It uses
        ' CheckIntelMPOLMode's PID and filter bands, and it accepts only 0 for both phase
        ' multipliers.
        CheckRegisterValue(ComancheRegisterList.Comanche.ALWAYS_DECAY_DOWN, 1, "Switch to decay down or not when DVID to lower voltage - On, Decay Down")              'L1_decay_down
        CheckRegisterValue(ComancheRegisterList.Comanche.REDUCE_DVID_SPEED_BY_10X, 0, "Switch to reduce DVID Slew Rate by 10X or not. - Off, do not reduce rate")            'reduce_L1_dvid_speed
        ' Expects 1, as in the other CheckAMD methods.
        CheckRegisterValue(ComancheRegisterList.Comanche.VID_DECAY_MODE, 1, "Power-State Decay Mode: Decay in PS2 only or PS2 & PS1 - Decay in PS1 or PS2 Modes") 'power_state_decay_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.CFP_EN, 0, "Enable Catastropic Fault Protection (CFP) - OFF")
        ' Expects 1, shared by the three CheckAMD methods.
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_OCP, 1, "Delay OCP reaction by add'l 10uS (use for AMD mode) - Delay for AMD")                               'delay_ocp
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_OVP_ON_DISABLE, 1, "OVP active with IC EN/DISB - OVP active when IC is off")                                    'EN_ovp_when_disabled
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_HIGH_WITH_NO_V12, 0, "Enable OVP fault even when Vin is low / off - Enable fault always")           'disable_vcpu_high_with_no_v12
        CheckRegisterValue(ComancheRegisterList.Comanche.OC_EN, 1, "Enable Over-Current protection fault - Enabled")                                                      'oc_en
        CheckRegisterValue(ComancheRegisterList.Comanche.OTP_EN, 1, "Enable Over-Temp protection Fault - Enabled")                                                         'otp_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_RELEASE_EN, 1, "Release LS FET once Vout < 250mV during OVP Reaction to prevent Vout going below GND - Enabled") 'vcpu_high_release_en
        CheckRegisterValue(ComancheRegisterList.Comanche.P_IN_THR, 0, "Input Power Threshold - to set VRHOT# pin in 4W increments - Disabled")                                                                               'p_in_thr_reg
        CheckRegisterValue(ComancheRegisterList.Comanche.TELEMETRY_BW, 1, "Telemetry BW Setting for Iout, Vin, Vout, temp1, etc. - 52 Hz Slow Rate")                   'telemetry_bw
        CheckRegisterValue(ComancheRegisterList.Comanche.ADC_UVP, 0, "Use Analog Comparator (faster) or use ADC for UVP Detection - Comparator Used")              'adc_uvp
        CheckRegisterValue(ComancheRegisterList.Comanche.V3_LOW_EN, 1, "Enable Vcc 3.3V Under-Voltage Lockout if 3.3V is too low - Enabled")       '+3.3V_low_en  <- any low voltage goes below this, a UVLO flag gets issued
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_HIGH_EN, 1, "Enable Vin Over-Voltage Protection - Enabled")                                 '+12V_high_en
        ' Accepts 144 to 192 and offers 168.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_HTH, 144, 192, "Vin Under_Voltage HIGH threshold - UV Flag is cleared once Vin goes above this value - Range Setting, Default = 10.5V (0xA8)") '+12V UV rising threshold
        ' Accepts 128 to 160 and offers 144.
        CheckRegisterRange(ComancheRegisterList.Comanche.V12_UV_LTH, 128, 160, "Vin Under_Voltage LOW threshold - UV Flag issued if Vin goes below this value - Range Setting, Default = 9.0V (0x90)")      '+12V UV falling threshold
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_LOW_EN, 1, "Enable Vin Under-Voltage Lockout Protection - Enabled")                                       '+12V_low_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_HIGH_EN, 1, "Enable Vout Over-Voltage Protection  - Enabled")                               '+0.9V_high_en
        CheckRegisterValue(ComancheRegisterList.Comanche.VCPU_LOW_EN, 1, "Enable Vout Under-Voltage Protection - Enabled")                        '+0.9V_low_en
        ' Expects 1, as in the other CheckAMD methods.
        CheckRegisterValue(ComancheRegisterList.Comanche.VR_HOT_MODE, 1, "VR HOT Pin Functionality - what triggers a VRHOT# assertion?  VRHOT, Icritical, OCP, etc.  - VRHOT or Icritical")
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_DEL_SKEW, 0, "Extra delay for SVID CLK - Disabled")                                   'svid_del_skew
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_FILTER_CORNER, 1, "RC Time constant of Filter on SVID Bus - Set to 1")                         'svid_filter_corner
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_GLITCH_EATER_DEL, 1, "Max Glitch Length blocked - Set to 1")                           'svid_glitch_eater_del
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_TCO_DELAY_MODE, 0, "Adds glitch delay to TCO - Disabled")                               'SVID_tco_delay_mode
        ' Expects 1, the value shared with CheckIntelMPOLMode. The other profile methods expect 0.
        CheckRegisterValue(ComancheRegisterList.Comanche.APPLICATION_MODE, 1, "CPU or GPU/mPOL mode - 1 = GPU")                             'dacif_application_mode
        ' This register is checked again near the end of this method.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clear the Gamer CMD when SetVID=00h is received on SVID Bus - Always clear Gamer, Enabled") 'clear_gamer_with_0_v_enable
        ' Expects 1, like the other CheckAMD methods.
        CheckRegisterValue(ComancheRegisterList.Comanche.DEVICE_PERSONALITIES, 1, "Intel or AMD Mode - AMD Mode")   'device_version
        CheckRegisterValue(ComancheRegisterList.Comanche.VIN_DIV_MODE, 0, "1:14 for 12V Vin & 1:22 for 19.5V Vin - 1:14 Vinsen divdier")         'V_IN_range
        'LOOP 1 CommandList0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_REGISTER, 7, "Max # of active phases on Loop 1 - Loop 1 Max Phases = 8") 'L1_p_active_register
        ' Exact match on 0; a multiplier of 2 is reported.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PHASE_MULT, 0, "0 = normal operation, 1 = phase doubling, 2 = phase quadrupling - Disable phase doubling")  'L1_phase_doubling
        'LOOP 2 CommandList 0
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_P_ACTIVE_REGISTER, 1, "Max # of active phases on Loop 2 - Loop 2 Max Phases = 2")  'L2_p_active_register
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_PHASE_MULT, 0, "0 = normal operation, 1 = phase doubling, 2 = phase quadrupling - Disable phase doubling")  'L2_phase_doubling
        CheckRegisterValue(ComancheRegisterList.Comanche.POPULATED_CHECK_NVM, 0, "Perform populated phase check at start-up - Disabled")                                           'CHECK_POP_PHASE
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 1 pulses (use only for phase doubling) - Disabled")                   'L1_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_FORCE_OFF_TIME, 0, "Forces an off time of 50nSec between Loop 2 pulses (use only for phase doubling) - Disabled")                  'L2_force_off_time
        CheckRegisterValue(ComancheRegisterList.Comanche.I2C_HIGH_SPEED_MODE, 0, "100k & 400k rates supported - always use 0 here - 100k & 400k") 'high_speed_setting
        CheckRegisterValue(ComancheRegisterList.Comanche.DELAY_MODE, 0, "Delay from EN or VRRDY signal - Delay from Loop Ready")                                                 'EN_delay_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_DELAY_TIME, 0, "Delay time (mS) - 0mS")                                                                          'EN_delay_time
        ' Both loops starting together is expected here too.
        CheckRegisterValue(ComancheRegisterList.Comanche.SEQUENCE_MODE, 0, "Sequence Mode - Both Loops Start Together")                                                          'seq_config
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_EN_ATS, 0, "VGD PWM Mode: ATL or TTL - Use TTL Mode")                                                              'VGD_type
        CheckRegisterValue(ComancheRegisterList.Comanche.VGD_INVERT, 1, "Invert PWM pulses since using LS Driver Output - Inverted")                                             'VGD_Invert
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DIODE_BRAKE, 0, "Diode Braking During ATA - ON/OFF Toggle - Off Always")                                         'L1_diode_brake
        ' Shared ATA bounds with proposal 12.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_ERR_LTH, 10, 15, "ATA THRESHOLD --> Overshoot (Vos) (mV) - Reg Setting Range: 10-15 (40-60mV)")                                                     'L1_ATA_Err_TH
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_D, 3, 10, "ATA GAIN --> Kd Term (lsb = 8) - Reg Setting Range: 3 - 10")                                                                           'L1_fastcomp_curve_D
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_HTH, 4, 8, "ATA THRESHOLD --> Undershoot (Vdroop) (mV) - Reg Setting Range: 4 - 8 (16mV-32mV)")                                                'L1_ATA_Derr_TH
        ' 0 or 6 to 16 passes, and anything else is offered 11.
        CheckValueOrRange(ComancheRegisterList.Comanche.LOOP_1_FC_P, 0, 6, 16, "ATA GAIN --> Kp Term (lsb = 0.25) - Reg Setting Range: {0}  <OR> {6 - 16} (1.50 - 4.0)")                                     'L1_fastcomp_curve_P
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_FC_SHAPE, 0, 5, "ATA GAIN --> ATA Shape (non-linear) Term (%) - Reg Setting Range:  0 - 5")                                                   'L1_ATA_Shape
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_FC_SLOPE_TH, 2, "ATA THRESHOLD -->  Slope (lsb = 1mV/83.3nS) - 2 Always")                                                             'L1_ATA_SLOPE_TH
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_V_LIFT, 0, 8, "Vlift --> Voltage offset (lift) added proportional to load rep-rate - Reg Setting Range: 0 - 8")                                  'L1_vlift
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0, "DVID Delay (only use if L1_c and L1_ll_bw aren't enough) - 0uS")     'L1_DVID_DELAY
        ' Both slew rates are expected at 0.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SR_FAST, 0, "DVID_Fast Slew Rate (mV/uS) - 10mV/uS")                                                        'L1_sr_fast  -> L1_sr_fast = (L1_DVID_step * 20/13) < 20mV/uS or 10mV/uS
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SR_SLOW, 0, "DVID_Slow Slew Rate (mV/uS) - 1/2 of L1_sr_fast (5mV/uS)")                                           'L1_sr_slow = L1_sr_fast/4
        CheckRegisterValue(ComancheRegisterList.Comanche.AVP_EN_4UVP_LOOP_1, 0, "Factor Loadline into UVP threshold - Loadline is factored into UVP")                               'L1_AVP_EN_4UVP
        ' Expected at 0, with no loadline value checked. If LOOP_1_LL_REG reads 0,
        ' CheckIGainIScale handles the "AMDGPU" mode string through its Case Else.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LL_EN, 0, "Enable or Disable the Loadline (Disable Loadline for LL = 0mOhm!) - Disabled")                       '1_ll_en
        ' Expects 2, like most profiles.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_DELTA, 2, "HSPB Threshold --> Phase On Time Delta (nS)  to enable a skip (0=HSPB OFF) - '2 = 80nS")    'L1_hspb_delta
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_FTH, 4, "HSPB Threshold --> HSPB is disabled below this rep-rate frequency (kHz) - '4 = 187.6kHz")    'L1_hspb_fth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_HSPB_HTH, 3, "HSPB Threshold --> HSPB is disabled when Verror < this value (mV) - '3 = 12mV")              'L1_hspb_hth
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_LOW_PBAL_EN, 1, "Enable / Disable LSPB Function - '1 = LSPB ON")                                                 'l_lpb_en
        ' Phase gains each expect 0, one row per phase that differs.
        CheckRegisterValue(ComancheRegisterList.Comanche.PH1_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                'phase_gain_ph1
        CheckRegisterValue(ComancheRegisterList.Comanche.PH2_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                'phase_gain_ph2
        CheckRegisterValue(ComancheRegisterList.Comanche.PH3_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                'phase_gain_ph3
        CheckRegisterValue(ComancheRegisterList.Comanche.PH4_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                'phase_gain_ph4
        CheckRegisterValue(ComancheRegisterList.Comanche.PH5_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                'phase_gain_ph5
        CheckRegisterValue(ComancheRegisterList.Comanche.PH6_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                'phase_gain_ph6
        CheckRegisterValue(ComancheRegisterList.Comanche.PH7_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                'phase_gain_ph7
        CheckRegisterValue(ComancheRegisterList.Comanche.PH8_GAIN, 0, "Add extra current (%) to this phase - '0 = 0.0% Extra / Disabled")                                'phase_gain_ph8
        ' Kd band 26 to 36 as in CheckIntelMPOLMode, proposing 31 when outside.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KD, 26, 36, "PID Kd Gain Term (dB) - Kd Valid Range: 40 - 47 (reg setting, in decimal)")             'L1_a0
        ' Ki band 22 to 38, proposing 30.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KI, 22, 38, "PID Ki Gain Term (dB) - Ki Valid Range: 26 - 40 (reg setting, in decimal)")             'L1_a1
        ' Kp band 40 to 50, proposing 45.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KP, 40, 50, "PID Kp Gain Term (dB) - Kp Valid Range: 30 - 38 (reg setting, in decimal)")             'L1_a2
        ' Filter band 3 to 7, proposing 5.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE1, 3, 7, "Pre Filter / LPF #1 BW Setting (kHz) - Range: 2-5")                             'a1_pre_filter  = (1+K1_s)/(1+K2_s)  -> K1, K2 represent time constants / BW for LPF # 1 & # 2
        ' Filter band 5 to 10, proposing 7.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_KPOLE2, 5, 10, "Post Filter / LPF #2 BW Setting (kHz) - Range: 7-10")                            'a2_post_filter
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_AUTO_PS_MODE, 0, "Enable / Disable Auto-PS Function - Disabled")                                'L1_auto_ps_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_P_ACTIVE_PSI, 0, "Always set to 0, 1 phase in PS1 mode - '0 = 1 phase in PS1 Mode")            'L1_p_active_psi
        ' Band 4 to 9 with proposal 6.
        CheckRegisterRange(ComancheRegisterList.Comanche.LOOP_1_PULSE_WIDTH_DE, 4, 9, "PS2 On Time / Pulse Width (nS) - 200 - 400nS range")                   'L1_pw_de  -> Loop 1 On Time / Pulse width for Discontinuous mode  (9 = "Auto Pulse width")
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_PW_LIMIT, 2, "Min PW Limit (%) - 50% Feed Forward (nominal PW)")                               'L1_pw_limit
        ' Expects 1, shared with CheckAMDSVI2Mode.
        CheckRegisterValue(ComancheRegisterList.Comanche.ACK_SUPPORT, 1, "ACK Mode for SVI (enabled / disabled) - Enabled")                         'ack_support
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR, 0, "Swaps the Loop 1 and Loop 2 SVI Addresses to allow VDDNB on Loop 1 and VDD on Loop 2 - Loop 1 = VDD & Loop 2 = VDDNB") 'L1_SVID_local_addr
        CheckRegisterValue(ComancheRegisterList.Comanche.AMD_CMD_MODE, 0, "When auto_ps = 0, set this to '1 to enable following AMD SVI PS CMDs - Disabled")                'AMD_cmd_mode
        ' Expects 0, matching CheckAMDSVI2Mode.
        CheckRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 0, "Set to 0 for SVI 2 (CMOS) & Set to 1 for SVI 1 (Open-Drain) - SVI 2 / NMOS Mode")                    'interface_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_1, 0, "When set to 1, the SVT pad will be at half the driver strength - Disabled")                         'en_half_drv_pad_1
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_2, 0, "When set to 1, the SVC pad will be at half the driver strength - Disabled")                         'en_half_drv_pad_2
        CheckRegisterValue(ComancheRegisterList.Comanche.EN_HALF_DRV_PAD_3, 0, "When set to 1, the SVD pad will be at half the driver strength - Disabled")                         'en_half_drv_pad_3
        ' Expects 1, matching CheckAMDSVI2Mode.
        CheckRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 1, "The SVID / SVI pads output mode (Open Drain, NMOS, PMOS) - NMOS")                            'output mode 'drive mode setting'
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 0, "Enables a ~50k pull-up on SVD & SVC lines - Disabled")                       'c_d_pullup_enable 
        ' Expects 1, matching CheckAMDSVI2Mode.
        CheckRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, 1, "SVI Mode - Set to 0 always, unless specifically using SVI 2 AMD Mode - SVI 2 Mode")                 'SVI2_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 0, "Enables a ~ 50k pull-up on SVT line - Disabled")       't_pullup_enable
        ' Every profile method expects 0 here.
        CheckRegisterValue(ComancheRegisterList.Comanche.MULTI_VR_DEFAULT, 0, "Must always be set to 0 --> Loop 2 shuts down when SetVID=00h is issued - 0") 'multi_vr_default   <- should always be 0 for now
        CheckRegisterValue(ComancheRegisterList.Comanche.AUTO_ALERT, 0, "Automatically Asserts ALERT# ~ 485uS after previous ALERT# is cleared (used for debug only) - Disabled")    'auto_alert
        CheckRegisterValue(ComancheRegisterList.Comanche.ADDR_16_MODE, 1, "Always set to 1, 16 bins Addressing mode for Comanche - 1 = 16 bins Addr") 'SVID_addr_a00
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 1, "1 = ignore PS during DVIDs, 0 = VR12.5 accepts PS CMDs & VR12 rejects PS CMDs during DVIDs - Ignore always, Setting = 1") 'disable_ps_in_dvid
        CheckRegisterValue(ComancheRegisterList.Comanche.ENABLE_SHORT_DETECT, 1, "Enables a Vcpu_low fault when a short is detected on the output - Enabled")  'enable_short_detect
        CheckRegisterValue(ComancheRegisterList.Comanche.DISABLE_VCPU_LOW_ON_START_UP, 0, "Disable Vcpu_low fault during start-up - Enable Vcpu_fault during startup")  'disable_vcpu_low_on_start_up
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_POWER_STATE_READ_MODE, 1, "0 - report power state after overrides, 1 - report power state commanded by CPU - Report CPU commanded PS")  'SVID_power_state_read_mode
        CheckRegisterValue(ComancheRegisterList.Comanche.EARLY_CLEAR_ENABLE, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'early_clear_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.DVID_ALERT_MODE, 1, "Assert ALERT# when DAC hits target, instead of waiting for Verror = 0 - Enabled")   'disable_dvid_alert
        ' Second check of this register within this method.
        CheckRegisterValue(ComancheRegisterList.Comanche.CLEAR_GAMER_WITH_0_V_ENABLE, 1, "Clears the Gamer Mode when the CPU issues a 0V DVID CMD - Enabled")     'clear_gamer_with_0_v_enable
        CheckRegisterValue(ComancheRegisterList.Comanche.V12_CLEAR_REGISTER_ENABLE, 1, "Reset all the SVID R/W REGs when 12V Vin is low - Enabled")   'Vin_Clear_REG_Enable
        ' Same reason text as EARLY_CLEAR_ENABLE's row; the register column identifies it.
        CheckRegisterValue(ComancheRegisterList.Comanche.DONT_STOP_DAC, 1, "Clears the SVID ALERT# 2 cycles earlier - Enabled")   'dont_stop_dac
    End Sub

    ' -------------------------------------------------------------------------------------------
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        ' Setting the shared counter to 0 makes this run's rows overwrite slots from index 0. The
        ' handler then runs one profile checklist and the cross-profile checks, and rebuilds the
        ' list from the slots just filled.
        GlobalVariables.TotalCheckerList = 0
        ' Only the first checked radio button in this chain counts. With none checked, no profile
        ' checklist runs and Mode keeps its earlier value, but the three checks below still run.
        If radIntelVR12.Checked Then
            CheckIntelVR12Mode()
            ' Assigning Mode after the checklist is enough, because only CheckIGainIScale reads
            ' it, and that runs later in this handler.
            Mode = "VR12"
        ElseIf radIntelVR125.Checked Then
            CheckIntelVR125Mode()
            Mode = "VR125"
        ElseIf radIntelMpol.Checked Then
            CheckIntelMPOLMode()
            Mode = "MPOL"
        ElseIf radAmdGPU.Checked Then
            CheckAMDGPUMode()
            Mode = "AMDGPU"
        ElseIf radAmdSvi1.Checked Then
            CheckAMDSVI1Mode()
            Mode = "AMDSVI1"
        ElseIf radAmdSvi2.Checked Then
            CheckAMDSVI2Mode()
            Mode = "AMDSVI2"
        Else
            'Do Nothing
        End If

        ' These run for every profile. CheckIGainIScale must stay after the profile branch because
        ' it depends on Mode.
        checkMisc()
        checkKvref()
        CheckIGainIScale()

        Dim icount As Integer
        Dim lvwItem As ListViewItem
        Dim lblTemp, lblTemp1, lblTemp2 As String
        ' Two colours indexed by row parity, used below to stripe the list.
        Dim rowColor As Color() = {Color.White, Color.LightGray}

        ' Clearing first keeps the list in step with CheckerList: list position n shows slot n,
        ' and its visible number is n + 1.
        lvwChecker.Items.Clear()
        ' Iterates exactly the rows this run recorded. Slots beyond the counter may still hold
        ' results from an earlier run but are not shown.
        For icount = 0 To GlobalVariables.TotalCheckerList - 1 Step 1
            lvwItem = lvwChecker.Items.Add((icount + 1).ToString)
            ' The register's Name appears in the second column, which tells apart rows that share
            ' a reason text.
            lvwItem.SubItems.Add(GlobalVariables.CheckerList(icount).Register.Name)
            ' Hex gives uppercase digits without leading zeros, so address 10 shows as "A".
            lblTemp = Hex(GlobalVariables.CheckerList(icount).Register.Address)
            ' The bit span counts Offset from bit 7 downwards. Offset 2 and Length 3 give a high
            ' bit of 7 − 2 = 5 and a low bit of 8 − 2 − 3 = 3, so a field at address 0x4A displays
            ' as "x4A[5:3]".
            lblTemp1 = (7 - GlobalVariables.CheckerList(icount).Register.Offset).ToString
            lblTemp2 = (8 - GlobalVariables.CheckerList(icount).Register.Offset - GlobalVariables.CheckerList(icount).Register.Length).ToString
            lvwItem.SubItems.Add("x" & lblTemp & "[" & lblTemp1 & ":" & lblTemp2 & "]")
            ' The value read from the device goes in column 3 and the proposed value in column 4.
            ' For range checks the proposal is the band's midpoint, not the nearest bound.
            lvwItem.SubItems.Add(GlobalVariables.CheckerList(icount).Value.ToString)
            lvwItem.SubItems.Add(GlobalVariables.CheckerList(icount).NewValue.ToString)
            lvwItem.SubItems.Add(GlobalVariables.CheckerList(icount).Explained)
            ' Column 6 starts empty. lvwChecker_click toggles it between "" and "X", and the
            ' write-back handlers read it to decide which rows to apply.
            lvwItem.SubItems.Add("")
            ' Index 0 gets White and index 1 LightGray, so rows alternate starting with white.
            lvwItem.SubItems(0).BackColor = rowColor(icount Mod 2)
        Next
    End Sub

    ''' <summary>
    ''' Returns the index of the ascending kpole entry nearest to freq. The loop stops at the first
    ''' entry above freq; start counts the entries at or below freq, and difference is freq minus
    ''' the last of them. p then holds the entry that stopped the loop, and the nearer of p and its
    ''' predecessor wins, with ties going to the upper one. With {2, 4, 8} and freq 5: the loop
    ''' stops at 8 with start 2 and difference 1; 8 − 5 = 3 &gt; 1, so index 1 (the 4) is returned.
    ''' freq 7 gives 1 &gt; 3 false, so index 2.
    ''' </summary>
    Private Function FindBestKpole(ByVal kpole() As Single, ByVal freq As Single) As Integer
        'kpole are ordered
        Dim i, start As Integer 'for loop variable and float value to mark the best choice
        Dim difference, p As Single
        ' start is both the count of entries not above freq and the index of the next candidate.
        start = 0
        difference = 0.0
        ' p is declared outside the loop, so its last value survives Exit For and is compared
        ' after the loop.
        For Each p In kpole
            If freq < p Then
                Exit For
            End If
            ' Overwritten on every pass, so it ends as the gap to the largest entry not above
            ' freq. With {2, 4, 8} and freq 6 it ends at 2.
            difference = freq - p
            start += 1
        Next
        'start is not best choice yet, link to item before
        If (p - freq) > difference Then
            Return start - 1
        Else
            Return start
        End If

        'There are two cases:
        '* pFreq is less than first kpole, start = 0, difference = 0
        '* pFreq is more than or equal the smallest kpole, the start index is the best choice index
    End Function

    ''' <summary>
    ''' Checks the four SVID filter registers against 1, 0, 1 and 0, the targets every profile
    ''' method already uses, each with a short reason. If called after a profile checklist, a wrong
    ''' register would be listed twice.
    ''' </summary>
    Private Sub CheckSvidNoiseUtility()
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_GLITCH_EATER_DEL, 1, "Recommended SVID_GLITCH_EATER_DEL value")
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_DEL_SKEW, 0, "Recommended SVID_DEL_SKEW value")
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_FILTER_CORNER, 1, "Recommended SVID_FILTER_CORNER value")
        CheckRegisterValue(ComancheRegisterList.Comanche.SVID_TCO_DELAY_MODE, 0, "Recommended SVID_TCO_DELAY_MODE value")
    End Sub

    ''' <summary>
    ''' Recommends each loop's K_VREF from its switching-period register. The period is divided by
    ''' the phase-multiplier factor, multiplied by K, scaled by 90 over the load percentage, capped
    ''' at 255 and rounded by CInt. The result goes through CheckValueOrRange's exact-value branch.
    ''' Example: SW_PERIOD 100, multiplier register 1 (divisor 2), K 0.50196075 and 90 percent give
    ''' 100 / 2 × 0.50196075 = 25.098, unchanged by 90/90, so 25 is expected; at 45 percent it
    ''' doubles to 50.196 and 50 is expected.
    ''' </summary>
    Private Sub checkKvref()
        Dim K As Single
        ' K depends only on the radio buttons: radAmdSvi2, radAmdGPU or radAmdSvi1 select the
        ' first constant, and every other choice, including no selection, selects the second.
        If radAmdSvi2.Checked Or radAmdGPU.Checked Or radAmdSvi1.Checked Then
            K = 0.627451
        Else
            K = 0.50196075   'don't recommend to use 0.5
        End If
        ' Convert.ToInt32 rounds the NumericUpDown's Decimal to the nearest integer, with halves
        ' going to the even neighbour.
        Dim loadPercent As Integer = Convert.ToInt32(nudKVrefMaximumLoadEfficiency.Value)

        'LOOP1
        Dim L1_phase_doubling As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_PHASE_MULT)
        Dim d1 As Integer = 1
        ' Maps the multiplier register to a divisor: 0 and 2 give 1, 1 gives 2, and 3 gives 4. Any
        ' other value keeps the initial 1.
        Select Case L1_phase_doubling
            Case 0, 2
                d1 = 1
            Case 1
                d1 = 2
            Case 3
                d1 = 4
        End Select
        ' The / operator always divides in floating point, so a period of 101 with divisor 2 keeps
        ' 50.5 before K is applied.
        Dim L1_swPeriod As Single = (UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_SW_PERIOD) / d1) * K

        ' Lower load percentages raise the recommendation, because it is scaled by 90 /
        ' loadPercent: 90 leaves it unchanged and 60 multiplies it by 1.5.
        L1_swPeriod = L1_swPeriod * 90 / loadPercent
        ' The cap applies before rounding, so any result above 255 is recommended as exactly 255.
        If L1_swPeriod > 255 Then
            L1_swPeriod = 255
        End If
        ' CInt rounds to nearest with halves to even, so 25.5 becomes 26 but 24.5 becomes 24.
        ' Passing −1 for both min and max selects the exact-value comparison.
        CheckValueOrRange(ComancheRegisterList.Comanche.LOOP_1_K_VREF, CInt(L1_swPeriod), -1, -1, "Recommended loop 1 Kvref value")

        'LOOP2
        Dim L2_phase_doubling As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_2_PHASE_MULT)
        Dim d2 As Integer = 1
        ' Same divisor mapping as loop 1, applied to loop 2's multiplier register.
        Select Case L2_phase_doubling
            Case 0, 2
                d2 = 1
            Case 1
                d2 = 2
            Case 3
                d2 = 4
        End Select

        ' Loop 2 uses the same K as loop 1, chosen once at the top of this method.
        Dim L2_swPeriod As Single = (UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_2_SW_PERIOD) / d2) * K

        ' The same 90-over-percentage scaling as loop 1, using the single load percentage read
        ' above.
        L2_swPeriod = L2_swPeriod * 90 / loadPercent
        If L2_swPeriod > 255 Then
            L2_swPeriod = 255
        End If

        ' A loop 2 register already holding the rounded recommendation adds no row.
        CheckValueOrRange(ComancheRegisterList.Comanche.LOOP_2_K_VREF, CInt(L2_swPeriod), -1, -1, "Recommended loop 2 Kvref value")
    End Sub

    ''' <summary>
    ''' Adds rows for rules that hold across profiles: conflicts with the second temperature sensor,
    ''' features tied to particular product IDs, loop 2's current limit when it has no phases, and a
    ''' register that must always be 0. The conditions are independent, so one register can be
    ''' listed more than once. VAUX_EN, for instance, gets two rows when SECOND_TSEN_EN_REG is 1 on
    ''' product ID "24" or "45" and VAUX_EN is not 0.
    ''' </summary>
    Private Sub checkMisc()
        ' Only an exact value of 1 triggers these three checks; any other value skips them.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.SECOND_TSEN_EN_REG) = 1 Then
            CheckRegisterValue(ComancheRegisterList.Comanche.VGD_MIN, 0, "VGD must be disabled while Tsen2 is enabled")
            CheckRegisterValue(ComancheRegisterList.Comanche.VGD_EN_ATS, 0, "VGD cannot be set to ATL driver while Tsen2 is enabled")
            CheckRegisterValue(ComancheRegisterList.Comanche.VAUX_EN, 0, "Vaux and Tsen2 cannot both be enabled")
        End If

        ' These product-ID tests depend only on the device entry, not on the radio buttons, so
        ' they behave the same for every profile.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).ProductID = "24" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).ProductID = "45" Then
            CheckRegisterValue(ComancheRegisterList.Comanche.VAUX_EN, 0, "IR3570 does not have this feature")
            CheckRegisterValue(ComancheRegisterList.Comanche.SECOND_TSEN_EN_REG, 0, "Tsen2 must be disabled when using IR3570")
        End If

        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).ProductID = "20" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).ProductID = "44" Then
            ' CFP_EN is also checked at 0 by CheckIntelMPOLMode and the three CheckAMD methods, so
            ' on these product IDs a nonzero CFP_EN can be listed twice.
            CheckRegisterValue(ComancheRegisterList.Comanche.CFP_EN, 0, "The feature is not available for this device")
        End If

        ' LoopNumber(1) is the second loop here, as LoopNumber(0) is loop 1 in CheckIGainIScale.
        ' Zero phases there triggers the 255 requirement.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases = 0 Then
            CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_ICC_MAX, 255, "Loop 2 Imax setting needs to be 255 when Loop 2 is not used")
        End If

        ' Checked on every run, whatever the profile or device.
        CheckRegisterValue(ComancheRegisterList.Comanche.RST_IS_NULL, 0, "Always set to 0.")

    End Sub

    ''' <summary>
    ''' Derives each loop's recommended current gain from the estimate vmax × phase count ×
    ''' loadline, then computes the two Iscale register halves from a 13-bit value using the gain's
    ''' paired OCP factor. The thresholds give gain 2 (factor 8) below 120, gain 1 (factor 4) below
    ''' 240, and gain 0 (factor 2) otherwise. Example for loop 1: OCP_THR 30 gives vmax 60; with 8
    ''' phases and LL_REG 42 (1.05) the estimate is 60 × 8 × 1.05 = 504, so gain 0 and factor 2 are
    ''' expected.
    ''' </summary>
    Private Sub CheckIGainIScale()
        Dim vmax1, vmax2, loopLoadline1, loopLoadline2, totalLoad1, totalLoad2 As Single

        ' This local hides the field of the same name and reads loop 1's phase count afresh from
        ' the device entry on each run.
        Dim numberOfPhases As Integer = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        Dim loop1Ocp As Integer
        'for loop1
        vmax1 = CDbl(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_OCP_THR) * 2)
        ' At 0.025 per step, an LL_REG of 42 reads as 1.05 and 32 as 0.8, the targets in
        ' CheckIntelVR125Mode and CheckIntelVR12Mode.
        loopLoadline1 = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_LL_REG) * 0.025
        ' Zero phases or a zero loadline gives 0, which falls in the lowest band and expects gain
        ' 2.
        totalLoad1 = vmax1 * numberOfPhases * loopLoadline1

        Dim iGain As Integer = 0

        ' An estimate of exactly 120 fails this test and lands in the middle band; exactly 240
        ' lands in the last. A smaller example: OCP_THR 10, 4 phases and 0.8 give 20 × 4 × 0.8 =
        ' 64, so gain 2 and factor 8.
        If totalLoad1 < 120 Then
            iGain = 2
            loop1Ocp = 8
        ElseIf totalLoad1 < 240 Then
            iGain = 1
            loop1Ocp = 4
        Else
            iGain = 0
            loop1Ocp = 2
        End If
        ' The gain chosen above is compared exactly; the factor is kept for the Iscale calculation
        ' further down.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_I_GAIN, iGain, "Recommended loop 1 Igain value")

        '-----------------------------------------------
        'for loop2
        Dim numberOfPhases1, loop2Ocp As Integer
        ' Loop 2's OCP threshold is doubled the same way as loop 1's.
        vmax2 = CDbl(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_2_OCP_THR) * 2)
        ' Loop 2 is scaled by 0.05 per step, twice loop 1's scale, so the same register value
        ' means twice the loadline here.
        loopLoadline2 = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_2_LL_REG) * 0.05   'Loadline 2 is binary 40 for 2.0 mOhm
        ' If loop 2 has zero phases, totalLoad2 is 0 and gain 2 with factor 8 is expected.
        numberOfPhases1 = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
        totalLoad2 = vmax2 * numberOfPhases1 * loopLoadline2
        ' Reused from loop 1; every band below assigns it again.
        iGain = 0

        ' Same bands as loop 1: below 120, below 240, then the rest.
        If totalLoad2 < 120 Then
            iGain = 2
            loop2Ocp = 8
        ElseIf totalLoad2 < 240 Then
            iGain = 1
            loop2Ocp = 4
        Else
            iGain = 0
            loop2Ocp = 2
        End If
        ' Loop 2's gain goes through the same exact-match check.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_I_GAIN, iGain, "Recommended loop 2 Igain value")

        'Iscale MSB & LSB
        Dim vccMax1 As Single, iScaleMSB1, iScaleLSB1 As Integer
        ' With no loadline, the Iscale value falls back on a per-profile constant. Each constant
        ' equals 1023 × 0.001 × the loadline that profile's checklist targets (0.8 for "VR12",
        ' 1.05 for "VR125", 1.3 for "AMDSVI1", 2.1 for "AMDSVI2"), so a zero register gives the
        ' same result as that profile's default. "MPOL", "AMDGPU" and an unset Mode take the Case
        ' Else, which repeats the "VR12" constant.
        If loopLoadline1 = 0 Then
            Select Case Mode
                Case "VR12"
                    vccMax1 = 1.25 / (0.8184000000000001 * loop1Ocp) * 2048
                Case "VR125"
                    vccMax1 = 1.25 / (1.0741500000000002 * loop1Ocp) * 2048
                Case "AMDSVI1"
                    vccMax1 = 1.25 / (1.3299 * loop1Ocp) * 2048
                Case "AMDSVI2"
                    vccMax1 = 1.25 / (2.1483000000000003 * loop1Ocp) * 2048
                Case Else
                    vccMax1 = 1.25 / (0.8184000000000001 * loop1Ocp) * 2048
            End Select
        Else
            ' Worked example: loadline 1.05 and factor 2 give 1023 × 1.05 × 0.001 × 2 = 2.1483,
            ' and 1.25 / 2.1483 × 2048 ≈ 1191.6, which CInt below turns into 1192.
            vccMax1 = 1.25 / (1023.0F * loopLoadline1 * 0.001 * loop1Ocp) * 2048
        End If
        ' The rounded value's 13-character binary form is split into its first five characters for
        ' the MSB register and its last eight for the LSB register. If Int2Bin pads on the left
        ' with the most significant bit first, 1192 (0010010101000) splits into 00100 = 4 and
        ' 10101000 = 168, and 4 × 256 + 168 = 1192.
        iScaleMSB1 = Bin2Int(Int2Bin(CInt(vccMax1), 13).Substring(0, 5), False)
        iScaleLSB1 = Bin2Int(Int2Bin(CInt(vccMax1), 13).Substring(5), False)
        ' Each half is checked as an exact value. A loadline or gain change that shifts the 13-bit
        ' value can alter one half or both.
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_ISCALE_MSB, iScaleMSB1, "Recommended loop 1 Iscale MSB value")
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_1_ISCALE_LSB, iScaleLSB1, "Recommended loop 1 Iscale LSB value")

        Dim vccMax2 As Single, iScaleMSB2, iScaleLSB2 As Integer
        ' Mirrors loop 1: the same per-profile constants for a zero loadline, but using loop2Ocp
        ' and loopLoadline2 at 0.05 per step.
        If loopLoadline2 = 0 Then
            Select Case Mode
                Case "VR12"
                    vccMax2 = 1.25 / (0.8184000000000001 * loop2Ocp) * 2048
                Case "VR125"
                    vccMax2 = 1.25 / (1.0741500000000002 * loop2Ocp) * 2048
                Case "AMDSVI1"
                    vccMax2 = 1.25 / (1.3299 * loop2Ocp) * 2048
                Case "AMDSVI2"
                    vccMax2 = 1.25 / (2.1483000000000003 * loop2Ocp) * 2048
                Case Else
                    vccMax2 = 1.25 / (0.8184000000000001 * loop2Ocp) * 2048
            End Select
        Else
            ' Example: LL_REG 20 reads as 1.0 at 0.05 per step; with factor 8, 1023 × 1.0 × 0.001
            ' × 8 = 8.184, and 1.25 / 8.184 × 2048 ≈ 312.8, so 313 is split into the two halves.
            vccMax2 = 1.25 / (1023.0F * loopLoadline2 * 0.001 * loop2Ocp) * 2048
        End If
        ' The same five-and-eight character split as loop 1.
        iScaleMSB2 = Bin2Int(Int2Bin(CInt(vccMax2), 13).Substring(0, 5), False)
        iScaleLSB2 = Bin2Int(Int2Bin(CInt(vccMax2), 13).Substring(5), False)
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_ISCALE_MSB, iScaleMSB2, "Recommended loop 2 Iscale MSB value")
        CheckRegisterValue(ComancheRegisterList.Comanche.LOOP_2_ISCALE_LSB, iScaleLSB2, "Recommended loop 2 Iscale LSB value")
    End Sub

    ''' <summary>
    ''' When both loops' SVID local address registers read the same value, this records two rows
    ''' that always appear together, proposing "0" and "1" with reasons naming each loop. It fills
    ''' CheckerList slots directly because the condition compares two registers, which
    ''' CheckRegisterValue cannot express.
    ''' </summary>
    Private Sub VR12IsSvidAddressEqual()
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR) = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_2_SVID_LOCAL_ADDR) Then
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR)
            ' NewValue is set from a string literal here, not through ToString. The write-back
            ' handlers convert it to an Integer when they pass it to UpdateRegisterValue.
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = "0"
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = "Loop 1 SVID address is the same as loop 2"
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""
            ' The counter advances after the slot is filled, so the second row below lands in the
            ' following slot.
            TotalCheckerList += 1

            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_2_SVID_LOCAL_ADDR)
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = "1"
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = "Loop 2 SVID address is the same as loop 1"
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' Flags each loop whose SVID local address register reads 14 or 15, one row per match. Hex
    ''' renders these values as "E" and "F", so the reason reads "0xE" or "0xF".
    ''' </summary>
    Private Sub VR12IsSvidAddressEF()
        Dim value As Integer
        value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR)
        ' Or evaluates both comparisons; only 14 and 15 match.
        If value = 14 Or value = 15 Then
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR)
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = "0"
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = "SVID address 0x" & Hex(value) & " is reserved for broadcasting"
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""
            TotalCheckerList += 1
        End If
        ' value now holds loop 2's address, and the reason text below is built from it.
        value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_2_SVID_LOCAL_ADDR)
        If value = 14 Or value = 15 Then
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR)
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = "1"
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = "SVID address 0x" & Hex(value) & " is reserved for broadcasting"
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' Tests only loop 1's address, with the same 14-or-15 rule and proposed value "0" as
    ''' VR12IsSvidAddressEF.
    ''' </summary>
    Private Sub VR12IsLoop1SvidAddressEF()
        Dim value As Integer
        value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR)
        If value = 14 Or value = 15 Then
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_SVID_LOCAL_ADDR)
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = "0"
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = "SVID address 0x" & Hex(value) & " is reserved for broadcasting"
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' The exact-match check behind most profile checks. It reads the register's current value and,
    ''' only when it differs from correctValue, fills the next CheckerList slot with the register,
    ''' the value read, the target as text, the reason and an empty warning, then advances the
    ''' counter. Registers that match leave no trace, so an empty list means every check passed.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim value As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, register)
        If value <> correctValue Then
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = register
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = value
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = correctValue.ToString
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = reason
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""

            ' Incrementing last keeps the counter equal to the number of filled slots, which
            ' btnCheck_Click uses as its loop bound.
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' Inclusive range check: min and max themselves pass. A value outside is listed with the
    ''' integer midpoint (min + max) \ 2, so 10 to 15 proposes 12 and 4 to 9 proposes 6. To propose
    ''' a specific value, use CheckRegisterValue instead.
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim value As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, register)
        ' If min were greater than max, no value could pass and every call would add a row.
        If value < min Or value > max Then
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = register
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = value

            ' \ is integer division and truncates: (3 + 10) \ 2 is 6, not 6.5.
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = ((min + max) \ 2).ToString
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = reason
            GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""

            TotalCheckerList += 1
        End If

    End Sub

    ''' <summary>
    ''' Which of three checks runs depends on which arguments are −1. With all three set, a value
    ''' passes on the exact value or inside the range. With only value set, it must match exactly.
    ''' With only min and max set, it must fall in the inclusive range. If none of these patterns
    ''' applies, nothing is recorded. Since −1 marks an unused argument, −1 can never serve as a
    ''' target or bound.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        'if one of value, min and max is -1, it means they are not used
        Dim regValue As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, register)
        ' In this mode a row is written only when both tests fail, and the proposal is the range
        ' midpoint, never value. With (2, 0, 0), a register at 2 or 0 passes and anything else is
        ' offered 0.
        If value <> -1 And min <> -1 And max <> -1 Then  'compare regValue to either value or min & max
            If regValue <> value And (regValue < min Or regValue > max) Then
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = register
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = regValue

                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = ((min + max) \ 2).ToString
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = reason
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""

                TotalCheckerList += 1
            End If
        ElseIf value <> -1 Then
            ' Reached when min or max is −1. checkKvref uses this path with both set to −1.
            If regValue <> value Then
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = register
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = regValue

                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = value.ToString
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = reason
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""

                TotalCheckerList += 1
            End If
        ElseIf min <> -1 And max <> -1 Then
            ' Reached only when value is −1 and both bounds are set. If value and one bound are
            ' both −1, every branch is skipped and nothing is recorded.
            If regValue < min Or regValue > max Then
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = register
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = regValue

                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = ((min + max) \ 2).ToString
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = reason
                GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""

                TotalCheckerList += 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Records a row unconditionally, even when the register already holds correctValue, and fills
    ''' the slot exactly as CheckRegisterValue does.
    ''' </summary>
    Private Sub UseCorrectValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim value As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, register)

        GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Register = register
        GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).value = value
        GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).NewValue = correctValue.ToString
        GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).Explained = reason
        GlobalVariables.CheckerList(GlobalVariables.TotalCheckerList).warning = ""

        TotalCheckerList += 1
    End Sub


    ''' <summary>
    ''' Applies only the rows the user marked "X". Each row's number minus one indexes its
    ''' CheckerList slot, whose NewValue UpdateRegisterValue splices into the device Buffer. When
    ''' the device entry's i2cOK is 2, a block write follows, and its return code sets the status: 0
    ''' shows "Ready", −1 a USB cable message, anything else a 3.3V/I2C message.
    ''' </summary>
    Private Sub btnFixX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixX.Click
        ' The orange status strip doubles as a busy flag: a click while it is orange does nothing,
        ' and the strip returns to white at the end.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."

            Dim index As Integer
            Dim item As ListViewItem
            For Each item In lvwChecker.Items
                If item.SubItems(6).Text = "X" Then
                    ' item.Text is the 1-based row number written by btnCheck_Click. Converting it
                    ' to a number relies on that column still holding only digits.
                    index = item.Text - 1
                    ' NewValue is text and is converted to UpdateRegisterValue's Integer parameter
                    ' on the call.
                    UpdateRegisterValue(GlobalVariables.CheckerList(index).Register, GlobalVariables.CheckerList(index).NewValue)
                End If
            Next


            ' With any other i2cOK value only the buffer changes; the status returns to "Ready"
            ' and its text colour is left as it was.
            If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
                Dim ret As Integer
                ret = UsbCommandModule.i2cWriteBlockRegister(0, &H100)
                ' Each return code sets both the text and its colour, so a red message from an
                ' earlier attempt is replaced by black on success.
                If ret = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf ret = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                tssMessage.Text = "Ready"
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnFixX_Click, except that every row whose mark column is not "W" is written,
    ''' whether marked "X" or not.
    ''' </summary>
    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
            Dim index As Integer

            Dim item As ListViewItem
            For Each item In lvwChecker.Items
                ' Both an empty mark and "X" pass this test; only "W" holds a row back.
                If item.SubItems(6).Text <> "W" Then
                    index = item.Text - 1
                    UpdateRegisterValue(GlobalVariables.CheckerList(index).Register, GlobalVariables.CheckerList(index).NewValue)
                End If
            Next
            ' The block write and status handling are the same as in btnFixX_Click, so both
            ' buttons report the same messages.
            If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
                Dim ret As Integer
                ret = UsbCommandModule.i2cWriteBlockRegister(0, &H100)
                If ret = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf ret = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                tssMessage.Text = "Ready"
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Toggles the first selected row's mark column between "" and "X" and leaves any other text
    ''' there untouched. Only SelectedItems(0) is used, so one row changes per click even when
    ''' several are selected.
    ''' </summary>
    Private Sub lvwChecker_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwChecker.Click
        ' A click on empty space selects nothing and is ignored.
        If lvwChecker.SelectedItems.Count > 0 Then
            Dim item As ListViewItem = lvwChecker.SelectedItems(0)
            If item.SubItems(6).Text = "X" Then
                item.SubItems(6).Text = ""
            ElseIf item.SubItems(6).Text = "" Then
                item.SubItems(6).Text = "X"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a field value into the in-memory byte for the register. Values at or above 2^Length
    ''' are clamped to 2^Length − 1 (a 3-bit field given 9 gets 7). The byte at Address is turned
    ''' into a bit string, the Length characters starting at Offset are replaced by the value's
    ''' Length-character binary form, and the result is turned back into hex and stored. With Offset
    ''' 2, Length 3 and value 5, characters 2 to 4 become "101" and the other five keep their old
    ''' values.
    ''' </summary>
    Private Sub UpdateRegisterValue(ByVal register As stRegisterList, ByVal registerValue As Integer)
        Dim tempStr As String
        ' Only the upper bound is clamped. The power is computed as a Double, so Length 8 clamps
        ' at 255.
        If registerValue >= (2 ^ register.Length) Then
            registerValue = 2 ^ register.Length - 1
        End If
        tempStr = Hex2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(register.Address), -1)
        ' The prefix keeps characters 0 to Offset − 1 and the suffix resumes at Offset + Length,
        ' so the string keeps its length and the neighbouring fields sharing the byte are
        ' preserved.
        tempStr = tempStr.Substring(0, register.Offset) & Int2Bin(registerValue, register.Length) & tempStr.Substring(register.Offset + register.Length)
        ' Only the Buffer entry changes here; the write-back handlers follow with their
        ' i2cWriteBlockRegister call.
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(register.Address) = Bin2Hex(tempStr)
    End Sub

    ''' <summary>
    ''' Captures loop 1's phase count, sets the selected device entry's DeviceMode to "Intel" on
    ''' every load whatever the radio buttons say, and records each column's share of the list width
    ''' before enabling resize handling.
    ''' </summary>
    Private Sub ComancheChecker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        numberOfPhases = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).DeviceMode = "Intel"

        'These lines save column width percent to array - to be used while resizing from start of program
        For i = 0 To lvwChecker.Columns.Count - 1
            ' Width / Width divides in floating point, so a 150-pixel column in a 600-pixel list
            ' stores 0.25.
            columnWidthCoefficient(i) = lvwChecker.Columns(i).Width / lvwChecker.Size.Width
        Next
        ' Set last, so lvwChecker_SizeChanged scales columns only once every fraction exists.
        formLoaded = True
    End Sub


    ''' <summary>
    ''' Rescales each column to its stored share of the current list width: a share of 0.25 becomes
    ''' 200 pixels when the list grows to 800. The Single product is rounded to nearest when
    ''' assigned to the Integer Width.
    ''' </summary>
    Private Sub lvwChecker_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwChecker.SizeChanged
        If formLoaded Then
            For j = 0 To lvwChecker.Columns.Count - 1
                lvwChecker.Columns(j).Width = (columnWidthCoefficient(j) * lvwChecker.Size.Width)
            Next
        End If
    End Sub
End Class
