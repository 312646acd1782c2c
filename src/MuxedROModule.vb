''' <summary>
''' The 32-byte MUXED_RO read-only window of the two-loop parts (Baxter, Salem), which the status
''' poll copies into DeviceClass.MuxedReadOnly as two-digit hex text. Each field names its byte in
''' the window and its bit range in the 8-character bit string of that byte.
''' </summary>
Module MuxedROModule

    Public Structure stMuxedRO
        Dim Name As String
        Dim Address As Integer
        Dim Offset As Integer
        Dim Length As Integer   ' In Bits

        Sub New(ByVal name As String, ByVal address As Integer, ByVal offset As Integer, ByVal length As Integer)
            Me.Name = name
            Me.Address = address
            Me.Offset = offset
            Me.Length = length
        End Sub

        ''' <summary>
        ''' Fields that share a byte differ in name and bit range, so all four parts are compared.
        ''' </summary>
        Public Shared Operator =(ByVal st1 As stMuxedRO, ByVal st2 As stMuxedRO) As Boolean
            Return st1.Name = st2.Name And st1.Address = st2.Address And st1.Offset = st2.Offset And st1.Length = st2.Length
        End Operator

        Public Shared Operator <>(ByVal st1 As stMuxedRO, ByVal st2 As stMuxedRO) As Boolean
            Return Not st1 = st2
        End Operator
    End Structure

    ''' <summary>
    ''' Byte 2 (the 3.3 V supply, read by the poll as the reference) and bytes 19 and 20 (the two
    ''' sticky fail codes) are where the status poll takes them. The other bytes follow the order of
    ''' the read-only block of the single-loop map (supplies, VCPU, current, temperature, mode, fail
    ''' codes, pin value, ratio, input current, address nibbles), with loop 2 beside loop 1.
    ''' </summary>
    Public Class MuxedROClass
        Public VIN1_SUPPLY As New stMuxedRO("vin1_supply", 0, 0, 8)
        Public VIN2_SUPPLY As New stMuxedRO("vin2_supply", 1, 0, 8)
        Public V33_SUPPLY As New stMuxedRO("v33_supply", 2, 0, 8)
        Public VAUX_SUPPLY As New stMuxedRO("vaux_supply", 3, 0, 8)
        Public LOOP_1_VCPU As New stMuxedRO("loop_1_vcpu", 4, 0, 8)
        Public LOOP_2_VCPU As New stMuxedRO("loop_2_vcpu", 5, 0, 8)
        Public LOOP_1_OUTPUT_CURRENT As New stMuxedRO("loop_1_output_current", 6, 0, 8)
        Public LOOP_2_OUTPUT_CURRENT As New stMuxedRO("loop_2_output_current", 7, 0, 8)
        Public TEMP1 As New stMuxedRO("temp1", 8, 0, 8)
        Public TEMP2 As New stMuxedRO("temp2", 9, 0, 8)
        Public LOOP_1_CURR_RATIO As New stMuxedRO("loop_1_curr_ratio", 10, 0, 8)
        Public LOOP_2_CURR_RATIO As New stMuxedRO("loop_2_curr_ratio", 11, 0, 8)
        Public LOOP_1_INPUT_I As New stMuxedRO("loop_1_input_i", 12, 0, 8)
        Public LOOP_2_INPUT_I As New stMuxedRO("loop_2_input_i", 13, 0, 8)
        Public LOOP_1_I_STARTUP_REF_CODE As New stMuxedRO("loop_1_i_startup_ref_code", 14, 0, 8)
        Public LOOP_2_I_STARTUP_REF_CODE As New stMuxedRO("loop_2_i_startup_ref_code", 15, 0, 8)
        Public LOOP_1_PS_MODE As New stMuxedRO("loop_1_ps_mode", 16, 4, 4)
        Public LOOP_2_PS_MODE As New stMuxedRO("loop_2_ps_mode", 16, 0, 4)
        Public LOOP_1_FAIL_CODE_NONSTICK As New stMuxedRO("loop_1_fail_code_nonstick", 17, 0, 8)
        Public LOOP_2_FAIL_CODE_NONSTICK As New stMuxedRO("loop_2_fail_code_nonstick", 18, 0, 8)
        Public LOOP_1_FAIL_CODE_STICKY As New stMuxedRO("loop_1_fail_code_sticky", 19, 0, 8)
        Public LOOP_2_FAIL_CODE_STICKY As New stMuxedRO("loop_2_fail_code_sticky", 20, 0, 8)
        Public PIN_VALUE As New stMuxedRO("pin_value", 21, 0, 8)
        Public ADC_SADDR_2 As New stMuxedRO("adc_saddr_2", 22, 0, 4)
        Public ADC_SADDR_1 As New stMuxedRO("adc_saddr_1", 22, 4, 4)
        Public PI_FAULT As New stMuxedRO("pi_fault", 23, 0, 8)
        Public LOOP_1_PULSE_DELAY As New stMuxedRO("loop_1_pulse_delay", 24, 0, 8)
        Public LOOP_2_PULSE_DELAY As New stMuxedRO("loop_2_pulse_delay", 25, 0, 8)
        Public SYNC_CLK_PERIOD_GREATER As New stMuxedRO("sync_clk_period_greater", 26, 0, 1)
        Public IN_RANGE As New stMuxedRO("in_range", 26, 1, 1)
        Public FREQUENCY_ERROR_RATIO As New stMuxedRO("frequency_error_ratio", 26, 2, 6)
        Public VIN_STATUS As New stMuxedRO("vin_status", 27, 0, 8)
        Public VIN1_HIGH As New stMuxedRO("vin1_high", 27, 3, 1)
        Public VIN1_LOW As New stMuxedRO("vin1_low", 27, 4, 1)
        Public VIN2_HIGH As New stMuxedRO("vin2_high", 27, 5, 1)
        Public VIN2_LOW As New stMuxedRO("vin2_low", 27, 6, 1)
        Public VAUX_LOW As New stMuxedRO("vaux_low", 27, 7, 1)
        Public LOOP_1_EXT_TSEN As New stMuxedRO("loop_1_ext_tsen", 28, 0, 1)
        Public LOOP_2_EXT_TSEN As New stMuxedRO("loop_2_ext_tsen", 28, 1, 1)
        Public LOOP_1_PHASE_MULT_ANALOG As New stMuxedRO("loop_1_phase_mult_analog", 28, 2, 2)
        Public SUBTRACTION_REF As New stMuxedRO("subtraction_ref", 28, 4, 4)
        Public LOOP_1_C_COMP_OUT As New stMuxedRO("loop_1_c_comp_out", 29, 0, 4)
        Public LOOP_2_C_COMP_OUT As New stMuxedRO("loop_2_c_comp_out", 29, 4, 4)
        Public LOOP_1_LL_SCALE As New stMuxedRO("loop_1_ll_scale", 30, 0, 8)
        Public LOOP_2_LL_SCALE As New stMuxedRO("loop_2_ll_scale", 31, 0, 8)
    End Class

    Public MuxedRO As New MuxedROClass

End Module
