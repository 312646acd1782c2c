' Reads a device's loop and LDO voltage settings from word registers into form fields when the
' form loads, and later compares other registers against values derived from those fields. The
' load handler converts raw register words to volts once. CheckCommon turns those volts back into
' expected 16-bit register words, either at 1/256 V per count or as PMBus Linear11 words, and
' hands each expected value with a message to the CheckRegister helpers. CheckCommon uses the
' stored fields rather than re-reading the VOUT, VIN_ON/OFF and trim registers, so the load
' handler must run before it. Some registers, such as LDO_TRACK_CONFIG, DAC resolution, LDO VIN_ON
' and LDO PG_ON, are read live at check time.
Option Strict Off
Option Explicit On



Partial Public Class RockyR2Checker
    Inherits System.Windows.Forms.Form

#Region "Declaration"

#End Region

#Region "Form Methods"
    ''' <summary>
    ''' Caches each list view column's width as a fraction of the list width, selects a
    ''' configuration radio button from the device flags, and converts loop and LDO registers into
    ''' volts stored in fields for CheckCommon. Each column coefficient is a Double ratio, so a 150
    ''' px column in a 600 px list stores 0.25.
    ''' </summary>
    Private Sub RockyR2Checker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim index As Integer
        For index = 0 To (lvwChecker.Columns.Count - 1)
            Me.columnWidthCoefficient(index) = lvwChecker.Columns(index).Width / lvwChecker.Size.Width
        Next index
        ' The two device flags select exactly one of four radio buttons, branching on
        ' InternalDriver first and CombinedCD second.
        If (Device(SelectedDeviceIndex).InternalDriver) Then
            If (Device(SelectedDeviceIndex).CombinedCD) Then
                rad12Vin3LoopsLDOInternal.Checked = True
            Else
                rad12Vin4LoopsLDOInternal.Checked = True
            End If
        Else
            If (Device(SelectedDeviceIndex).CombinedCD) Then
                rad12Vin3LoopsLDOExternal.Checked = True
            Else
                rad12VIn4LoopsLDOExternal.Checked = True
            End If
        End If
        ' VOUT_COMMAND counts are 1/256 V each, and the second line snaps the result to a 5 mV
        ' grid. The \ operator first converts the millivolt Double to Long by rounding, then
        ' truncates on division. Example: word 0x00CD is 205/256 = 0.80078 V; 800.78 mV rounds to
        ' 801, and 801 \ 5 = 160, giving 0.800 V.
        Me.L0_voutCommand = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_CMD_VOUT_COMMAND) * 0.00390625
        Me.L0_voutCommand = (((Me.L0_voutCommand * 1000) \ 5) * 0.005)
        Me.L1_voutCommand = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_CMD_VOUT_COMMAND) * 0.00390625
        Me.L1_voutCommand = (((Me.L1_voutCommand * 1000) \ 5) * 0.005)
        Me.L2_voutCommand = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_CMD_VOUT_COMMAND) * 0.00390625
        Me.L2_voutCommand = (((Me.L2_voutCommand * 1000) \ 5) * 0.005)
        Me.L3_voutCommand = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_CMD_VOUT_COMMAND) * 0.00390625
        Me.L3_voutCommand = (((Me.L3_voutCommand * 1000) \ 5) * 0.005)
        ' Tracking mode 0 takes the LDO target from LDO_TARGET_VOUT at 1/64 V per count. Mode 1
        ' takes half of Device(...).LoopNumber(4)(0). Any other value leaves LDO_voutCommand as it
        ' was.
        Select Case GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_TRACK_CONFIG)
            Case 0
                Me.LDO_voutCommand = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_TARGET_VOUT) * 0.015625
            Case 1
                Me.LDO_voutCommand = Device(SelectedDeviceIndex).LoopNumber(4)(0) / 2
        End Select

        ' Only the low byte of each VIN_OFF and VIN_ON word is used, at 0.25 V per count for the
        ' loops and 1/32 V per count for the LDO. Loop values therefore range from 0 to 63.75 V
        ' and LDO values from 0 to 7.97 V. Example: loop word 0xE030 keeps 0x30 = 48, giving 12 V.
        Me.L0_vinOff = (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_CMD_VIN_OFF) Mod 256) * 0.25
        Me.L1_vinOff = (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_CMD_VIN_OFF) Mod 256) * 0.25
        Me.L2_vinOff = (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_CMD_VIN_OFF) Mod 256) * 0.25
        Me.L3_vinOff = (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_CMD_VIN_OFF) Mod 256) * 0.25
        Me.LDO_vinOff = (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_CMD_VIN_OFF) Mod 256) * 0.03125

        Me.L0_vinOn = (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_CMD_VIN_ON) Mod 256) * 0.25
        Me.L1_vinOn = (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_CMD_VIN_ON) Mod 256) * 0.25
        Me.L2_vinOn = (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_CMD_VIN_ON) Mod 256) * 0.25
        Me.L3_vinOn = (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_CMD_VIN_ON) Mod 256) * 0.25
        Me.LDO_vinOn = (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_CMD_VIN_ON) Mod 256) * 0.03125

        ' Trims use the same 1/256 V scale as VOUT_COMMAND but are not snapped to 5 mV.
        ' CheckCommon adds each trim to its snapped command when deciding whether the VOUT scale
        ' must be halved.
        Me.l0_voutTrim = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_CMD_VOUT_TRIM) * 0.00390625
        Me.l1_voutTrim = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_CMD_VOUT_TRIM) * 0.00390625
        Me.l2_voutTrim = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_CMD_VOUT_TRIM) * 0.00390625
        Me.l3_voutTrim = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_CMD_VOUT_TRIM) * 0.00390625
        ' Set only after every field above has been filled.
        formLoaded = True
    End Sub
