' Runs rule checks on the selected device's registers and collects every register whose value
' breaks a rule into the shared CheckerList array. Each check reads the live value through
' UsbCommandModule.GetRegisterValue for SelectedDeviceIndex. A failing check appends a
' stCheckerList entry at index TotalCheckerList and then increments that counter, so CheckerList
' must have room for every entry one pass can add. The Modify/Reverse helpers convert loop
' coefficients by phase count, FindBestKpole picks the nearest entry in a frequency table, and the
' form handlers keep list column widths proportional when the list is resized.
Imports System.Math


Partial Public Class BaxterChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies fixed and conditional rules through CheckRegisterValue. Each conditional block first
    ''' reads a controlling register and checks its dependent registers only when that register
    ''' holds the trigger value.
    ''' </summary>
    Private Sub CheckMisc()
        ' Read/only registers
        Call CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_MFR_MODEL, _
            UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.PRODUCT_ID), "= REG 1F, correct product ID")
        Call CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_MFR_REVISION, _
            UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.SILICON_VER), "= REG FA, correct Si REV")

        ' Tested the value with C
        Call CheckRegisterValue(BaxterRegisterList.Baxter.DONT_STOP_DAC, 1, "Recommended value")

        ' The first branch checks the second-sensor conflicts only when SECOND_TSEN_EN_REG reads
        ' 1. The Else branch requires all four related features to be 0.
        If Device(SelectedDeviceIndex).PartNumber <> "IR3584" Or Device(SelectedDeviceIndex).PartNumber = "IR3591" Then
            If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.SECOND_TSEN_EN_REG) = 1 Then
                Call CheckRegisterValue(BaxterRegisterList.Baxter.VGD_MIN, 0, "VGD must be disabled while Tsen2 is enabled")
                Call CheckRegisterValue(BaxterRegisterList.Baxter.VGD_EN_ATS, 0, "VGD cannot be set to ATL driver while Tsen2 is enabled")
                Call CheckRegisterValue(BaxterRegisterList.Baxter.VAUX_EN, 0, "Vaux and Tsen2 cannot both be enabled")
            End If
            ' IR3584 has Vgd removed
        Else
            Call CheckRegisterValue(BaxterRegisterList.Baxter.VGD_MIN, 0, "VGD is not supported on IR3584")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.VGD_EN_ATS, 0, "VGD is not supported on IR3584")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.VAUX_EN, 0, "Vaux is not supported on IR3584")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.SECOND_TSEN_EN_REG, 0, "Tsense2 is not supported on IR3584")
        End If

        ' This conflicts with bypass and we are using bypass
        Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_P_ACTIVE_PSI, 0, "loop_1_p_active_psi cannot be 1")

        If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.VIN2_EN) = 0 Then
            ' The register is read before CheckRegisterValue is called, so only a value of exactly
            ' 1 is reported here. A disabled VIN2 with any other nonzero threshold value is not
            ' reported.
            If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.VIN2_UV_HTH) = 1 Then Call CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_UV_HTH, 0, "vin2_uv_hth must be set to 0 if Vin2 is disabled")
            If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.VIN2_UV_LTH) = 1 Then Call CheckRegisterValue(BaxterRegisterList.Baxter.VIN2_UV_LTH, 0, "vin2_uv_lth must be set to 0 if Vin2 is disabled")
        End If
        ' The three enable sources (second_enable_from_pin, en_inmode, cfp_en) are checked
        ' pairwise. If two of them are both 1, the conflict is reported from each side, so the
        ' same register can appear more than once in CheckerList.
        If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.SECOND_ENABLE_FROM_PIN) = 1 Then
            Call CheckRegisterValue(BaxterRegisterList.Baxter.PAD_OUTPUT_MODE, 0, "pad_output_mode must be set to 0 if second_enable_from_pin is enabled")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.EN_INMODE, 0, "en_inmode must be set to 0 if second_enable_from_pin is enabled")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.CFP_EN, 0, "cfp_en must be set to 0 if second_enable_from_pin is enabled")
        End If

        If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.EN_INMODE) = 1 Then
            Call CheckRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_FROM_PIN, 0, "second_enable_from_pin must be set to 0 if en_inmode is enabled")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.CFP_EN, 0, "cfp_en must be set to 0 if en_inmode is enabled")
        End If

        If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.CFP_EN) = 1 Then
            Call CheckRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_FROM_PIN, 0, "second_enable_from_pin must be set to 0 if cfp_en is enabled")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.EN_INMODE, 0, "en_inmode must be set to 0 if cfp_en is enabled")
        End If

        ' With sequence_mode at 0, delay_mode must also be 0. Any nonzero sequence_mode leaves
        ' delay_mode unchecked.
        If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.SEQUENCE_MODE) = 0 Then
            Call CheckRegisterValue(BaxterRegisterList.Baxter.DELAY_MODE, 0, "delay_mode must be set to 0 if sequence_mode is 0")
        End If

        Call CheckRegisterValue(BaxterRegisterList.Baxter.VR_SETTLED_AT_0, 1, "vr_settled_at_0 must be set to 1 to comply with VR12.5 spec")
        Call CheckRegisterValue(BaxterRegisterList.Baxter.DIG_REG_CLAMP_DISABLE, 0, "Allow 1.8V reference to sink surrent")

        ' Fixed at 1
        Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_SAMPLE_VALUE, 1, "must be set to 1")
        Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_SAMPLE_VALUE, 1, "must be set to 1")

        ' BRIVERIA_MODE selects the expected value for all four pin-feature registers: 1 when the
        ' mode is on and 0 otherwise. A mode value other than 1 takes the default branch.
        If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.BRIVERIA_MODE) = 1 Then
            Call CheckRegisterValue(BaxterRegisterList.Baxter.DISABLE_VR_SHUTDOWN_PIN, 1, "Briveria feature. Tristate VR Shutdown pin.")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.ENABLE_PIN_VBOOT, 1, "Briveria feature.")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.ENABLE_VBOOT_100U, 1, "Briveria feature.")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.GAMER_PIN_EN, 1, "Briveria feature.")
        Else
            Call CheckRegisterValue(BaxterRegisterList.Baxter.DISABLE_VR_SHUTDOWN_PIN, 0, "default value")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.ENABLE_PIN_VBOOT, 0, "default value")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.ENABLE_VBOOT_100U, 0, "default value")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.GAMER_PIN_EN, 0, "default value")
        End If

        ' A phase multiplier of 3 requires the matching DE_X2 bit to be 1. Other multipliers leave
        ' DE_X2 unchecked.
        If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOP_1_PHASE_MULT) = 3 Then Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DE_X2, 1, "Quad mode")
        If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOP_2_PHASE_MULT) = 3 Then Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DE_X2, 1, "Quad mode")

        ' 22 decimal is the 16h named in the message.
        Call CheckRegisterValue(BaxterRegisterList.Baxter.PMBUS_TIMEOUT_VALUE, 22, "DO NOT CHANGE FROM DEFAULT VALUE 16h.")

    End Sub 'CheckMisc

    ''' <summary>
    ''' For each active loop, derives a recommended Igain setting and a 13-bit Iscale, then checks
    ''' them against the device. Loop 2 is processed only when its phase count is nonzero.
    ''' </summary>
    Private Sub CheckIGainIScale()
        Dim correctValue As Integer
        Dim IGainValue As Integer
        ' Loop 1 I_gain and Iscale check
        Dim OCPThreshold As Single
        Dim LLRegVale As Single
        Dim DCR As Single
        Dim NumberOfPhases As Single
        Dim InductanceSummation As Integer

        ' InductanceSummation is the scaled OCP threshold times phase count times LL value, stored
        ' in an Integer, so the product is rounded. For example, OCP register 30 gives 60, LL
        ' register 40 gives 1.0, and 3 phases give 180.
        OCPThreshold = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOP_1_OCP_THR) * 2

        LLRegVale = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOP_1_LL_REG) * 0.025
        DCR = LLRegVale
        NumberOfPhases = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        InductanceSummation = OCPThreshold * NumberOfPhases * LLRegVale

        ' The sum selects a pair of values: below 120 gives Igain 2 with multiplier 8, below 240
        ' gives 1 with 4, and anything else gives 0 with 2. The worked value of 180 gives Igain 1
        ' and multiplier 4.
        If InductanceSummation < 120 Then
            IGainValue = 2
            correctValue = 8
        ElseIf InductanceSummation < 240 Then
            IGainValue = 1
            correctValue = 4
        Else
            IGainValue = 0
            correctValue = 2
        End If

        Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_I_GAIN, IGainValue, "Recommended loop 1 Igain value")

        ' I_scale
        Dim Iscale As Single
        Dim MSB As Integer
        Dim LSB As Integer

        ' When the LL value is 0, the divisor comes from a per-mode constant chosen by the Mode
        ' string, and unknown modes fall back to the VR12 constant. Otherwise the LL value is
        ' used, which avoids a division by zero.
        If DCR = 0 Then
            Select Case Mode
                Case "VR12"
                    Iscale = (1.25 / (0.8184000000000001 * correctValue)) * 2048
                Case "VR125"
                    Iscale = (1.25 / (1.0741500000000002 * correctValue)) * 2048
                Case Else
                    Iscale = (1.25 / (0.8184000000000001 * correctValue)) * 2048
            End Select

        Else
            ' With LL 1.0 and multiplier 4, the result is 1.25 / (1023 * 1.0 * 0.001 * 4) * 2048,
            ' about 625.6, which CInt rounds to 626.
            Iscale = 1.25 / (1023 * DCR * 0.001 * correctValue) * 2048
        End If


        ' The rounded Iscale is written as a 13-character binary string and split after the fifth
        ' character. For 626 the string is 0001001110010, so MSB = 00010 = 2 and LSB = 01110010 =
        ' 114, and 2 * 256 + 114 = 626.
        MSB = Bin2Int(Int2Bin(CInt(Iscale), 13).Substring(0, 5), False)
        LSB = Bin2Int(Int2Bin(CInt(Iscale), 13).Substring(5), False)

        Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_ISCALE_MSB, MSB, "Recommended loop 1 Iscale MSB value")
        Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_1_ISCALE_LSB, LSB, "Recommended loop 1 Iscale LSB value")


        ' ------------------------------------------------------------------------------------------------

        ' Loop 2
        If Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases <> 0 Then

            OCPThreshold = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOP_2_OCP_THR) * 2
            ' Loop 2 reuses the Iscale variables and the MSB/LSB locals from loop 1. Every one of
            ' them is reassigned before use, so nothing carries over between the loops.
            LLRegVale = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOP_2_LL_REG) * 0.05
            DCR = LLRegVale
            NumberOfPhases = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
            InductanceSummation = OCPThreshold * NumberOfPhases * LLRegVale

            If InductanceSummation < 120 Then
                IGainValue = 2
                correctValue = 8
            ElseIf InductanceSummation < 240 Then
                IGainValue = 1
                correctValue = 4
            Else
                IGainValue = 0
                correctValue = 2
            End If

            Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_I_GAIN, IGainValue, "Recommended loop 2 Igain value")


            If DCR = 0 Then
                Select Case Mode
                    Case "VR12"
                        Iscale = (1.25 / (0.8184000000000001 * correctValue)) * 2048
                    Case "VR125"
                        Iscale = (1.25 / (1.0741500000000002 * correctValue)) * 2048
                    Case Else
                        Iscale = (1.25 / (0.8184000000000001 * correctValue)) * 2048
                End Select

            Else
                Iscale = 1.25 / (1023 * DCR * 0.001 * correctValue) * 2048
            End If

            MSB = Bin2Int(Int2Bin(CInt(Iscale), 13).Substring(0, 5), False)
            LSB = Bin2Int(Int2Bin(CInt(Iscale), 13).Substring(5), False)

            Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_ISCALE_MSB, MSB, "Recommended loop 2 Iscale MSB value")
            Call CheckRegisterValue(BaxterRegisterList.Baxter.LOOP_2_ISCALE_LSB, LSB, "Recommended loop 2 Iscale LSB value")
        End If
    End Sub

    ''' <summary>
    ''' Appends an entry only when the live value differs from correctValue. The entry holds the
    ''' current value, the expected value as text, and the reason.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim CheckRegValue As Integer = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, register)
        If CheckRegValue <> correctValue Then
            Dim list As New stCheckerList
            list.Register = register
            list.Value = CheckRegValue
            list.NewValue = correctValue.ToString
            list.Explained = reason
            list.Warning = ""

            ' Writes into the next free slot and then advances the counter. The counter must be
            ' incremented after the write, or the next entry would overwrite this one.
            CheckerList(TotalCheckerList) = list
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' Reports a value outside the inclusive range min..max. The suggested value is the midpoint
    ''' using integer division, so min 3 and max 8 suggest 5.
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim CheckRegValue As Integer = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, register)
        If CheckRegValue < min Or CheckRegValue > max Then
            Dim list As New stCheckerList
            list.Register = register
            list.Value = CheckRegValue
            list.NewValue = ((min + max) \ 2).ToString
            list.Explained = reason
            list.Warning = ""

            CheckerList(TotalCheckerList) = list
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' A value equal to value passes even when it lies outside min..max. Any other value is
    ''' reported only if it is also outside the range, and the suggestion is the range midpoint, not
    ''' value.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim CheckRegValue As Integer = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, register)
        If CheckRegValue <> value Then
            If CheckRegValue < min Or CheckRegValue > max Then
                Dim list As New stCheckerList
                list.Register = register
                list.Value = CheckRegValue
                list.NewValue = ((min + max) \ 2).ToString
                list.Explained = reason
                list.Warning = ""

                CheckerList(TotalCheckerList) = list
                TotalCheckerList += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds an entry unconditionally, even when the register already holds correctValue. The report
    ''' therefore always carries this register with its recommended value.
    ''' </summary>
    Private Sub UseCorrectValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim CheckRegValue As Integer = UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, register)

        ' this one will alwasy return a correct value
        Dim list As New stCheckerList
        list.Register = register
        list.Value = CheckRegValue
        list.NewValue = correctValue.ToString
        list.Explained = reason
        list.Warning = ""

        CheckerList(TotalCheckerList) = list
        TotalCheckerList += 1

    End Sub

    ''' <summary>
    ''' Subtracts a phase-dependent offset (0, 2, 3, 4, 5, 5, 6, 6 for 1 to 8 phases) and clamps the
    ''' result at 0. Phase counts outside 1 to 8 leave the value unchanged.
    ''' </summary>
    Private Function ModifyKp(ByVal nudKpValue As Integer, ByVal numberOfPhases As Integer) As Integer
        ' FW Baxter only
        Select Case numberOfPhases
            Case 1
                nudKpValue = nudKpValue
            Case 2
                nudKpValue = nudKpValue - 2
            Case 3
                nudKpValue = nudKpValue - 3
            Case 4
                nudKpValue = nudKpValue - 4
            Case 5
                nudKpValue = nudKpValue - 5
            Case 6
                nudKpValue = nudKpValue - 5
            Case 7
                nudKpValue = nudKpValue - 6
            Case 8
                nudKpValue = nudKpValue - 6
        End Select
        If nudKpValue < 0 Then nudKpValue = 0
        Return nudKpValue
    End Function

    ''' <summary>
    ''' Adds back the same offsets ModifyKp subtracts and clamps the result at 63. For example,
    ''' ModifyKp(10, 4) = 6 and ReverseKp(6, 4) = 10. The round trip does not hold once a clamp
    ''' applies: ModifyKp(2, 4) = 0 and ReverseKp(0, 4) = 4.
    ''' </summary>
    Private Function ReverseKp(ByVal value As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value
            Case 2
                value = value + 2
            Case 3
                value = value + 3
            Case 4
                value = value + 4
            Case 5
                value = value + 5
            Case 6
                value = value + 5
            Case 7
                value = value + 6
            Case 8
                value = value + 6
        End Select
        If value > 63 Then value = 63
        Return value
    End Function

    ''' <summary>
    ''' Works like ModifyKp with larger offsets (0, 4, 6, 8, 9, 10, 11, 12), clamped at 0. For
    ''' example, 20 with 5 phases gives 11.
    ''' </summary>
    Private Function ModifyKd(ByVal nudKdValue As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                nudKdValue = nudKdValue
            Case 2
                nudKdValue = nudKdValue - 4
            Case 3
                nudKdValue = nudKdValue - 6
            Case 4
                nudKdValue = nudKdValue - 8
            Case 5
                nudKdValue = nudKdValue - 9
            Case 6
                nudKdValue = nudKdValue - 10
            Case 7
                nudKdValue = nudKdValue - 11
            Case 8
                nudKdValue = nudKdValue - 12
        End Select
        If nudKdValue < 0 Then nudKdValue = 0
        Return nudKdValue
    End Function

    ''' <summary>
    ''' Inverse of ModifyKd, clamped at 63. For example, 11 with 5 phases returns 20.
    ''' </summary>
    Private Function ReverseKd(ByVal value As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value
            Case 2
                value = value + 4
            Case 3
                value = value + 6
            Case 4
                value = value + 8
            Case 5
                value = value + 9
            Case 6
                value = value + 10
            Case 7
                value = value + 11
            Case 8
                value = value + 12
        End Select
        If value > 63 Then value = 63
        Return value
    End Function

    ''' <summary>
    ''' Works in the opposite direction to ModifyKp, adding the same offsets. No clamp is applied,
    ''' so the result can exceed any register range.
    ''' </summary>
    Private Function ModifyKpoles(ByVal nudKpolesValue As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                nudKpolesValue = nudKpolesValue
            Case 2
                nudKpolesValue = nudKpolesValue + 2
            Case 3
                nudKpolesValue = nudKpolesValue + 3
            Case 4
                nudKpolesValue = nudKpolesValue + 4
            Case 5
                nudKpolesValue = nudKpolesValue + 5
            Case 6
                nudKpolesValue = nudKpolesValue + 5
            Case 7
                nudKpolesValue = nudKpolesValue + 6
            Case 8
                nudKpolesValue = nudKpolesValue + 6
        End Select
        Return nudKpolesValue
    End Function

    ''' <summary>
    ''' Subtracts the ModifyKpoles offsets and clamps at 0. For example, 9 with 4 phases gives 5,
    ''' and 3 with 4 phases gives 0.
    ''' </summary>
    Private Function ReverseKpoles(ByVal value As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value
            Case 2
                value = value - 2
            Case 3
                value = value - 3
            Case 4
                value = value - 4
            Case 5
                value = value - 5
            Case 6
                value = value - 5
            Case 7
                value = value - 6
            Case 8
                value = value - 6
        End Select
        If value < 0 Then value = 0
        Return value
    End Function

    ''' <summary>
    ''' Assumes kpole is sorted ascending. The loop counts entries not above freq and stops at the
    ''' first entry above it. An empty array returns 0.
    ''' </summary>
    Private Function FindBestKpole(ByVal kpole() As Single, ByVal freq As Single) As Integer
        Dim index As Integer = 0
        Dim halfBin As Single
        Dim searchFreq As Single
        For Each k As Single In kpole
            searchFreq = k
            If freq < searchFreq Then
                Exit For
            Else
                halfBin = freq - searchFreq
                index += 1
            End If
        Next

        ' halfBin is the distance down to the last entry not above freq, and searchFreq is the
        ' first entry above it. A freq below the first entry returns 0, and a freq at or above
        ' the last entry returns kpole.Length - 1.
        If index = 0 Then
            Return 0
        ElseIf index = kpole.Length OrElse searchFreq - freq > halfBin Then
            Return index - 1
        Else
            Return index
        End If
    End Function

    ''' <summary>
    ''' Stores each column's width as a fraction of the list width, so a 150-pixel column in a
    ''' 600-pixel list stores 0.25. Setting formLoaded afterwards lets resize events use the ratios.
    ''' </summary>
    Private Sub BaxterChecker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim iCount As Integer
        For iCount = 0 To lvwChecker.Columns.Count - 1
            columnWidthCoefficient(iCount) = lvwChecker.Columns(iCount).Width / lvwChecker.Size.Width
        Next
        formLoaded = True
    End Sub

    Private Sub lvwChecker_SizeChanged(sender As Object, e As EventArgs) Handles lvwChecker.SizeChanged
        ' Without this guard, a resize during form construction would apply ratios that are still
        ' unset and collapse the columns.
        If formLoaded Then
            Dim iCount As Integer
            For iCount = 0 To lvwChecker.Columns.Count - 1
                ' Rescales each column from its stored ratio, so the 0.25 column becomes 200
                ' pixels when the list grows to 800.
                lvwChecker.Columns(iCount).Width = columnWidthCoefficient(iCount) * lvwChecker.Size.Width
            Next
        End If
    End Sub

End Class
