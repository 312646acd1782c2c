' Checks the selected device's register settings against fixed rules and collects every mismatch
' into a shared checker list. CheckMisc and CheckIGainIScale read current values through
' GetRegisterValue and pass expected values to CheckRegisterValue, which appends the register, its
' current value, a suggested value and a reason at index TotalCheckerList and then advances that
' count. CheckRegisterRange and CheckValueOrRange record findings the same way but suggest the
' midpoint of a range. All checks act on SelectedDeviceIndex, so it must be set first. At form
' load each listview column's width is stored as a fraction of the listview width, and resizing
' reapplies those fractions once formLoaded is set.
Partial Public Class SalemChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the rules one after another. Some expect a fixed value; others expect a value that
    ''' depends on other registers read first. Only mismatches reach the checker list.
    ''' </summary>
    Private Sub CheckMisc()
        'this sub implements all single value check vr12 solution dcrfb.doc document


        If SalemLoop1Phase(GetRegisterValue(SelectedDeviceIndex, Salem.LOOPS_CONFIGURATION)) >= 7.0 Then 'if phase 7 assigned to loop 1 (phase 7 OR phase 8)
            CheckRegisterValue(Salem.PHASE_7_GM_TRIM, 1, "set to 1 if phase 7 loop1") 'set g/m of self-resistance calibration for 12-phase signl loop
        Else 'if phase 7 assigned to loop 2
            CheckRegisterValue(Salem.PHASE_7_GM_TRIM, 0, "set to 0 if phase 7 is assigned as phase 2 Loop 2") 'set g/m of self-resistance calibration for 12-phase signl loop
        End If

        ' Only exactly 8 expects PHASE_8_GM_TRIM at 1. A result of 7 therefore expects the phase 7
        ' trim at 1 and the phase 8 trim at 0.
        If SalemLoop1Phase(GetRegisterValue(SelectedDeviceIndex, Salem.LOOPS_CONFIGURATION)) = 8.0 Then 'if phase 8 assigned to loop 1
            CheckRegisterValue(Salem.PHASE_8_GM_TRIM, 1, "set to 1 if phase 8 loop1") 'set g/m of self-resistance calibration for 12-phase signl loop
        Else 'if phase 8 assigned to loop 2
            CheckRegisterValue(Salem.PHASE_8_GM_TRIM, 0, "set to 0 if phase 8 is assigned as phase 1 for Loop 2") 'set g/m of self-resistance calibration for 12-phase signl loop
        End If

        ' The expected value comes from another register, so these two pass whenever the model and
        ' revision fields equal PRODUCT_ID and SILICON_VER.
        CheckRegisterValue(Salem.PMBUS_MFR_MODEL, GetRegisterValue(SelectedDeviceIndex, Salem.PRODUCT_ID), "= REG 1F, correct product ID")
        CheckRegisterValue(Salem.PMBUS_MFR_REVISION, GetRegisterValue(SelectedDeviceIndex, Salem.SILICON_VER), "= REG FA, correct Si REV")
        CheckRegisterValue(Salem.DONT_STOP_DAC, 1, "Recommended value")

        ' VAUX_EN is not examined at all when the second sensor is off.
        If GetRegisterValue(SelectedDeviceIndex, Salem.SECOND_TSEN_EN_REG) = 1 Then CheckRegisterValue(Salem.VAUX_EN, 0, "Vaux and Tsen2 cannot both be enabled") 'per vr12 dcrfb doc: Vaux and Tsen2 cannot both be enabled

        CheckRegisterValue(Salem.LOOP_1_P_ACTIVE_PSI, 0, "loop_1_p_active_psi cannot be 1")

        If GetRegisterValue(SelectedDeviceIndex, Salem.VIN2_EN) = 0 Then 'if vin2 is not enabled
            ' Only a value of 1 is reported here, with 0 as the suggested value.
            If GetRegisterValue(SelectedDeviceIndex, Salem.VIN2_UV_HTH) = 1 Then CheckRegisterValue(Salem.VIN2_UV_HTH, 0, "vin2_uv_hth must be set to 0 if Vin2 is disabled")
            If GetRegisterValue(SelectedDeviceIndex, Salem.VIN2_UV_LTH) = 1 Then CheckRegisterValue(Salem.VIN2_UV_LTH, 0, "vin2_uv_lth must be set to 0 if Vin2 is disabled")
        End If

        ' For ASP1405I in AMD mode the three pin-function bits are held to fixed values whatever
        ' their current state. In other cases the first matching If or ElseIf decides which bits
        ' are checked, so at most one rule set applies.
        If Device(SelectedDeviceIndex).PartNumber = "ASP1405I" Then
            If Device(SelectedDeviceIndex).DeviceMode = "AMD" Then
                CheckRegisterValue(Salem.SECOND_ENABLE_FROM_PIN, 0, "IN AMD MODE, VR_SHDN#/CFP/ENL2/PWROK pin = PWMROK")
                CheckRegisterValue(Salem.CFP_EN, 0, "IN AMD MODE, VR_SHDN#/CFP/ENL2/PWROK pin = PWMROK")
                CheckRegisterValue(Salem.DISABLE_VR_SHUTDOWN_PIN, 1, "IN AMD MODE, VR_SHDN#/CFP/ENL2/PWROK pin = PWMROK")

            Else
                ' Order matters. With DISABLE_VR_SHUTDOWN_PIN at 0, SECOND_ENABLE_FROM_PIN and
                ' CFP_EN are both expected at 0, and the later branches are skipped even if those
                ' bits are set.
                If GetRegisterValue(SelectedDeviceIndex, Salem.DISABLE_VR_SHUTDOWN_PIN) = 0 Then 'if vr shutdown# is enabled
                    CheckRegisterValue(Salem.SECOND_ENABLE_FROM_PIN, 0, "second_enable_from_pin must be set to 0 if vr shutdown# is enabled")
                    CheckRegisterValue(Salem.CFP_EN, 0, "cfp_en must be set to 0 if disable_vr_shutdown_pin is enabled")
                ElseIf GetRegisterValue(SelectedDeviceIndex, Salem.SECOND_ENABLE_FROM_PIN) = 1 Then  'if Second_Enable_from_pin is enabled
                    CheckRegisterValue(Salem.PAD_OUTPUT_MODE, 0, "pad_output_mode must be set to 0 if second_enable_from_pin is enabled")
                    CheckRegisterValue(Salem.CFP_EN, 0, "cfp_en must be set to 0 if second_enable_from_pin is enabled")
                ElseIf GetRegisterValue(SelectedDeviceIndex, Salem.CFP_EN) = 1 Then  'if cfp_en is enabled
                    CheckRegisterValue(Salem.DISABLE_VR_SHUTDOWN_PIN, 1, "disable_vr_shutdown_pin must be set to 1 when cfp_en is set to high.")
                    CheckRegisterValue(Salem.SECOND_ENABLE_FROM_PIN, 0, "second_enable_from_pin must be set to 0 when cfp_en is set to high.")
                End If
            End If
        Else
            ' Other parts have no shutdown-pin branch, so SECOND_ENABLE_FROM_PIN takes precedence
            ' over CFP_EN.
            If GetRegisterValue(SelectedDeviceIndex, Salem.SECOND_ENABLE_FROM_PIN) = 1 Then  'if Second_Enable_from_pin is enabled
                CheckRegisterValue(Salem.PAD_OUTPUT_MODE, 0, "pad_output_mode must be set to 0 if second_enable_from_pin is enabled")
                CheckRegisterValue(Salem.CFP_EN, 0, "cfp_en must be set to 0 if second_enable_from_pin is enabled")
            ElseIf GetRegisterValue(SelectedDeviceIndex, Salem.CFP_EN) = 1 Then  'if cfp_en is enabled
                CheckRegisterValue(Salem.DISABLE_VR_SHUTDOWN_PIN, 1, "disable_vr_shutdown_pin must be set to 1 when cfp_en is set to high.")
                CheckRegisterValue(Salem.SECOND_ENABLE_FROM_PIN, 0, "second_enable_from_pin must be set to 0 when cfp_en is set to high.")
            End If
        End If


        ' DELAY_MODE is only constrained when SEQUENCE_MODE is 0; other sequence modes leave it
        ' unchecked.
        If (GetRegisterValue(SelectedDeviceIndex, Salem.SEQUENCE_MODE) = 0) Then 'disabled
            CheckRegisterValue(Salem.DELAY_MODE, 0, "delay_mode must be set to 0 if sequence_mode is 0")
        End If

        CheckRegisterValue(Salem.VR_SETTLED_AT_0, 1, "vr_settled_at_0 must be set to 1 to comply with VR12.5 spec")
        CheckRegisterValue(Salem.DIG_REG_CLAMP_DISABLE, 0, "Allow 1.8V reference to sink surrent")

        ' Only phase multiplier code 3 requires the matching DE_X2 bit; other codes leave it
        ' unchecked.
        If GetRegisterValue(SelectedDeviceIndex, Salem.LOOP_1_PHASE_MULT) = 3 Then CheckRegisterValue(Salem.LOOP_1_DE_X2, 1, "Quad mode") 'quad mode, 1 spike of CD/load step
        If GetRegisterValue(SelectedDeviceIndex, Salem.LOOP_2_PHASE_MULT) = 3 Then CheckRegisterValue(Salem.LOOP_2_DE_X2, 1, "Quad mode") 'quad mode, 1 spike of CD/load step

        CheckRegisterValue(Salem.RST_IS_NULL, 0, " value must = 0") 'set during POR

    End Sub

    ''' <summary>
    ''' Derives a recommended gain code for each loop from a ripple estimate. It then computes
    ''' Iscale from that gain and the load line and splits Iscale into two register fields. Loop 2
    ''' repeats these steps with its own registers unless it has no phases.
    ''' </summary>
    Private Sub CheckIGainIScale()
        'this subs implements VR12, Salem Checks Ver 2.4 IGain, Iscale Choice
        'LOOP_x_IScale should be programmed according to Table 9-9 of Salem (1.25/(1023 x L1PI_RS x 0.001 x Igain))x2048)
        'check "suggested" vs "recommended" iscale & igain values


        Dim Iscale As Single
        Dim iGainFactor As Single
        Dim iGainCode As Integer
        Dim Iscale_MSB As Integer
        Dim Iscale_LSB As Integer
        Dim Iripple As Integer
        Dim LL_REG As Single
        Dim NumberOfPhases As Integer
        Dim ocp_tH As Single

        ocp_tH = GetRegisterValue(SelectedDeviceIndex, Salem.LOOP_1_OCP_THR) * 2
        LL_REG = GetRegisterValue(SelectedDeviceIndex, Salem.LOOP_1_LL_REG) * 0.025
        NumberOfPhases = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        ' Assigning the Single product to an Integer rounds it. Example: an OCP code of 10 gives
        ' 20, an LL code of 20 gives 0.5, and with 4 phases 20 × 4 × 0.5 = 40, which is under 120,
        ' so the code is 2 and the gain 8. A zero load line makes the product 0, which always
        ' selects code 2.
        Iripple = ocp_tH * NumberOfPhases * LL_REG
        ' iGainCode is the register code and iGainFactor the matching gain: code 2 is gain 8,
        ' code 1 is gain 4 and code 0 is gain 2. The two must stay paired.
        If Iripple < 120 Then 'amp
            iGainCode = 2
            iGainFactor = 8
        ElseIf Iripple < 240 Then 'amp
            iGainCode = 1
            iGainFactor = 4
        Else
            iGainCode = 0
            iGainFactor = 2
        End If

        CheckRegisterValue(Salem.LOOP_1_I_GAIN, iGainCode, "Recommended loop 1 Igain value")

        ' A zero load line would divide by zero in the general formula, so a mode-dependent
        ' constant replaces 1023 × LL × 0.001. The constants equal 1023 × 0.001 times 0.8, 1.05
        ' and 1.0, and an unlisted mode uses the VR12 constant.
        If LL_REG = 0 Then 'assume there is no loadline
            Select Case Mode
                Case "VR12"
                    Iscale = CSng((1.25 / (0.8184000000000001 * iGainFactor)) * 2048)
                Case "VR125"
                    Iscale = CSng((1.25 / (1.0741500000000002 * iGainFactor)) * 2048)
                Case "VR13", "IMVP8"
                    Iscale = CSng((1.25 / (1.0230000000000001 * iGainFactor)) * 2048)
                Case Else
                    Iscale = CSng((1.25 / (0.8184000000000001 * iGainFactor)) * 2048)
            End Select
        Else
            ' Example: with LL 0.5 and gain 8 the divisor is 1023 × 0.5 × 0.001 × 8 = 4.092. Then
            ' 1.25 / 4.092 × 2048 ≈ 625.6, which CInt rounds to 626 below.
            Iscale = CSng((1.25 / (1023 * LL_REG * 0.001 * iGainFactor)) * 2048)

        End If

        ' The 13-digit binary text is split at character 5: the leading 5 digits form the MSB
        ' field and the remaining 8 the LSB field. For 626 the text is 0001001110010, giving MSB 2
        ' and LSB 114, and 2 × 256 + 114 = 626.
        Iscale_MSB = Bin2Int(Int2Bin(CInt(Iscale), 13).Substring(0, 5), False)
        Iscale_LSB = Bin2Int(Int2Bin(CInt(Iscale), 13).Substring(5), False)


        CheckRegisterValue(Salem.LOOP_1_ISCALE_MSB, Iscale_MSB, "Recommended loop 1 Iscale MSB value")
        CheckRegisterValue(Salem.LOOP_1_ISCALE_LSB, Iscale_LSB, "Recommended loop 1 Iscale LSB value")

        'Same thing for loop 2

        If Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases = 0 Then Exit Sub 'one loop mode

        ' Loop 2 uses its own OCP and load-line registers, scaling the load-line code by 0.05, and
        ' its own phase count. The gain bands and Iscale formulas below match loop 1.
        ocp_tH = GetRegisterValue(SelectedDeviceIndex, Salem.LOOP_2_OCP_THR) * 2
        LL_REG = GetRegisterValue(SelectedDeviceIndex, Salem.LOOP_2_LL_REG) * 0.05
        NumberOfPhases = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases

        Iripple = ocp_tH * NumberOfPhases * LL_REG
        If Iripple < 120 Then 'amp
            iGainCode = 2
            iGainFactor = 8
        ElseIf Iripple < 240 Then 'amp
            iGainCode = 1
            iGainFactor = 4
        Else
            iGainCode = 0
            iGainFactor = 2
        End If
        CheckRegisterValue(Salem.LOOP_2_I_GAIN, iGainCode, "Recommended loop 2 Igain value")


        If LL_REG = 0 Then 'assume there is no loadline
            Select Case Mode
                Case "VR12"
                    Iscale = CSng((1.25 / (0.8184000000000001 * iGainFactor)) * 2048)
                Case "VR125"
                    Iscale = CSng((1.25 / (1.0741500000000002 * iGainFactor)) * 2048)
                Case "VR13", "IMVP8"
                    Iscale = CSng((1.25 / (1.0230000000000001 * iGainFactor)) * 2048)
                Case Else
                    Iscale = CSng((1.25 / (0.8184000000000001 * iGainFactor)) * 2048)

            End Select
        Else
            Iscale = CSng((1.25 / (1023 * LL_REG * 0.001 * iGainFactor)) * 2048)

        End If

        Iscale_MSB = Bin2Int(Int2Bin(CInt(Iscale), 13).Substring(0, 5), False)
        Iscale_LSB = Bin2Int(Int2Bin(CInt(Iscale), 13).Substring(5), False)


        CheckRegisterValue(Salem.LOOP_2_ISCALE_MSB, Iscale_MSB, "Recommended loop 2 Iscale MSB value")
        CheckRegisterValue(Salem.LOOP_2_ISCALE_LSB, Iscale_LSB, "Recommended loop 2 Iscale LSB value")


    End Sub

    ''' <summary>
    ''' Adds an entry only when the current value differs from the expected one; equal values leave
    ''' the list and count untouched. CheckerList needs room at index TotalCheckerList, because
    ''' nothing here grows it.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim tmpValue As Integer
        Dim checkerEntry As stCheckerList

        tmpValue = GetRegisterValue(SelectedDeviceIndex, register)
        If tmpValue <> correctValue Then
            checkerEntry = New stCheckerList
            checkerEntry.Register = register
            checkerEntry.Value = tmpValue
            checkerEntry.NewValue = CInt(correctValue.ToString)
            checkerEntry.Explained = reason
            checkerEntry.Warning = ""
            CheckerList(TotalCheckerList) = checkerEntry
            TotalCheckerList = TotalCheckerList + 1
        End If

    End Sub

    ''' <summary>
    ''' The range includes both bounds. The suggested value is the integer midpoint, so min 3 and
    ''' max 8 give (3 + 8) \ 2 = 5.
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim tmpValue As Integer
        Dim checkerEntry As stCheckerList

        tmpValue = GetRegisterValue(SelectedDeviceIndex, register)
        If tmpValue < min Or tmpValue > max Then
            checkerEntry = New stCheckerList
            checkerEntry.Register = register
            checkerEntry.Value = tmpValue
            checkerEntry.NewValue = CInt(((min + max) \ 2).ToString)
            checkerEntry.Explained = reason
            checkerEntry.Warning = ""
            CheckerList(TotalCheckerList) = checkerEntry
            TotalCheckerList = TotalCheckerList + 1
        End If

    End Sub

    ''' <summary>
    ''' A register passes if it equals value or lies within min to max. The suggestion ignores value
    ''' and uses the range midpoint, so for value 0 and range 4 to 10 a reading of 2 is reported
    ''' with 7 suggested.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim tmpValue As Integer
        Dim checkerEntry As stCheckerList

        tmpValue = GetRegisterValue(SelectedDeviceIndex, register)
        If tmpValue <> value And (tmpValue < min Or tmpValue > max) Then
            checkerEntry = New stCheckerList
            checkerEntry.Register = register
            checkerEntry.Value = tmpValue
            checkerEntry.NewValue = CInt(((min + max) \ 2).ToString)
            checkerEntry.Explained = reason
            checkerEntry.Warning = ""
            CheckerList(TotalCheckerList) = checkerEntry
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

    Private Sub SalemChecker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        'initiate the listview so it fits nicely 
        For i = 0 To lvwChecker.Columns.Count - 1
            ' Each column's share of the listview width is stored so later resizes keep the same
            ' proportions; for example, a 100-pixel column in a 400-pixel listview stores 0.25.
            columnWidthCoefficient(i) = lvwChecker.Columns(i).Width / lvwChecker.Size.Width
        Next
        ' The flag is set only after every coefficient exists, which keeps the SizeChanged handler
        ' from using coefficients that are not yet filled.
        formLoaded = True


    End Sub


    ''' <summary>
    ''' Before load finishes nothing is resized. Afterwards the stored 0.25 share becomes a
    ''' 200-pixel column when the listview grows to 800 pixels.
    ''' </summary>
    Private Sub lvwChecker_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChecker.SizeChanged
        Dim i As Integer
        If formLoaded Then
            For i = 0 To lvwChecker.Columns.Count - 1
                lvwChecker.Columns(i).Width = columnWidthCoefficient(i) * lvwChecker.Size.Width
            Next
        End If
    End Sub
End Class