#End Region

#Region "Check Method"
    ''' <summary>
    ''' Builds four-entry lists that line up by index, so entry n of each list belongs to loop n,
    ''' then walks the first numberOfSwitchers loops; numberOfSwitchers must therefore stay at or
    ''' below 4. After the per-loop checks it checks fixed overcurrent limits, the LDO input
    ''' thresholds and the LDO power-good registers. Each check passes a register, an expected word
    ''' or bounds, and a message to a CheckRegister helper.
    ''' </summary>
    Private Sub CheckCommon()
        Dim loopVoutCommand As New List(Of Single)
        Dim holderPgOnRegister As New List(Of stRegisterList)
        Dim holderPgOffRegister As New List(Of stRegisterList)
        Dim holderUvWarnRegister As New List(Of stRegisterList)
        Dim holderUvFaultRegister As New List(Of stRegisterList)
        Dim loopVinOff As New List(Of Single)
        Dim loopVinOn As New List(Of Single)
        Dim holderVinUvWarnRegister As New List(Of stRegisterList)
        Dim holderDacResolutionRegister As New List(Of stRegisterList)
        Dim holderVoutScaleLoopRegister As New List(Of stRegisterList)
        Dim holderVoutTrim As New List(Of Single)
        loopVoutCommand.Add(Me.L0_voutCommand)
        loopVoutCommand.Add(Me.L1_voutCommand)
        loopVoutCommand.Add(Me.L2_voutCommand)
        loopVoutCommand.Add(Me.L3_voutCommand)

        holderUvWarnRegister.Add(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_UV_WARN_LIMIT)
        holderUvWarnRegister.Add(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_UV_WARN_LIMIT)
        holderUvWarnRegister.Add(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_UV_WARN_LIMIT)
        holderUvWarnRegister.Add(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_UV_WARN_LIMIT)

        holderUvFaultRegister.Add(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_UV_FAULT_LIMIT)
        holderUvFaultRegister.Add(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_UV_FAULT_LIMIT)
        holderUvFaultRegister.Add(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_UV_FAULT_LIMIT)
        holderUvFaultRegister.Add(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_UV_FAULT_LIMIT)

        holderPgOnRegister.Add(RockyR2RegisterList.RockyR2.L0_CMD_POWER_GOOD_ON)
        holderPgOnRegister.Add(RockyR2RegisterList.RockyR2.L1_CMD_POWER_GOOD_ON)
        holderPgOnRegister.Add(RockyR2RegisterList.RockyR2.L2_CMD_POWER_GOOD_ON)
        holderPgOnRegister.Add(RockyR2RegisterList.RockyR2.L3_CMD_POWER_GOOD_ON)

        holderPgOffRegister.Add(RockyR2RegisterList.RockyR2.L0_CMD_POWER_GOOD_OFF)
        holderPgOffRegister.Add(RockyR2RegisterList.RockyR2.L1_CMD_POWER_GOOD_OFF)
        holderPgOffRegister.Add(RockyR2RegisterList.RockyR2.L2_CMD_POWER_GOOD_OFF)
        holderPgOffRegister.Add(RockyR2RegisterList.RockyR2.L3_CMD_POWER_GOOD_OFF)
        '-----Adding Vin_ON and Vin_off---
        loopVinOn.Add(Me.L0_vinOn)
        loopVinOn.Add(Me.L1_vinOn)
        loopVinOn.Add(Me.L2_vinOn)
        loopVinOn.Add(Me.L3_vinOn)

        loopVinOff.Add(Me.L0_vinOff)
        loopVinOff.Add(Me.L1_vinOff)
        loopVinOff.Add(Me.L2_vinOff)
        loopVinOff.Add(Me.L3_vinOff)
        '---Register Cehck----
        holderVinUvWarnRegister.Add(RockyR2RegisterList.RockyR2.L0_CMD_VIN_UV_WARN_LIMIT)
        holderVinUvWarnRegister.Add(RockyR2RegisterList.RockyR2.L1_CMD_VIN_UV_WARN_LIMIT)
        holderVinUvWarnRegister.Add(RockyR2RegisterList.RockyR2.L2_CMD_VIN_UV_WARN_LIMIT)
        holderVinUvWarnRegister.Add(RockyR2RegisterList.RockyR2.L3_CMD_VIN_UV_WARN_LIMIT)

        holderDacResolutionRegister.Add(RockyR2RegisterList.RockyR2.L0_DAC_RESOLUTION)
        holderDacResolutionRegister.Add(RockyR2RegisterList.RockyR2.L1_DAC_RESOLUTION)
        holderDacResolutionRegister.Add(RockyR2RegisterList.RockyR2.L2_DAC_RESOLUTION)
        holderDacResolutionRegister.Add(RockyR2RegisterList.RockyR2.L3_DAC_RESOLUTION)

        holderVoutScaleLoopRegister.Add(RockyR2RegisterList.RockyR2.L0_CMD_VOUT_SCALE_LOOP)
        holderVoutScaleLoopRegister.Add(RockyR2RegisterList.RockyR2.L1_CMD_VOUT_SCALE_LOOP)
        holderVoutScaleLoopRegister.Add(RockyR2RegisterList.RockyR2.L2_CMD_VOUT_SCALE_LOOP)
        holderVoutScaleLoopRegister.Add(RockyR2RegisterList.RockyR2.L3_CMD_VOUT_SCALE_LOOP)

        holderVoutTrim.Add(Me.l0_voutTrim)
        holderVoutTrim.Add(Me.l1_voutTrim)
        holderVoutTrim.Add(Me.l2_voutTrim)
        holderVoutTrim.Add(Me.l3_voutTrim)

        For index1 As Integer = 0 To (Me.numberOfSwitchers - 1)
            '---- VOUT Register
            If loopVoutCommand(index1) >= 0.1 Then
                ' Expected PG_ON is VOUT - 0.1 V in 1/256 V counts, assembled from two hex bytes
                ' into one word. The high byte comes from \ on the Double, which rounds before
                ' dividing, and the low byte from CLng then Mod 256. Example: VOUT 1.0 V gives 0.9
                ' * 256 = 230.4, so the high byte is 0, the low byte is 230, and the word is
                ' 0x00E6.
                Me.CheckRegisterValue(holderPgOnRegister(index1), CInt("&H" + Hex(((loopVoutCommand(index1) - 0.1) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(CLng((loopVoutCommand(index1) - 0.1) / 0.00390625) Mod 256).PadLeft(2, "0")), "Assert PG at 100mV below VOUT")
            Else
                ' A command under 100 mV would give a negative count, so zero is expected instead.
                Me.CheckRegisterValue(holderPgOnRegister(index1), 0, "Assert PG at 100mV below VOUT. VOUT_COMMAND < 100mV.")
            End If
            If loopVoutCommand(index1) >= 0.2 Then
                ' Uses the same encoding as PG_ON with a 200 mV offset. For example, 1.0 V gives
                ' 204.8, which rounds to 205, word 0x00CD.
                Me.CheckRegisterValue(holderPgOffRegister(index1), CInt("&H" + Hex(((loopVoutCommand(index1) - 0.2) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(CLng((loopVoutCommand(index1) - 0.2) / 0.00390625) Mod 256).PadLeft(2, "0")), "De-assert PG at 200mV below VOUT")
            Else
                Me.CheckRegisterValue(holderPgOffRegister(index1), 0, "De-assert PG at 200mV below VOUT. VOUT_COMMAND < 200mV.")
            End If

            ' Both bounds are the same word, VOUT x 0.8 in 1/256 V counts. Example: 1.5 V gives
            ' 307.2, rounded to 307, so the high byte is 1, the low byte is 0x33, and the word is
            ' 0x0133.
            Me.CheckRegisterRangeSmallerOrEqual(holderUvWarnRegister(index1), CInt("&H" + Hex((loopVoutCommand(index1) * 0.8 / 0.00390625) \ 256).PadLeft(2, "0") + Hex(CLng((loopVoutCommand(index1) * 0.8) / 0.00390625) Mod 256).PadLeft(2, "0")), CInt("&H" + Hex((loopVoutCommand(index1) * 0.8 / 0.00390625) \ 256).PadLeft(2, "0") + Hex(CLng((loopVoutCommand(index1) * 0.8) / 0.00390625) Mod 256).PadLeft(2, "0")), "Suggest VOUT_COMMAND-100mV")
            If loopVoutCommand(index1) >= 0.4 Then
                ' The expected UV fault word is VOUT - 0.4 V in the same encoding, again passed as
                ' both bounds. Below 0.4 V the subtraction would go negative, so the Else branch
                ' expects zero.
                Me.CheckRegisterRangeGreaterOrEqual(holderUvFaultRegister(index1), CInt("&H" + Hex(((loopVoutCommand(index1) - 0.4) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(CLng((loopVoutCommand(index1) - 0.4) / 0.00390625) Mod 256).PadLeft(2, "0")), CInt("&H" + Hex(((loopVoutCommand(index1) - 0.4) / 0.00390625) \ 256).PadLeft(2, "0") + Hex(CLng((loopVoutCommand(index1) - 0.4) / 0.00390625) Mod 256).PadLeft(2, "0")), "Suggest VOUT_COMMAND - 400mV MAX")
            Else
                Me.CheckRegisterValue(holderUvFaultRegister(index1), 0, "Suggest VOUT_COMMAND - 400mV MAX. VOUT_COMMAND < 400mV.")
            End If
            '-----VIN Register-----
            Dim exponentCoefficient As Integer = -4
            ' PMBus Linear11 with exponent -4 stores VIN_OFF as volts x 16, and the upper bits
            ' 11100 are that exponent. A VIN_OFF above about 15.94 V exceeds 255 counts, and
            ' temporaryValue1 \ 256 carries those upper mantissa bits. Example: 10 V gives
            ' 160, which is word 0xE0A0.
            Dim temporaryValue1 As Integer = loopVinOff(index1) / (2 ^ exponentCoefficient)
            ' The lower byte is the count Mod 256, and the upper byte adds the count's high part
            ' to the pattern 11100000. Example: VIN_ON 12 V is 192 counts, giving lower C0, upper
            ' E0 and word 0xE0C0.
            Dim VinOffLowerHex As String = Hex(temporaryValue1 Mod 256).PadLeft(2, "0")
            Dim VinOffUpperHex As String = Hex(Bin2Byte("11100000") + CByte(temporaryValue1 \ 256)).PadLeft(2, "0")
            Dim temporaryValue2 As Integer = loopVinOn(index1) / (2 ^ exponentCoefficient)
            Dim VinOnLowerHex As String = Hex(temporaryValue2 Mod 256).PadLeft(2, "0")
            Dim VinOnUpperHex As String = Hex(Bin2Byte("11100000") + CByte(temporaryValue2 \ 256)).PadLeft(2, "0")
            ' When vin5V is set, the VIN UV warning window check is skipped for every loop.
            ' Otherwise the warning limit is judged between the encoded VIN_OFF and VIN_ON words.
            If Not Me.vin5V Then
                Me.CheckRegisterRange(holderVinUvWarnRegister(index1), CInt("&H" + VinOffUpperHex + VinOffLowerHex), CInt("&H" + VinOnUpperHex + VinOnLowerHex), "Suggest value > VIN_OFF, < VIN_ON")
            End If
            ' DAC resolution is read live for each loop: a zero value uses the 2.55 V limit and
            ' any other value uses 3.1 V. Only when command plus trim exceeds the limit is
            ' VOUT_SCALE_LOOP expected to equal &HE804, the half-scale word named in the message.
            ' Example: 2.5 V plus a 0.1 V trim triggers the check with zero resolution but not
            ' otherwise.
            If GetWordRegisterValue(SelectedDeviceIndex, holderDacResolutionRegister(index1)) = 0 Then
                If loopVoutCommand(index1) + holderVoutTrim(index1) > 2.55 Then
                    Me.CheckRegisterValue(holderVoutScaleLoopRegister(index1), &HE804, "Set to 1/2 scale when VOUT_COMMAND + VOUT_TRIM > 2.55V with 5mV DAC resolution.")
                End If
            Else
                If loopVoutCommand(index1) + holderVoutTrim(index1) > 3.1 Then
                    Me.CheckRegisterValue(holderVoutScaleLoopRegister(index1), &HE804, "Set to 1/2 scale when VOUT_COMMAND + VOUT_TRIM > 3.1V with 6.25mV DAC resolution.")
                End If
            End If
        Next

        ' Each overcurrent fault check passes a fixed pair of words where the second is one count
        ' below the first. Loop 0 takes a different pair when checkSWAInternalDriver is set. In
        ' combined C+D mode only loop 2 is checked, with its larger pair, and loop 3 is skipped.
        If Me.checkSWAInternalDriver = False Then
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_FAULT_LIMIT, &HF010, &HF00F, "Any value <4A is ok")
        Else
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_FAULT_LIMIT, &HD880, &HD87F, "Any value <4A is ok")

        End If
        Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L1_CMD_IOUT_OC_FAULT_LIMIT, &HF010, &HF00F, "Any value <4A is ok")
        If Me.checkCDCombined Then
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_OC_FAULT_LIMIT, &HDA00, &HD9FF, "C+D mode, any value <16A is ok")
        Else
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_OC_FAULT_LIMIT, &HF020, &HF01F, "Any value <8A is ok")
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L3_CMD_IOUT_OC_FAULT_LIMIT, &HF020, &HF01F, "Any value <8A is ok")
        End If
        '-----IOUT_OC_WARN_LIMIT-----
        If Me.checkSWAInternalDriver = False Then
            ' Warning limits repeat the same per-loop pairs and the same C+D branching as the
            ' fault limits.
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_WARN_LIMIT, &HF010, &HF00F, "Any value <4A is ok")
        Else
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_WARN_LIMIT, &HD880, &HD87F, "Any value <4A is ok")
        End If
        Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L1_CMD_IOUT_OC_WARN_LIMIT, &HF010, &HF00F, "Any value <4A is ok")
        If Me.checkCDCombined Then
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_OC_WARN_LIMIT, &HDA00, &HD9FF, "In C+D mode, any value <16A is ok")
        Else
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L2_CMD_IOUT_OC_WARN_LIMIT, &HF020, &HF01F, "Any value <8A is ok")
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.L3_CMD_IOUT_OC_WARN_LIMIT, &HF020, &HF01F, "Any value <8A is ok")
        End If

        '-----Check LDO_VIN_ON and LDO_VIN_OFF----- 
        Dim exponentCC_LDO As Integer = -5
        ' LDO voltages use Linear11 with exponent -5, that is 32 counts per volt, converted to
        ' Integer by rounding, and the upper byte adds the pattern 11011000. Example: an LDO VOUT
        ' of 1.8 V gives 57.6, rounded to 58, word 0xD83A; 1.9 V gives 60.8, rounded to 61, word
        ' 0xD83D.
        Dim temporaryValue3_LDO As Integer = Me.LDO_voutCommand / (2 ^ exponentCC_LDO)
        Dim temporaryValue4_LDO As Integer = (Me.LDO_voutCommand + 0.1) / (2 ^ exponentCC_LDO)
        Dim PgValueLowerThreshold_LDO_Low As String = Hex(temporaryValue3_LDO Mod 256).PadLeft(2, "0")
        Dim PgValueLowerThreshold_LDO_High As String = Hex(Bin2Byte("11011000") + CByte(temporaryValue3_LDO \ 256)).PadLeft(2, "0")
        Dim PgValueUpperThreshold_LDO_Low As String = Hex(temporaryValue4_LDO Mod 256).PadLeft(2, "0")
        Dim PgValueUpperThreshold_LDO_High As String = Hex(Bin2Byte("11011000") + CByte(temporaryValue4_LDO \ 256)).PadLeft(2, "0")

        ' VIN_ON is judged against the window from the LDO VOUT word up to the VOUT + 100 mV word.
        Me.CheckRegisterRangeGreater(RockyR2RegisterList.RockyR2.LDO_CMD_VIN_ON, CInt("&H" + PgValueLowerThreshold_LDO_High + PgValueLowerThreshold_LDO_Low), CInt("&H" + PgValueUpperThreshold_LDO_High + PgValueUpperThreshold_LDO_Low), "Should be set > VOUT")
        Dim exponentVinThresholdLow As Integer = -5
        ' VIN_OFF's upper bound is the raw LDO VIN_ON word read at check time, so it follows the
        ' register's current content rather than the loaded LDO_vinOn field.
        Me.CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_VIN_OFF, CInt("&H" + PgValueLowerThreshold_LDO_High + PgValueLowerThreshold_LDO_Low), GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_CMD_VIN_ON), "Should be > VOUT and less than VIN_ON")
        '-----LDO_CMD_VIN_UV_WARN_LIMIT-----
        Me.CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_VIN_UV_WARN_LIMIT, 51263, "Due to errata, this value should be fixed at 0.49V.")
        '-----LDO_CMD_VIN_OV_FAULT_LIMIT-----
        Dim exponentLdoVinOvFaultLimit As Integer = -7
        ' The OV fault lower bound is LDO_vinOn at exponent -7, that is 128 counts per volt, with
        ' the pattern 11001000 in the upper byte. Because LDO_vinOn is a low byte divided by 32,
        ' the count is that byte times 4, at most 1020. Example: low byte 0x6A is 3.3125 V, 424
        ' counts, word 0xC9A8. The upper bound is the fixed word &HCA80.
        Dim temporaryValue5_LDO As Integer = (Me.LDO_vinOn) / (2 ^ exponentLdoVinOvFaultLimit)
        Dim waitLowerThreshold_LDO_Low As String = Hex(temporaryValue5_LDO Mod 256).PadLeft(2, "0")
        Dim waitLowerThreshold_LDO_High As String = Hex(Bin2Byte("11001000") + CByte(temporaryValue5_LDO \ 256)).PadLeft(2, "0")
        Me.CheckRegisterRange(RockyR2RegisterList.RockyR2.LDO_CMD_VIN_OV_FAULT_LIMIT, CInt("&H" + waitLowerThreshold_LDO_High + waitLowerThreshold_LDO_Low), &HCA80, "Suggest value < 5V, > VIN_ON")
        '--------------Power Good---------------


        If (GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_TRACK_CONFIG) = 1) Then
            ' In tracking mode 1, both LDO power-good registers are expected to be zero.
            Me.CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_POWER_GOOD_ON, 0, "PG on is automatically a function of ½ VIN")
            Me.CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_POWER_GOOD_OFF, 0, "PG on is automatically a function of ½ VIN")
        Else
            ' Otherwise, PG_ON's 16-character binary string keeps only positions 11 to 13, with
            ' eleven zeros added in front and two behind, so the expected word is the current
            ' value with every other bit cleared. With the most significant bit first, these
            ' positions are bits 4 to 2. Example: 0x001F becomes 0000000000011100, which is 0x001C
            ' = 28, so a PG_ON of 0x001C already equals its expected value.
            Dim pgOn As String = Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_CMD_POWER_GOOD_ON), 16)
            Dim pgOnNew As String = "00000000000" + pgOn.Substring(11, 3) + "00"
            Dim pgOnSuggestValue As Integer = Bin2Int(pgOnNew, False)
            Me.CheckRegisterValue(RockyR2RegisterList.RockyR2.LDO_CMD_POWER_GOOD_ON, pgOnSuggestValue, "Only Bit 2, 3, and 4 can be set to 1")
            ' PG_OFF is checked against the PG_ON value rebuilt above rather than the raw
            ' register, with 0.8 times that value as the second bound; for example, 28 gives 22.4.
            Me.CheckRegisterRangeSmaller(RockyR2RegisterList.RockyR2.LDO_CMD_POWER_GOOD_OFF, pgOnSuggestValue, pgOnSuggestValue * 0.8, "PG off should be smaller than the suggested PG on")
        End If
    End Sub
#End Region
End Class
