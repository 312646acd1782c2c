Imports System.Text
Imports System.Drawing.Imaging

Partial Public Class AcadiaR1Checker
    Inherits System.Windows.Forms.Form

#Region "IR3521/3/4/5/4/1 PMBus Rev1 OTP Checker"
    ''' <summary>
    ''' Compares each non-volatile setting of the dual-loop controller with this board's recommended
    ''' value, one helper call per register, grouped in the same order as the quoted NVM listing:
    ''' global, general, governors, SVID, SMBus, PWM, regulator, phase, then the two loop blocks.
    ''' </summary>
    Private Sub CheckIR3521541PMBUSPOL()

        '       /* global, setup, no loop association */
        '       NVM->VCPU_HIGH_RELEASE_EN   = 0x001;    //set to 1 to prevent ring below GND with OVP crowbar
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VCPU_HIGH_RELEASE_EN, 1, "Set to 1 to prevent ring below GND with OVP crowbar")
        '       NVM->VAUX_UV_EN             = 0x001;    //leave set to 1 if VAUXSENSE used
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VAUX_UV_EN, 1, "Set to 1 if VAUXSENSE is used")
        '       NVM->VCC_UV_EN              = 0x001;    //this enables UVLO in the vcc circuitry.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VCC_UV_EN, 1, "Set to 1 to enable")
        '       NVM->FIXED_OVP_THRESH       = 0x000;    //sets the FIXED_OVP_THRESH to 0 from 3 (1.93 to 2.6V)
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.FIXED_OVP_THRESH, 0, "Set to 0 for 2.6V OVP")
        '       NVM->IMON_MAX_CODE          = 0x002;    //sets the Imon 255 range from Code=3 to 2 which is 128A max.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IMON_MAX_CODE, 2, "Max IMON current is 128A")
        '       NVM->PMB_NO_CML_ON_BUS_SCAN = 0x001;    //This is to prevent setting CML flt for no response during PMbus scan.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_NO_CML_ON_BUS_SCAN, 1, "set to 1 to prevent CML FLT")
        '       NVM->COMP_PWR_DN_DISABLE    = 0x000;    //sets the comparator power down in PS3, 0 = comp power down, 1 = no power down
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.COMP_PWR_DN_DISABLE, 0, "0 = comparator pwr dwn in PS3")
        '       NVM->GLOBAL_FAULT_EN        = 0x000;    //sets the ability to setup Global faults when 1
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.GLOBAL_FAULT_EN, 0, "0 = individual loop fault")
        '       NVM->POR_SLEEP_MODE_EN      = 0x000;    //Settiong this to 1 enables sleep mode when TON_RISE = TOFF_FALL
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.POR_SLEEP_MODE_EN, 0, "Sleep mode not enabled")

        '       NVM->TELEMETRY_BW           = 1003;     //sets governors for the iout [15:13] and vout [11:10] telemetry.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.TELEMETRY_BW, 7, "Set Telemetry BW to 104Hz")

        '       NVM->SVID_PWR_IN_MAX        = 0x050;    //pmax = (80h) = 160W  2W/lsb
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_PWR_IN_MAX, 80, "50h = 160W")

        '       NVM->LOOP_1_READ_IOUT_SCALE = 0x001;    //sets READ_IOUT to be 0.25A PMBUS resolution and 00FF range.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_1_READ_IOUT_SCALE, 1, "Set to 1 for 0.25A PMBus resolution, 255A range")
        '       NVM->LOOP_2_PHASE_ACTIVE_PS1= 0x000;    //set # phases loop 2 in PS1, 0 = 1 phase
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
        '       NVM->LOOP_2_PHASE_ACTIVE_MAX= 0x000;    //set # phases loop2 1 = 1 phase
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE_ACTIVE_MAX, 0, "1 phase")
        '       NVM->LOOP_1_PHASE_ACTIVE_PS1= 0x000;    //set # phases loop 1 in PS1, 0 = 1 phase
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE_ACTIVE_PS1, 0, "1 phase in PS1")
        '       NVM->LOOP_1_PHASE_ACTIVE_MAX= 0x003;    //set # phases loop1 3= 4 phases for loop1
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE_ACTIVE_MAX, 3, "4 phases for loop1")
        '       NVM->LOOP_1_PHASE1_THRESH   = 0x000;    //set threshold for phase 1 with 1A threshold.  ie 000=0A;  002=2A
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        '       NVM->LOOP_1_PHASE2_DELTA    = 0x00a;    //set threshold delta phase 2 with 1A threshold.  ie 000=0A;  002=2A
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        '       NVM->LOOP_1_PHASE3_DELTA    = 0x00a;    //set threshold delta phase 3 with 1A threshold.  ie 000=0A;  002=2A
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE3_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        '       NVM->LOOP_1_PHASE4_DELTA    = 0x00a;    //set threshold delta phase 4 with 1A threshold.  ie 000=0A;  002=2A
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE4_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        '       NVM->LOOP_1_PHASE5_DELTA    = 0x00a;    //set threshold delta phase 5 with 1A threshold.  ie 000=0A;  002=2A
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE5_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")
        '       NVM->LOOP_1_PHASE6_DELTA    = 0x00a;    //set threshold delta phase 6 with 1A threshold.  ie 000=0A;  002=2A
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_1_PHASE6_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")


        '       NVM->LOOP_2_PHASE1_THRESH   = 0x000;    //set threshold for phase 1 with 1A threshold.  ie 000=0A;  002=2A
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE1_THRESH, 0, 4, 10, "disable or 8A to 20A add threshold")
        '       NVM->LOOP_2_PHASE2_DELTA    = 0x00a;    //set threshold delta phase 2 with 1A threshold.  ie 000=0A;  002=2A
        CheckValueOrRange(AcadiaR1RegisterList.AcadiaR1.LOOP_2_PHASE2_DELTA, 0, 4, 10, "disable or 8A to 20A add threshold")

        '       /* general */
        '       NVM->PS3_EXIT_LATENCY       = 0x000;    //set the exit latency for PS3 (delay from ENABLE high) 0 = 0ms
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PS3_EXIT_LATENCY, 0, "set to 0 for no delay")

        '       /* governors */
        '       NVM->EN_IOUT_OC_ON_CAT_FAULT= 0x000;    //only set to 1 if CATFLT is enabled and OCP sets CATFLT
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.EN_IOUT_OC_ON_CAT_FAULT, 0, "only set to 1 if CATFLT is enabled and OCP sets CATFLT")
        '       NVM->DELAY_OCP              = 0x000;    //set to zero, used for debug
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.DELAY_OCP, 0, "Always set to 0")
        '       NVM->INPUT_CURRENT_SCALE    = 0x000;    //set to 0, input current scale setting 0.? to 127 Amps
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.INPUT_CURRENT_SCALE, 0, "Set to 0, only valid with external sense")
        '       NVM->IIN_OC_WARN_ON_VRHOT_DISABLE= 0x000;    //sets to disable OC warning
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IIN_OC_WARN_ON_VRHOT_DISABLE, 0, "Always set to 0")
        '       NVM->VRHOT_MODE             = 0x000;    //sets to table, temp max, or both to set the vrhot bit.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VRHOT_MODE, 0, "0 = only TEMP MAX asserts VR_HOT")

        '       /* svid */
        '       NVM->SVID_HYSTERESIS_EN     = 0x001;     //set to 1 to enable this filter.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_HYSTERESIS_EN, 1, "Always set to 1 to enable Hysteresis")
        '       NVM->SVID_CLK_HALF_DRV_EN   = 0x000;    //normal driver current
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_CLK_HALF_DRV_EN, 0, "Always set to 0")
        '       NVM->SVID_DATA_HALF_DRV_EN  = 0x000;    //normal driver current
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_DATA_HALF_DRV_EN, 0, "Always set to 0")
        '       NVM->SVID_ALERT_HALF_DRV_EN = 0x000;    //normal driver current
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_HALF_DRV_EN, 0, "Always set to 0")
        '       NVM->D2P_SVID_PAD_OUTPUT_MODE = 0x000;    //normal driver output mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0, "Always set to 0")
        '       NVM->SVID_TIMEOUT_VALUE     = 0x006;    //60usec timeout
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_TIMEOUT_VALUE, 6, "Always set to 6")
        '       NVM->SVID_AUTO_ALERT        = 0x000;    //disable auto alert function
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_AUTO_ALERT, 0, "Always set to 0")
        ' Belongs to the SVID group; the power-state read mode must equal 1 exactly, with no range
        ' allowed, and the trailing space is part of the note text passed in.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_POWER_STATE_READ_MODE, 1, "Always set to 1 ")
        '       NVM->SVID_DISABLE_PS_IN_DVID= 0x001;    //disables PS0 during DVID
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 1, "Always set to 1, VR125_mode_nvm must = 1 also")
        '       NVM->IMVP8_MODE             = 0x000;    //SVID will use the SVID_17 register and not SVID 18 if set to 1 and imvp8_sel is set to 1.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 0, "Set to 0")

        '       /* smbus */
        '       NVM->PMB_MFR_ID             = 0x4952;   //4952h = ASCII for "I" and "R"
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_MFR_ID, &H4952, "4952h = ASCII for 'I' and 'R'")
        '       NVM->PMB_TIMEOUT_DISABLE    = 0x000;    //set to disable PMBus time out of 250ms due to SMBCLK stuck low.  0 = timeout
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_TIMEOUT_DISABLE, 0, "0 = do not disable PMBUS time out")
        '       NVM->PMB_SALERT_DISABLE     = 0x000;    //Disable the power good function of a SMALERT falling and goiing high.  0 = sampling enabled
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_SALERT_DISABLE, 0, "0= SMBALERT# is active")
        '       NVM->PMB_PEC_MODE           = 0x000;    //set to 0 for automatic mode, generate PEC on readback if is was used to send to device.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_PEC_MODE, 0, "0 = automatic mode")

        '       /* pwm */
        '       NVM->PWM_EN_ATS_LOOP_2      = 0x000;    //0 = normal tri-state PWM output.  1 = High Impedence tri-state PWM
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PWM_EN_ATS_LOOP_2, 0, "0 = normal tri-state PWM output")
        '       NVM->PWM_EN_ATS_LOOP_1      = 0x000;    //0 = normal tri-state PWM output.  1 = High Impedence tri-state PWM
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PWM_EN_ATS_LOOP_1, 0, "0 = normal tri-state PWM output")
        '       NVM->D2P_PWM_EN_TRI_STATE_BOOST_MOD8= 0x001;    //1 = enable tri-state boost mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD8, 1, "Set to 1 to enable tri-state boost")
        '       NVM->D2P_PWM_EN_TRI_STATE_BOOST_MOD7= 0x001;    //1 = enable tri-state boost mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD7, 1, "Set to 1 to enable tri-state boost")
        '       NVM->D2P_PWM_EN_TRI_STATE_BOOST_MOD6= 0x001;    //1 = enable tri-state boost mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD6, 1, "Set to 1 to enable tri-state boost")
        '       NVM->D2P_PWM_EN_TRI_STATE_BOOST_MOD5= 0x001;    //1 = enable tri-state boost mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD5, 1, "Set to 1 to enable tri-state boost")
        '       NVM->D2P_PWM_EN_TRI_STATE_BOOST_MOD14=0x001;    //1 = enable tri-state boost mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_EN_TRI_STATE_BOOST_MOD14, 1, "Set to 1 to enable tri-state boost")
        '       NVM->D2P_PWM_TRI_STATE_1SHOT_DEL     = 0x000;    //000 = Tdly = 10ns, 001 = 20, 010 = 30ns
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_PWM_TRI_STATE_1SHOT_DEL, 0, "Set to 0 for 10nS ")

        '       /* regulator */
        '       NVM->D2A_SWCAP_REG_FREQ_SEL = 0x001;    //set to 1 for 48Mhz regulator
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2A_SWCAP_REG_FREQ_SEL, 1, "1= 48MHz regulator")

        '       /* phase */
        '       NVM->DISABLE_OUTPUT         = 0x000;   //This field allows to disable the outputs.  0 means both loops are operational.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.DISABLE_OUTPUT, 0, "loop2 and 1 are operational")
        '       NVM->EN_DELAY_MODE          = 0x001;   //sets the delay pointing at NVM->EN_DELAY_TIME for loop2 to be enabled from common enable.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.EN_DELAY_MODE, 1, "loop2 enabled from common enable")
        '       NVM->EN_DELAY_TIME          = 0x000;   //3 bits to program delay between phase enable for loops.  000=0ms, 001=1ms.....
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.EN_DELAY_TIME, 0, "no delay")
        '       NVM->VAUX_UV_HTH            = 0x090;   //sets VAUX UVLO start voltage of 4.5V
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VAUX_UV_HTH, &H90, "4.5V start")
        '       NVM->VAUX_UV_LTH            = 0x080;   //sets VAUX UVLO stop voltage of 4.0V
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.VAUX_UV_LTH, &H80, "4.0V stop")
        '       NVM->D2P_SVID_ALL_LVT_THRESH= 0x001;   //VR12_mode was 0 select TTL thresholds, but being set to 125 mode thresholds
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_SVID_ALL_LVT_THRESH, 1, "Set to LVT level")
        '       NVM->ENABLE_POC_FLAG        = 0x001;   //only set to 0 if the per phase OC flag is to not be propagated to IMON/SMBALERT
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.ENABLE_POC_FLAG, 1, "Enable phase overcurrent flag")
        '       NVM->D2P_VRHOT_LVT_THRESH   = 0x000;   //VR12_mode was 0 select TTL thresholds, but being set to 125 mode thresholds
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_VRHOT_LVT_THRESH, 0, "Set to TTL")
        '       NVM->D2P_VRRDY_LVT_THRESH   = 0x000;   //VR12_mode was 0 select TTL thresholds, but being set to 125 mode thresholds
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_VRRDY_LVT_THRESH, 0, "Set to TTL")
        '       NVM->D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH = 0x001; //set LVT levels
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_IMON_SMB_ALERT_CATFLT_LVT_THRESH, 1, "Set to LVT level")
        '       NVM->D2P_ENABLE_LVT_THRESH  = 0x001;   //set imvp9 mode for ENABLE
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.D2P_ENABLE_LVT_THRESH, 1, "Set to LVT level")
        '       NVM->FAULT_PIN_POLARITY     = 0x000;   //When Faults are asserted on the FAULT pin it will be active LOW, not setting 0.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.FAULT_PIN_POLARITY, 0, "set to 0 for active hignh")
        '       NVM->I2C_USE_ADDR_OFFSET    = 0x001;   //I2C address needs to be corrected with NVM_I2C_SLAVE_ADDR_BASE + (8/16)
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.I2C_USE_ADDR_OFFSET, 1, "Set to 1 to enable offset")
        '       NVM->I2C_ADD_DOUT_HOLD      = 0x000;   //set to a value of 1 increases to DOUT hold time to 70nsec from 30nsec. Set to 0 for 30ns
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.I2C_ADD_DOUT_HOLD, 0, "set to 0")
        '       NVM->I2C_ADD_DIN_HOLD       = 0x001;   //if this is set to 1 then increases the DIN hold time to 70nsec from 30nsec.  Set to 0 for 30nsec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.I2C_ADD_DIN_HOLD, 1, "Set to 1 for additional hold time")
        '       NVM->PACKAGE_CONFIG         = 0x140 + 0x004 + 0x001 = 331; //Sets this for 34 pin or 44 pin package and VAUX, TSEN2, PROG1, ID pins enabled.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PACKAGE_CONFIG, 261, "VAUX, TSEN2, PROG, ID, IMON, SMBALERT")
        '       NVM->PI_CAL_CORRECT_EN      = 0x000;   //Set to 1 to enable the PI cal offset for internal calc of iout using setting 1 (cfg_I2C_info[2]).
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PI_CAL_CORRECT_EN, 0, "Set to 0 with internal calculation")
        '       NVM->IIN_GAIN_ADJ           = 0x001;  //set to gain of 10, this is a binary value 1 = 10, 0 = 20
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IIN_GAIN_ADJ, 1, "set to gain of 10")
        '       NVM->PI_IIN_OUTPUT_AMP_GAIN = 0x000;  //Set to 0 for externally sensed IMON, Set to 1 for internal calc of Imon.  PI_CAL_CORRECT_EN also needs
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PI_IIN_OUTPUT_AMP_GAIN, 0, "Set to 0 with internal calculation")
        '       NVM->IIN_CONFIG_SELECT      = 0x002;  //This selects the IMON ADC input.  Set to 2 (binary 2 = 10) for internal calculation.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.IIN_CONFIG_SELECT, 2, "Use internal calculation")
        '       NVM->BCC_TIME               = 0x000;  //Sets Body Brake time for SVID for VR11 and VR10 mode only.  Not used for Traveler or Voyager PS.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.BCC_TIME, 0, "Set to 0 for Traveler and Voyager PS")

        '       /* loop */
        '       NVM->L0_RELATIVE_OVP_THRESH_EN = 0x001;     //enable relative threshold
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
        '       NVM->L0_RELATIVE_OVP_THRESH  = 0x007;       //set threshold to 400mV
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")
        '       NVM->L0_RELATIVE_UVP_THRESH_EN = 0x001;     //enable relative threshold
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
        '       NVM->L0_RELATIVE_UVP_THRESH  = 0x007;       //set threshold to 400mV
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")
        '       NVM->L0_SVID_SLEW_RATE_SLOW_DFLT = 0x001;   //Set to 10mV/usec for VR13 mode.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_SLEW_RATE_SLOW_DFLT, 1, "Set to 1 for VR13 MODE")
        '       NVM->L0_TSEN_FAULT_SHUTDOWN = 0x001;        //Shutdown output with TOUT pin high
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
        '       NVM->L0_TSEN_FAULT_EN       = 0x001;        //Report TOUT high on STATUS_MFR_SPECIFIC [1]
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")
        '       NVM->L0_KP                  = 0x022;        //kp = 26dec to 1/2 of px
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KP, 30, 39, "Range of usual P setting")
        '       NVM->L0_KI                  = 0x019;        //ki = 25dec
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KI, 25, 40, "Range of usual I setting")
        '       NVM->L0_KD                  = 0x04c;        //kd = 76dec to 1/4 of px
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KD, 38, 50, "Range of usual D setting")
        '       NVM->L0_KPOLE1              = 0x00c;        //kpole = 12dec
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KPOLE1, 5, 10, "Range of usual kpole 1 setting")
        '       NVM->L0_KPOLE2              = 0x00e;        //kpole2 = 14dec
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_KPOLE2, 6, 11, "Range of usual kpole 2 setting")
        '       NVM->L0_TC_OFFSET           = 0x000;        //For DCR sense disable
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TC_OFFSET, 0, "Set to 0 with RDSON sense")
        '       NVM->L0_DIODE_EMU_X2        = 0x000;        //X2 should always be 0
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DIODE_EMU_X2, 0, "Always = 0")
        '       NVM->L0_DIODE_EMU_PW        = 0x003;        //set to 3 for good ripple in DE
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")
        '       NVM->L0_DIODE_EMU_THRESH    = 0x002;        
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_DIODE_EMU_THRESH, 1, 4, "Usual range ")
        '       NVM->L0_DE_OFF_TIME_ADJ     = 0x008;        //Set off time adjust to 80ns
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")
        '       NVM->L0_ICC_MAX             = 0x064;        //sets the max current 100A.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ICC_MAX, 100, "ICCMAX = 100A ")
        '       NVM->L0_DCR_SENSE           = 0x000;        //selects DCR or RDSON sense. 0 = RDSON sense.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DCR_SENSE, 0, "set to 0 for RDSON sense")
        '       NVM->L0_SEL_SVID_OR_PMBUS   = 0x001;        //disable SVID mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SEL_SVID_OR_PMBUS, 1, "Set to 1 to disable SVID mode")
        '       NVM->L0_LE_TH               = 0x00a;        //normal trhreshold is 10
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_LE_TH, 9, 11, "normal range ")
        '       NVM->L0_HSPB_EXIT_LATENCY   = 0x00f;        //set to 15.  HSPB can exit at any time.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
        '       NVM->L0_REDUCE_DVID_SPEED   = 0x000;        //Only activates when set to 1.  1 = half speed.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
        '       NVM->L0_SVID_SLEW_RATE_SLOW = 0x001;        //slew rate is 10mV/usec default to this automatically in PS.  Only when PMB_CLR is issued.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")
        '       NVM->L0_HSPB_ENTER_LATENCY  = 0x000;        //set to 0 which means the HSPB can enter at any time.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")
        '       NVM->L0_AUTO_PS_MODE        = 0x000;        //set to 0 which prevents **_PS_REQ from being set and decided by the ADC but rather ambigious state.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_AUTO_PS_MODE, 0, "do not enable auto PS")
        '       NVM->L0_PS_OVERRIDE         = 0x000;        //1 is set to override the ADC state code request.  0 is set to not override it.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PS_OVERRIDE, 0, "do not overide PS")
        '       NVM->L0_PS_OVERRIDE_VAL     = 0x000;        //sets the state 000 = PS0....011 = PS3.  This overrides the SVID setting for power states.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PS_OVERRIDE_VAL, 0, "set overide PS to 0")
        '       NVM->L0_FC_P                = 0x001;        //For No LL this only gets used for ATA.  ATA needs for the loop1 to be set to 1.  For LL this is set to 0.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_FC_P, 0, "disable with no LL")
        '       NVM->L0_HSPB_THRESH         = 0x000;        //set the threshold for HSPB operation.  In this example 0 means it's disabled
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_THRESH, 2, "2A threshold")
        '       NVM->L0_HSPB_ERR_TH         = 0x001;        //maximize HSPB effectiveness
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_ERR_TH, 1, "maximize HSPBAL effectiveness")
        '       NVM->L0_HSPB_FREQ_TH        = 0x001;        //maximize HSPB effectiveness
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_HSPB_FREQ_TH, 1, "maximize HSPBAL effectiveness")
        '       NVM->L0_C_COMP_OVP_EN       = 0x001;        //1 means comparator is enabled, 0 is disabled.  If on power down sequencing to turn off comp early like ACTIVE_MODE has to be turned off to disable comps
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_C_COMP_OVP_EN, 1, "Enable comparator")
        '       NVM->L0_C_COMP_UVP_EN       = 0x001;        //1 means comparator is enabled, 0 is disabled.  If on power down sequencing to turn off comp early like ACTIVE_MODE has to be turned off to disable comps
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_C_COMP_UVP_EN, 1, "Enable comparator")
        '       NVM->L0_EN_OVP_ON_DISABLE   = 0x001;        //OVP will be enabled even if PS = DISABLE during shutdown.  This active when common ENABLE pin is low.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
        '       NVM->L0_LSPB_EN             = 0x001;        //enables and disables the LSPB operation when PWM is low and in DE mode.  Set to 1.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_LSPB_EN, 1, "Enable LSPBAL")
        '       NVM->L0_MIN_PULSE_WIDTH     = 0x003;        //Sets the min pulse wdith at 30nsec.  0=15nsec, 1 = 20, 2 = 25, 3 = 30...
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")
        '       NVM->L0_V_LIFT              = 0x000;        //For No LL this is set to 0 full range.  For LL this is set to the used range.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_V_LIFT, 0, 11, "Normal Range")
        '       NVM->L0_DB_DURATION         = 0x001;        //set duration of DBrake pulse.  set to 000 for 20nsec. 
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_DB_DURATION, 0, 5, "Normal Range")
        '       NVM->L0_LOADLINE_BW         = 0x00f;        //sets the governor for the LL loop and VCC loop.  generally this doesn't vary.  ref Table 3.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_LOADLINE_BW, 7, 14, "Normal range")
        '       NVM->L0_FORCE_OFF_TIME      = 0x000;        //This makes the off time fixed at the Min_OFF_TIME perdiod.  1 isset for on,000 = disable
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_FORCE_OFF_TIME, 0, "Do not force off time")
        '       NVM->L0_FC_SLOPE_TH         = 0x001;        //this is a smaple threshold to only speed up the slope for large current transients, set to 3 for 128A/usec with DCR sense
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_FC_SLOPE_TH, 1, "Set to min slope")
        '       NVM->L0_INDUCTANCE_RECIPROCAL= 0x061;       //This value changes based on the 1/ind slope of inductor value used. use Ref table5 or spreadsheet
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")
        '       NVM->L0_PHASE_CURRENT_LIMIT = 0x0a0;        //set the threshold for phase duty limit detection
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PHASE_CURRENT_LIMIT, 160, "80A phase limit")
        '       NVM->L0_PSI_OC_EN           = 0x000;        //1 will exclude phase 1 from a phase fault, normally started up
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PSI_OC_EN, 0, "Start all phase, no OCP fault")
        '       NVM->L0_PSI_OC_LIMIT        = 0x00f;        //set to 15, 2A/lsb.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PSI_OC_LIMIT, 15, "30A PS1 limit")
        '       NVM->L0_TEMPERATURE_OFFSET  = 0x000;        //set to match TSEN pin (15h) to temp in P0 within the range -32 to +31C
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_TEMPERATURE_OFFSET, 0, "no offset")
        '       NVM->L0_VMAX_VALUE          = 0x00f;        //set to max of 2.55V.  This sets the maximum value of the VID code. 
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_VMAX_VALUE, 15, "2.55V max")
        '       NVM->L0_DUTYC_NOM           = 0x000;        //This biases RCOMP.  Set this to 0 unless instructed to change.  This changes duty cycle of PWM. 
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DUTYC_NOM, 0, "no adjustment")
        '       NVM->L0_ISNS_D_GAIN         = 0x000;        //set to 0 to not adjust the DCR temperature effect. 
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISNS_D_GAIN, 0, "no adjustment")
        '       NVM->L0_PI_FAULT_EN         = 0x001;        //1 enables CAT_FLT which TSENFLT, VAUXFLT, PHASEOC... for a single phase.  This actually disables the CAT FLT function.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PI_FAULT_EN, 1, "enable phase fault")
        '       NVM->L0_INDUCTOR_NI_THRESH      = 0x018;        //This is a threshold that supresses noise and sets offset if 24.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")
        '       NVM->L0_VAUX_B1             = 0x000;        //adjust offset, not needed normally
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_VAUX_B1, 0, "no adjustment")
        '       NVM->L0_ISNS_VAUX_GAIN1     = 0x000;        //gain adjustment, not needed normally
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISNS_VAUX_GAIN1, 0, "no adjustment")
        '       NVM->L0_VAUX_B2             = 0x000;        //offset adjustment, not needed normall
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_VAUX_B2, 0, "no adjustment")
        '       NVM->L0_ISNS_VAUX_GAIN2     = 0x000;        //gain adjustment, not needed normall
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISNS_VAUX_GAIN2, 0, "no adjustment")
        '       NVM->L0_BBRK_FREQ_TH        = 0x003;        //469KHz threshold for active mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_BBRK_FREQ_TH, 3, "469KHz")
        '       NVM->L0_ISYN_P              = 0x006;        //normal setting
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISYN_P, 6, "normal setting")
        '       NVM->L0_ISYN_IG_WINDOW      = 0x000;        //set to normal 0
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISYN_IG_WINDOW, 0, "normal setting")
        '       NVM->L0_ISYN_I              = 0x001;        //normal set to 1
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_ISYN_I, 1, "normal setting")
        '       NVM->L0_IOUT_CALC_METHOD    = 0x000;        //set to 0 for measured except at short off time, or 1 for calculated at all times
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_IOUT_CALC_METHOD, 0, "measured except short off times")
        '       NVM->L0_PWM_NEG_DLY         = 0x000;        //set to 0 for 10nsec fall delay of PWM
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PWM_NEG_DLY, 0, "10nS falling edge delay")
        '       NVM->L0_DR_BLADE_MODE       = 0x000;        //set to 1 for DR_BLADE PS or to 0 to disable
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")
        '       NVM->L0_PWM_POS_DLY         = 0x002;        //set to 00 for no delay, set to 02 to delay rising edge of PWM for 40nsec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_PWM_POS_DLY, 2, "set to 40nS delay")
        '       NVM->L0_CMD_OPERATION       = 0x080;    //power up in on state
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OPERATION, 128, "output on with operation command")
        '       NVM->L0_CMD_ON_OFF_CONFIG   = 0x016;    //soft stop enabled with shutdown enabled low
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")
        '       NVM->L0_CMD_VOUT_MODE       = 0x018;    //this sets the exponent of -8, and 3.95mV LSB
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        '       NVM->L0_CMD_VOUT_COMMAND    = 0x133;    //set to 1.2V if PMBUS mode selected
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_COMMAND, &H133, "1.2V if in PMBUS mode")
        '       NVM->L0_CMD_VOUT_TRIM       = 0x000;    //Target of 0
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_TRIM, 0, "0 = no trim")
        '       NVM->L0_CMD_VOUT_MAX        = 0x280;    //Target of 640, 2.5V.  VOUT_MAX is absolute max value allowed and LIMITS all VOUT commands 
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MAX, 640, "Set to 2.5V")
        '       NVM->CMD_VOUT_MARGIN_HIGH   = 0x000;    //Target of 0mV of margin high from VOUT_COMMAND
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MARGIN_HIGH, 0, "Set to 0")
        '       NVM->CMD_VOUT_MARGIN_LOW    = 0x000;    //Target of 0mV of margin low from VOUT_COMMAND
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_MARGIN_LOW, 0, "Set to 0")
        '       NVM->CMD_VOUT_TRANSITION_RATE= 0xe808;    //sets up the slew rate characteristics if in PMBUS mode. Below for 10mV/usec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")
        '       NVM->L0_CMD_VOUT_DROOP      = 0x000;        //Target of 0mOhm or 0mV/A.  This is used for load line adjustment.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_DROOP, 0, "0mOhm LL")
        '       NVM->L0_CMD_FREQUENCY_SWITCH = 0x02BC;      //sets this at 700KHz using KHz as LSB.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        '       NVM->L0_CMD_VIN_ON          = 0xf004;        //turn on at 9V target, 9.9V max.  0.1V lsb
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        '       NVM->L0_CMD_VIN_OFF         = 0xf002;        //turn off at 8.5V target, 8.4V max.  0.1V lsb
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_OFF, &HF022, &HF026, "normal turn off is 8.5V to 9.5V")
        '       NVM->L0_CMD_VOUT_OV_FAULT_RESPONSE = 0x080;      //output will shut down with OV voltage condition 
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        '       NVM->L0_CMD_VOUT_UV_FAULT_RESPONSE = 0x080;      //output will shut down with UV voltage condition 
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        '       NVM->L0_CMD_IOUT_OC_FAULT_LIMIT= 0x838;         //Set at 1800 for 144A //sets = 150% of Icc_max
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_IOUT_OC_FAULT_LIMIT, 2103, 2108, "110% to 120% of ICCMAX")
        '       NVM->L0_CMD_IOUT_OC_FAULT_RESPONSE = 0x0c0;     //sets the output to shut down via soft stop and 0 retries.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        '       NVM->L0_CMD_OT_FAULT_LIMIT  = 0x07d;        //sets the over temp fault value.  125C
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OT_FAULT_LIMIT, &H7D, "125C Over Temp shut down")
        '       NVM->L0_CMD_OT_FAULT_RESPONSE = 0x080;      //set the response with OT to shut down.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        '       NVM->L0_CMD_OT_WARN_LIMIT   = 0x064;        //set the over temp warn value.  100C
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_OT_WARN_LIMIT, &H64, "100C VR_HOT flag")
        '       NVM->L0_CMD_VIN_OV_FAULT_LIMIT= 0xe0fc;     //sets the max input voltage OV limit. 14.7V
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        '       NVM->L0_CMD_VIN_OV_FAULT_RESPONSE= 0x0c0;       //output will shut down with input OV voltage condition
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        '       NVM->L0_CMD_TON_DELAY       = 0xf800;       //set to 0msec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_TON_DELAY, 63488, "Set to 0msec")
        '       NVM->L0_CMD_TON_RISE        = 0xF004;       //set to 1msec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_TON_RISE, 61444, "Set to 1msec rise time")
        '       NVM->L0_CMD_TON_MAX_FAULT_LIMIT = 0xF008; 
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_TON_MAX_FAULT_LIMIT, 61448, "set to 2msec")
        '       NVM->L0_CMD_TON_MAX_FAULT_RESPONSE = 0xc0;      //shut down with this fault
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_TON_MAX_FAULT_RESPONSE, 128, "Shut down with TON MAX FAULT limit")
        '       NVM->L0_CMD_TOFF_DELAY      = 0xf800;       //set to 0msec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_TOFF_DELAY, 63488, "0msec delay")
        '       NVM->L0_CMD_TOFF_FALL       = 0xF004;       //set to 1msec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L0_CMD_TOFF_FALL, 61444, "Set to 1msec fall time")

        '       NVM->L1_RELATIVE_OVP_THRESH_EN = 0x001;     //enable relative threshold
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_OVP_THRESH_EN, 1, "enable relative threshold")
        '       NVM->L1_RELATIVE_OVP_THRESH  = 0x007;       //set threshold to 400mV
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_OVP_THRESH, 7, "set threshold to 400mV")
        '       NVM->L1_RELATIVE_UVP_THRESH_EN = 0x001;     //enable relative threshold
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_UVP_THRESH_EN, 1, "enable relative threshold")
        '       NVM->L1_RELATIVE_UVP_THRESH  = 0x007;       //set threshold to 400mV
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_RELATIVE_UVP_THRESH, 7, "set threshold to 400mV")
        '       NVM->L1_TSEN_FAULT_SHUTDOWN = 0x001;        //Shutdown output with TOUT pin high
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_TSEN_FAULT_SHUTDOWN, 1, "Shutdown output with TOUT pin high")
        '       NVM->L1_TSEN_FAULT_EN       = 0x001;        //Report TOUT high on STATUS_MFR_SPECIFIC [1]
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_TSEN_FAULT_EN, 1, "Report TOUT high on STATUS_MFR_SPECIFIC [1]")
        '       NVM->L1_KP                  = 0x01a;        //kp = 26dec to 1/2 of px
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_KP, 26, 39, "Range of usual P setting")
        '       NVM->L1_KI                  = 0x019;        //ki = 25dec
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_KI, 25, 40, "Range of usual I setting")
        '       NVM->L1_KD                  = 0x026;        //kd = 38dec to 1/4 of px
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_KD, 38, 53, "Range of usual D setting")
        '       NVM->L1_KPOLE1              = 0x002;        //kpole = 2dec
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_KPOLE1, 2, 5, "Range of usual kpole 1 setting")
        '       NVM->L1_KPOLE2              = 0x002;        //kpole2 = 2dec
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_KPOLE2, 2, 6, "Range of usual kpole 2 setting")
        '       NVM->L1_TC_OFFSET           = 0x000;        //Set to 0 for DCR sense, increase to 7 to add 2.5dB for RDSON sense
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_TC_OFFSET, 0, "Set to 0 with RDSON sense")
        '       NVM->L1_DIODE_EMU_X2        = 0x000;        //X2 should always be 0
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DIODE_EMU_X2, 0, "Always = 0")
        '       NVM->L1_DIODE_EMU_PW        = 0x003;        //set to 3 for good ripple in DE
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DIODE_EMU_PW, 3, "Set to 3 for good ripple in DE")
        '       NVM->L1_DIODE_EMU_THRESH    = 0x002;    
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_DIODE_EMU_THRESH, 1, 4, "Usual range ")
        '       NVM->L1_DE_OFF_TIME_ADJ     = 0x008;        //Set off time adjust to 80ns
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DE_OFF_TIME_ADJ, 8, "Set to 8 to adjust for tri-state RC")
        '       NVM->L1_ICC_MAX             = 0x01e;        //sets the max current 30A.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ICC_MAX, 32, "ICCMAX = 32A for loop2")
        '       NVM->L1_DCR_SENSE           = 0x000;        //selects DCR or RDSON sense. 0 = RDSON sense.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DCR_SENSE, 0, "set to 0 for RDSON sense")
        '       NVM->L1_SEL_SVID_OR_PMBUS   = 0x001;        //disable SVID mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SEL_SVID_OR_PMBUS, 1, "Set to 1 to disable SVID mode")
        '       NVM->L1_LE_TH               = 0x00a;        //normal trhreshold is 10
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_LE_TH, 9, 11, "normal range ")
        '       NVM->L1_DVID_BODY_BRAKE_DELAY = 0x003;      //sets the delay of about 50us before the BBRK turns on at iniro of DVID
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DVID_BODY_BRAKE_DELAY, 3, "do not want BBrake at end of DVID")
        '       NVM->L1_DVID_DELAY          = 0x000;        //reserve this so don't change by default
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DVID_DELAY, 0, "Always set to 0")
        '       NVM->L1_SVID_VOUT_MAX       = 0x0fb;        //This is what VOUT MAX will go to if it is FB on ENABLED in VR13 mode.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_VOUT_MAX, &HFB, "Will default to FB on enable low")
        '       NVM->L1_SVID_SLEW_RATE_FAST = 0x000;        //set for 30mV/usec SR in SVID mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_SLEW_RATE_FAST, 0, "set rate to 10mV/usec")
        '       NVM->L1_SVID_FINE_OFFSET    = 0x000;        //set this so no fine offset by default
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_FINE_OFFSET, 0, "Set to 0")
        '       NVM->L1_SVID_VOUT_OFFSET    = 0x000;        //as default set to 0 VOUT_OFFET ro auto adjust.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_VOUT_OFFSET, 0, "Set to 0, will default to 0 with enable low")
        '       NVM->L1_HSPB_EXIT_LATENCY   = 0x00f;        //set to 15.  HSPB can exit at any time.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_HSPB_EXIT_LATENCY, 15, "maintain HSPBAL for max time")
        '       NVM->L1_REDUCE_DVID_SPEED   = 0x000;        //Only activates when set to 1.  1 = half speed DVID.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_REDUCE_DVID_SPEED, 0, "do not alter DVID speed")
        '       NVM->L1_SVID_SLEW_RATE_SLOW = 0x001;        //slew rate is 10mV/usec default to this automatically in PS.  Only when PMB_CLR is issued.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_SVID_SLEW_RATE_SLOW, 1, "set to 1, will default to 1 with enable low")
        '       NVM->L1_HSPB_ENTER_LATENCY  = 0x000;        //set to 0 which means the HSPB can enter at any time.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_HSPB_ENTER_LATENCY, 0, "enter HSPBAL as soon as possible")
        '       NVM->L1_AUTO_PS_MODE        = 0x000;        //set to 0 which prevents **_PS_REQ from being set and decided by the ADC but rather ambigious state.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_AUTO_PS_MODE, 0, "do not enable auto PS")
        '       NVM->L1_PS_OVERRIDE         = 0x000;        //1 is set to override the ADC state code request.  0 is set to not override it.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PS_OVERRIDE, 0, "do not overide PS")
        '       NVM->L1_PS_OVERRIDE_VAL     = 0x000;        //sets the state 000 = PS0....011 = PS3.  This overrides the SVID setting for power states.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PS_OVERRIDE_VAL, 0, "set overide PS to 0")
        '       NVM->L1_FC_D                = 0x006;        //set to 6 for a normal threshold to start the frequency control
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_FC_D, 4, 10, "normal range")
        '       NVM->L1_FC_HTH              = 0x00c;        //This is set to 12 whihc is the min frequency
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_FC_HTH, 10, 14, "normal range")
        '       NVM->L1_FC_SHAPE            = 0x004;        //For No LL this sets the DROOP % from 0 to 12.5% in 3.125% increments.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_FC_SHAPE, 3, 5, "normal range")
        '       NVM->L1_FC_P                = 0x000;        //For No LL this only gets used for ATA.  ATA needs for the loop1 to be set to 1.  For LL this is set to 0.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_FC_P, 0, "ATA should be disabled for no LL")
        '       NVM->L1_HSPB_THRESH         = 0x01F;        //set the threshold for HSPB operation vs. load, in this case disabled with above
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_HSPB_THRESH, 31, "disable HSBPAL with 1 phase")
        '       NVM->L1_C_COMP_OVP_EN       = 0x001;        //1 means comparator is enabled, 0 is disabled.  If on power down sequencing to turn off comp early like ACTIVE_MODE has to be turned off to disable comps
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_C_COMP_OVP_EN, 1, "Enable comparator")
        '       NVM->L1_C_COMP_UVP_EN       = 0x001;        //1 means comparator is enabled, 0 is disabled.  If on power down sequencing to turn off comp early like ACTIVE_MODE has to be turned off to disable comps
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_C_COMP_UVP_EN, 1, "Enable comparator")
        '       NVM->L1_EN_OVP_ON_DISABLE   = 0x001;        //OVP will be enabled even if PS = DISABLE during shutdown.  This active when common ENABLE pin is low.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_EN_OVP_ON_DISABLE, 1, "Enable OVP with ENABLE pin low")
        '       NVM->L1_LSPB_EN             = 0x001;        //enables and disables the LSPB operation when PWM is low and in DE mode.  Set to 1.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_LSPB_EN, 1, "Enable LSPBAL")
        '       NVM->L1_MIN_PULSE_WIDTH     = 0x003;        //Sets the min pulse wdith at 30nsec.  0=15nsec, 1 = 20, 2 = 25, 3 = 30...
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_MIN_PULSE_WIDTH, 3, "set min PW to 30nS")
        '       NVM->L1_V_LIFT              = 0x000;        //For No LL this is set to 0 full range.  For LL this is set to the used range.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_V_LIFT, 0, "no load line")
        '       NVM->L1_LOADLINE_BW         = 0x00f;        //sets the governor for the LL loop and VCC loop.  generally this doesn't vary.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_LOADLINE_BW, 7, 14, "Normal range")
        '       NVM->L1_FORCE_OFF_TIME      = 0x000;        //This makes the off time fixed at the Min_OFF_TIME perdiod.  1 is set for on,0 = disable
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_FORCE_OFF_TIME, 0, "Do not force off time")
        '       NVM->L1_FC_SLOPE_TH         = 0x001;        //this is a smaple threshold to only speed up the slope for large current transients, set to 3 for 128A/usec with DCR sense
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_FC_SLOPE_TH, 1, "Set to min slope")
        '       NVM->L1_INDUCTANCE_RECIPROCAL= 0x061;       //This value changes based on the 1/ind slope of inductor value used. use Ref table5 or spreadsheet
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_INDUCTANCE_RECIPROCAL, 97, 152, "normal range")
        '       NVM->L1_PHASE_CURRENT_LIMIT = 0x080;        //set the threshold for phase duty limit detection
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PHASE_CURRENT_LIMIT, 128, "80A phase limit")
        '       NVM->L1_PSI_OC_EN           = 0x000;        //1 will exclude phase 1 from a phase fault, normally started up
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PSI_OC_EN, 0, "Start all phase, no OCP fault")
        '       NVM->L1_PSI_OC_LIMIT        = 0x00f;        //set to 15, 2A/lsb.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PSI_OC_LIMIT, 15, "30A PS1 limit")
        '       NVM->L1_TEMPERATURE_OFFSET  = 0x000;        //set to match TSEN pin (15h) to temp in P0 within the range -32 to +31C
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_TEMPERATURE_OFFSET, 0, "no offset")
        '       NVM->L1_VMAX_VALUE          = 0x00f;        //set to max of 2.55V.  This sets the maximum value of the VID code.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_VMAX_VALUE, 15, "2.55V max")
        '       NVM->L1_DUTYC_NOM           = 0x000;        //This biases RCOMP.  Set this to 0 unless instructed to change.  This changes duty cycle of PWM.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DUTYC_NOM, 0, "no adjustment")
        '       NVM->L1_ISNS_D_GAIN         = 0x000;        //set to 0 to not adjust the DCR temperature effect.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISNS_D_GAIN, 0, "no adjustment")
        '       NVM->L1_PI_FAULT_EN         = 0x001;        //1 enables CAT_FLT which TSENFLT, VAUXFLT, PHASEOC... for a single phase.  This actually disables the CAT FLT function.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PI_FAULT_EN, 1, "enable phase fault")
        '       NVM->L1_INDUCTOR_NI_THRESH  = 0x018;        //This is a threshold that supresses noise and sets offset if 24.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_INDUCTOR_NI_THRESH, 20, 28, "normally 5A to 7A")
        '       NVM->L1_VAUX_B1             = 0x000;        //adjust offset, not needed normally
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_VAUX_B1, 0, "no adjustment")
        '       NVM->L1_ISNS_VAUX_GAIN1     = 0x000;        //gain adjustment, not needed normally
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISNS_VAUX_GAIN1, 0, "no adjustment")
        '       NVM->L1_VAUX_B2             = 0x000;        //offset adjustment, not needed normall
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_VAUX_B2, 0, "no adjustment")
        '       NVM->L1_ISNS_VAUX_GAIN2     = 0x000;        //gain adjustment, not needed normall
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISNS_VAUX_GAIN2, 0, "no adjustment")
        '       NVM->L1_BBRK_FREQ_TH        = 0x003;        //469KHz threshold for active mode
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_BBRK_FREQ_TH, 3, "469KHz")
        '       NVM->L1_ISYN_P              = 0x006;        //normal setting
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISYN_P, 6, "normal setting")
        '       NVM->L1_ISYN_IG_WINDOW      = 0x000;        //set to normal 0
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISYN_IG_WINDOW, 0, "normal setting")
        '       NVM->L1_ISYN_I              = 0x001;        //normal set to 1
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_ISYN_I, 1, "normal setting")
        '       NVM->L1_IOUT_CALC_METHOD    = 0x000;        //set to 0 for measured except at short off time, or 1 for calculated at all times
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_IOUT_CALC_METHOD, 0, "measured except short off times")
        '       NVM->L1_PWM_NEG_DLY         = 0x000;        //set to 0 for 10nsec fall delay of PWM
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PWM_NEG_DLY, 0, "10nS falling edge delay")
        '       NVM->L1_DR_BLADE_MODE       = 0x000;        //set to 1 for DR_BLADE PS or to 0 to disable
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_DR_BLADE_MODE, 0, "only set to 1 with DR_BLADE PS")
        '       NVM->L1_PWM_POS_DLY         = 0x002;        //set to 00 for no delay, set to 02 to delay rising edge of PWM for 40nsec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_PWM_POS_DLY, 2, "set to 40nS delay")
        '       NVM->L1_CMD_OPERATION       = 0x080;    //power up in on state
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OPERATION, 128, "output on with operation command")
        '       NVM->L1_CMD_ON_OFF_CONFIG   = 0x016;    //soft stop enabled with shutdown enabled low
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_ON_OFF_CONFIG, 22, "Soft stop enabled")
        '       NVM->L1_CMD_VOUT_MODE       = 0x018;    //this sets the exponent of -8, and 3.95mV LSB
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_MODE, 24, "-8 exp, 3.95mV LSB")
        '       NVM->L1_CMD_VOUT_COMMAND    = 0x280;    //Target of 1.00, 1.0V targer for fixed vour mode)
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_COMMAND, &H280, "set VOUT = 2.5V")
        '       NVM->L1_CMD_VOUT_TRIM       = 0x000;    //Target of 0
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_TRIM, 0, "0 = no trim")
        '       NVM->L1_CMD_VOUT_MAX        = 0x29a;    //Target of 666, 2.6V.  VOUT_MAX is absolute max value allowed and LIMITS all VOUT commands
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_MAX, 666, "Set to 2.6V")
        '       NVM->CMD_VOUT_MARGIN_HIGH   = 0x28d;    //Target of 640, 2.55V.  Sets up the max voltageset in VOUT_MARGIN_HIGH
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_MARGIN_HIGH, 653, "Set to 2.55V")
        '       NVM->CMD_VOUT_MARGIN_LOW    = 0x273;    //Target of 640, 2.45V.  Sets up the max voltageset in VOUT_MARGIN_LOW i.e. for UVP assertions
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_MARGIN_LOW, 627, "Set to 2.45V")
        '       NVM->CMD_VOUT_TRANSITION_RATE= 0xe808;    //sets up the slew rate characteristics if in PMBUS mode. Below for 10mV/usec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_TRANSITION_RATE, 59400, "only applies to PMBUS mode")
        '       NVM->L1_CMD_VOUT_DROOP      = 0x0000;       //Target of 0m.  This is used for load line adjustment.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_DROOP, 0, "0m LL")
        '       NVM->L1_CMD_FREQUENCY_SWITCH = 0x02BC;      //sets this at 700KHz using KHz as LSB.
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_FREQUENCY_SWITCH, 500, 800, "500KHz to 800KHz")
        '       NVM->L1_CMD_VIN_ON          = 0xf004;       //turn on at 9V target, 9.9V max.  0.1V lsb
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_ON, &HF024, &HF028, "normal turn on is 9V to 10V")
        '       NVM->L1_CMD_VIN_OFF         = 0xf002;       //turn off at 8.5V target, 8.4V max.  0.1V lsb
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_OFF, &HF022, &HF026, "normal turn off is 8.5V to 9.5V")
        '       NVM->L1_CMD_VOUT_OV_FAULT_RESPONSE = 0x080;     //output will shut down with OV voltage condition
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_OV_FAULT_RESPONSE, &H80, "OVP shutdown enabled")
        '       NVM->L1_CMD_VOUT_UV_FAULT_RESPONSE = 0x080;     //output will shut down with UV voltage condition
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_UV_FAULT_RESPONSE, &H80, "UVP shutdown enabled")
        '       NVM->L1_CMD_IOUT_OC_FAULT_LIMIT= 0x38D;         //sets = 36A of Icc_max, was 38D for 116%
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_IOUT_OC_FAULT_LIMIT, &H811, &H813, "110% to 120% of ICCMAX")
        '       NVM->L1_CMD_IOUT_OC_FAULT_RESPONSE = 0x0c0;     //sets the output to shut down via soft stop and 0 retries.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_IOUT_OC_FAULT_RESPONSE, &HC0, "Shut down, 0 retries")
        '       NVM->L1_CMD_OT_FAULT_LIMIT  = 0x07d;        //sets the over temp fault value.  125C
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OT_FAULT_LIMIT, &H7D, "125C Over Temp shut down")
        '       NVM->L1_CMD_OT_FAULT_RESPONSE = 0x080;      //set the response with OT to shut down.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OT_FAULT_RESPONSE, &H80, "Over temp Shut down enabled")
        '       NVM->L1_CMD_OT_WARN_LIMIT   = 0x064;        //set the over temp warn value.  100C
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_OT_WARN_LIMIT, &H64, "100C VR_HOT flag")
        '       NVM->L1_CMD_VIN_OV_FAULT_LIMIT= 0xe0fc;     //sets the max input voltage OV limit
        CheckRegisterRange(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_OV_FAULT_LIMIT, &HE0E0, &HE0EC, "14V to 14.7V input OVP limit")
        '       NVM->L1_CMD_VIN_OV_FAULT_RESPONSE= 0x0c0;       //output will shut down with input OV voltage condition
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_VIN_OV_FAULT_RESPONSE, &H80, "VIN OV shut down")
        '       NVM->L1_CMD_TON_DELAY       = 0xf800;       //set to 0msec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_TON_DELAY, 63488, "Set to 0msec")
        '       NVM->L1_CMD_TON_RISE        = 0xF004;       //set to 1msec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_TON_RISE, 61444, "Set to 1msec rise time")
        '       NVM->L1_CMD_TON_MAX_FAULT_LIMIT = 0xF008; 
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_TON_MAX_FAULT_LIMIT, 61448, "set to 2msec")
        '       NVM->L1_CMD_TON_MAX_FAULT_RESPONSE = 0xc0;      //shut down with this fault
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_TON_MAX_FAULT_RESPONSE, 128, "Shut down with TON MAX FAULT limit")
        '       NVM->L1_CMD_TOFF_DELAY      = 0xf800;       //set to 0msec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_TOFF_DELAY, 63488, "0msec delay")
        '       NVM->L1_CMD_TOFF_FALL       = 0xF004;       //set to 1msec
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.L1_CMD_TOFF_FALL, 61444, "Set to 1msec fall time")

    End Sub

#End Region

End Class
