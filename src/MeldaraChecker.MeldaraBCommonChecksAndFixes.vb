' Compares the register settings of the selected device with recommended values and lets the user
' write chosen corrections back. The check button clears the shared counter TotalCheckerList and
' runs the routines for the device family. These routines call the CheckRegister helpers, which
' append a stCheckerList entry to CheckerList for each setting that needs attention. The entries
' are then shown in lvwChecker, one numbered row each. The fix buttons turn a row number back into
' a CheckerList index and splice the proposed value into the device's byte buffer through
' UpdateRegisterValue. A check must therefore run before a fix, and the list must not be rebuilt
' between the two.
Option Explicit On

Partial Public Class MeldaraChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the MeldaraB checks that apply to every application profile: interlocks between enable
    ''' bits, phase-count limits, compensation gain ranges chosen by loadline, and pole placement
    ''' measured against the switching period. Each check only appends to CheckerList through the
    ''' helpers. The Kpole and Kpole2 tables are searched by FindBestKpole, which expects them in
    ''' ascending order.
    ''' </summary>
    Private Sub checkBMisc()
        Dim Kpole() As Single = New Single() {152240, 183452, 214933, 246690, 311061, 376621, 443437, 511574, _
                                              652110, 798882, 952654, 1114326, 1465873, 1865065, 2329453, 2887435}

        Dim Kpole2() As Single = New Single() {76120, 91726, 107466, 123345, 155530, 188311, 221718, 255787, _
                                              326055, 399441, 476327, 557163, 732936, 932532, 1164726, 1443717}

        ' The two registers are kept opposite: OC_EN is proposed as 0 when current limiting is
        ' enabled, and as 1 otherwise.
        If GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.CURRENT_LIMITING_EN) = 1 Then
            CheckRegisterValue(MeldaraBRegisterList.MeldaraB.OC_EN, 0, "Enable or disable if Constant Current Limit is set.")
        Else
            CheckRegisterValue(MeldaraBRegisterList.MeldaraB.OC_EN, 1, "Enable or disable if Constant Current Limit is set.")
        End If

        If GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.VR_HOT_MODE) = 2 Then
            CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DELAY_OCP, 1, "Always 0 unless VRHOT Pin Function is set to 2.")
        Else
            CheckRegisterValue(MeldaraBRegisterList.MeldaraB.DELAY_OCP, 0, "Always 0 unless VRHOT Pin Functio is set to 2.")
        End If

        ' Loop 2 Imax is checked only when the device has two loops and loop 2 has no phases.
        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            If Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases = 0 Then
                CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_ICC_MAX, 255, "Loop 2 Imax setting needs to be 255 when Loop 2 is not used")
            End If
        End If

        If GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.VAUX_EN) = 1 Then
            CheckRegisterValue(MeldaraBRegisterList.MeldaraB.SECOND_TSEN_EN_REG, 0, "TSEN2 Enable  and VAUX Enable can not both be set.")
        End If

        Dim PhaseNo As Integer = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases

        ' An entry is added only when the loop has more phases than the register allows, which is
        ' its value plus 1. For example, 4 phases with the register at 2 gives 4 > 3, so 3 is
        ' proposed. A register at 3 or higher is left alone.
        If PhaseNo > GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_P_ACTIVE_REGISTER) + 1 Then CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_P_ACTIVE_REGISTER, PhaseNo - 1, "Set so that it allows the maximum phases as set by Loops Config for Loop 1.")

        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            PhaseNo = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
            If PhaseNo > GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_P_ACTIVE_REGISTER) + 1 Then CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_P_ACTIVE_REGISTER, PhaseNo - 1, "Set so that it allows the maximum phases as set by Loops Config for Loop 2.")
        End If

        If GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_ICC_MAX) > 64 Then CheckRegisterValue(MeldaraBRegisterList.MeldaraB.CURRENT_REPORT_RESOLUTION, 0, "Iout Reporting runs out of range if set to 0.25A resolution and Icc_max > 64A.")
        ' For address 0 or 10, 8 is proposed. CheckRegisterValue then compares the current value
        ' with 8, so an entry is always added in this case.
        If GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.I2C_ADDRESS) = 0 Or GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.I2C_ADDRESS) = 10 Then CheckRegisterValue(MeldaraBRegisterList.MeldaraB.I2C_ADDRESS, 8, "Can not be set to 0x00 or test mode address 0x0A.")

        If GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.CURRENT_REPORT_RESOLUTION) = 1 Then CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_CURRENT_OFFSET_RESOLUTION, 1, "Match the current reporting resolution.")

        ' LL_REG × 0.05 ≤ 1 holds for LL_REG up to 20. At 20 the Kp range is 22–32, and
        ' CheckRegisterRange proposes the midpoint (22 + 32) \ 2 = 27. At 21 the product is 1.05,
        ' so the 15–24 range applies.
        If GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_LL_REG) * 0.05 <= 1 Then
            CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_KP, 22, 32, "'Recommended Range for Low/No Load Line.")
        Else
            CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_KP, 15, 24, "'Recommended Range for Load Line greater than 1mOhm.")
        End If
        CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_KI, 12, 24, "Recommended Range.")

        If GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_LL_REG) * 0.05 <= 1 Then
            CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_KD, 28, 36, "'Recommended Range for Low/No Load Line.")
        Else
            CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_1_KD, 10, 26, "'Recommended Range for Load Line greater than 1mOhm.")
        End If

        ' Each decoded text is cut at its first space and converted to Single, so it must start
        ' with a number followed by a space. With no space, IndexOf returns -1 and Substring
        ' throws. The conversion from String is implicit and follows the current culture.
        Dim displayargument As String = DecodeRegisterValue("Meldara", MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE1.Name, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE1), Nothing)
        Dim displayarg As Single = displayargument.Substring(0, displayargument.IndexOf(" "))
        displayargument = DecodeRegisterValue("Meldara", MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE2.Name, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE2), Nothing)
        Dim displayarg2 As Single = displayargument.Substring(0, displayargument.IndexOf(" "))
        displayargument = DecodeRegisterValue("Meldara", MeldaraBRegisterList.MeldaraB.LOOP_1_SW_PERIOD.Name, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_SW_PERIOD), Nothing)
        Dim swPeriod As Single = displayargument.Substring(0, displayargument.IndexOf(" "))

        ' Kpole1 passes when it lies between a quarter of the switching period and the full
        ' period. Kpole2 passes when it lies between half and one and a half periods. In both
        ' cases the proposed index is looked up at 0.75 × swPeriod × 1000 in the matching table
        ' and then shifted down by ReverseKpoles according to the phase count.
        If displayarg < swPeriod * 0.25 Or displayarg > swPeriod Then CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE1, ReverseKpoles(FindBestKpole(Kpole, 0.75 * swPeriod * 1000), l1NoPhases), "Recommended Range is between 1/4 Fsw and Fsw.")
        If displayarg2 < swPeriod * 0.5 Or displayarg2 > swPeriod * 1.5 Then CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE2, ReverseKpoles(FindBestKpole(Kpole2, 0.75 * swPeriod * 1000), l1NoPhases), "Recommended Range is between 1/2 Fsw and 1.5 Fsw.")

        ' Repeats the loop 1 gain and pole checks for loop 2 when the device has two loops. The
        ' loop 2 phase count is used for the Kpole shift.
        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            If GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_LL_REG) * 0.05 <= 1 Then
                CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_KP, 22, 32, "'Recommended Range for Low/No Load Line.")
            Else
                CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_KP, 15, 24, "'Recommended Range for Load Line greater than 1mOhm.")
            End If
            CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_KI, 12, 24, "Recommended Range.")

            If GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_LL_REG) * 0.05 <= 1 Then
                CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_KD, 28, 36, "'Recommended Range for Low/No Load Line.")
            Else
                CheckRegisterRange(MeldaraBRegisterList.MeldaraB.LOOP_2_KD, 10, 26, "'Recommended Range for Load Line greater than 1mOhm.")
            End If

            displayargument = DecodeRegisterValue("Meldara", MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE1.Name, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE1), Nothing)
            Dim displayarg4 As Single = displayargument.Substring(0, displayargument.IndexOf(" "))
            displayargument = DecodeRegisterValue("Meldara", MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE2.Name, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE2), Nothing)
            Dim displayarg5 As Single = displayargument.Substring(0, displayargument.IndexOf(" "))
            displayargument = DecodeRegisterValue("Meldara", MeldaraBRegisterList.MeldaraB.LOOP_2_SW_PERIOD.Name, GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_SW_PERIOD), Nothing)
            Dim swPeriod2 As Single = displayargument.Substring(0, displayargument.IndexOf(" "))
            If displayarg4 < swPeriod2 * 0.25 Or displayarg4 > swPeriod2 Then CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE1, ReverseKpoles(FindBestKpole(Kpole, 0.75 * swPeriod2 * 1000), Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases), "Recommended Range is between 1/4 Fsw and Fsw.")
            If displayarg5 < swPeriod2 * 0.5 Or displayarg5 > swPeriod2 * 1.5 Then CheckRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE2, ReverseKpoles(FindBestKpole(Kpole2, 0.75 * swPeriod2 * 1000), Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases), "Recommended Range is between 1/2 Fsw and 1.5 Fsw.")
        End If

    End Sub
#Region " Check Sub Routines for IR3590/IR3595 "

    ''' <summary>
    ''' Proposes Igain and Iscale for each loop from its over-current threshold, phase count and
    ''' loadline. Igain is chosen by the product of the three: below 120 it is 2, below 240 it is 1,
    ''' and otherwise 0. A product of 150, for example, gives Igain 1 and factor 4.
    ''' </summary>
    Private Sub CheckBIGainIScale()

        Dim PhaseNoL1 As Integer = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        Dim PhaseNoL2 As Integer

        ' The loop 1 threshold register is scaled by 0.25 and the loadline register by 0.05 before
        ' they are multiplied.
        Dim OCPL1 As Single = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_OCP_THR) * 0.25
        Dim Rslope As Single = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_LL_REG) * 0.05

        Dim multiplicationfactor As Single = OCPL1 * PhaseNoL1 * Rslope
        Dim IgainL1 As Integer = 0
        Dim Igain_factorL1 As Integer
        Dim Igain_factorL2 As Integer
        If multiplicationfactor < 120 Then
            IgainL1 = 2
            Igain_factorL1 = 8
        ElseIf multiplicationfactor < 240 Then
            IgainL1 = 1
            Igain_factorL1 = 4
        Else
            IgainL1 = 0
            Igain_factorL1 = 2
        End If


        CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_I_GAIN, IgainL1, "Recommended loop 1 Igain value")
        ' The Igain factor is 2 ^ (Igain + 1). Example: OCP register 120 (30), 4 phases and LL_REG
        ' 10 (0.5) give a product of 60, so Igain is 2 and the factor is 8. That makes 1.25 /
        ' (1023 × 0.5 × 0.001 × 8) × 2048, about 625.6. With LL_REG at zero there is no Iscale to
        ' suggest, so the loop 1 Iscale check is skipped.
        Dim lRegisterFloat As Single
        Dim lRegisterBinary As String
        Dim iscale_high As Integer
        Dim iscale_low As Integer
        If Rslope <> 0 Then
            lRegisterFloat = (1.25 / (1023 * Rslope * 0.001 * Igain_factorL1)) * 2048
            ' The 13-character binary string is split so that its first five characters form the
            ' MSB field and the remaining eight form the LSB field. The two registers together
            ' therefore carry the 13-bit Iscale.
            lRegisterBinary = Int2Bin(lRegisterFloat, 13)
            iscale_high = Bin2Int(lRegisterBinary.Substring(0, 5), False)
            iscale_low = Bin2Int(lRegisterBinary.Substring(5), False)

            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB, iscale_high, "Recommended loop 1 Iscale MSB value")
            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_ISCALE_LSB, iscale_low, "Recommended loop 1 Iscale LSB value")
        End If

        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then

            PhaseNoL2 = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases

            ' The loop 2 threshold register is scaled by 2 here before it enters the product.
            Dim OCPL2 As Single = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_OCP_THR) * 2
            Dim RslopeL2 As Single = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_LL_REG) * 0.05
            multiplicationfactor = OCPL2 * PhaseNoL2 * RslopeL2
            ' IgainL1 is reused to hold the loop 2 gain. Igain_factorL2 keeps the matching factor
            ' for the loop 2 Iscale formula.
            IgainL1 = 0
            If multiplicationfactor < 120 Then
                IgainL1 = 2
                Igain_factorL2 = 8
            ElseIf multiplicationfactor < 240 Then
                IgainL1 = 1
                Igain_factorL2 = 4
            Else
                IgainL1 = 0
                Igain_factorL2 = 2
            End If

            CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_I_GAIN, IgainL1, "Recommended loop 2 Igain value")
            ' As for loop 1, no loadline means no Iscale to suggest.
            If RslopeL2 <> 0 Then
                lRegisterFloat = (1.25 / (1023 * RslopeL2 * 0.001 * Igain_factorL2)) * 2048
                lRegisterBinary = Int2Bin(lRegisterFloat, 13)
                iscale_high = Bin2Int(lRegisterBinary.Substring(0, 5), False)
                iscale_low = Bin2Int(lRegisterBinary.Substring(5), False)

                CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB, iscale_high, "Recommended loop 2 Iscale MSB value")
                CheckRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_ISCALE_LSB, iscale_low, "Recommended loop 2 Iscale LSB value")
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds the whole check list. It resets TotalCheckerList and runs the routines for the
    ''' device family. Of the profile routines, only the one for the first checked radio button
    ''' runs. The misc and Igain/Iscale checks always run for the family. Any other family adds no
    ''' entries, so the list view just ends up empty.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim IndexList As Integer
        Dim LvwItm As ListViewItem

        ' Resetting the counter discards the previous entries. The helpers write from index 0
        ' again and overwrite the old CheckerList slots.
        TotalCheckerList = 0
        Select Case Device(SelectedDeviceIndex).Family
            Case "Meldara"
                If radIR3595CPUPVID.Checked Then
                    CheckIR3595CPUPVID()
                ElseIf radIR3595GPUPWM.Checked Then
                    CheckIR3595GPUPWM()
                ElseIf radIR3595GPUPVID.Checked Then
                    CheckIR3595GPUPVID()
                ElseIf radIR3595MEMPVID.Checked Then
                    CheckIR3595MEMPVID()
                ElseIf radIR3595VOUT1.Checked Then
                    CheckIR3595Vout1()
                ElseIf radIR3590CPU.Checked Then
                    CheckIR3590CPU()
                ElseIf radIR3590VOUT.Checked Then
                    CheckIR3590Vout()
                End If
                checkMisc()
                CheckIGainIScale()
            Case "MeldaraB"
                If radIR3595CPUPVID.Checked Then
                    CheckIR3595BCPUPVID()
                ElseIf radIR3595GPUPWM.Checked Then
                    CheckIR3595BGPUPWM()
                ElseIf radIR3595GPUPVID.Checked Then
                    CheckIR3595BGPUPVID()
                ElseIf radIR3595MEMPVID.Checked Then
                    CheckIR3595BMEMPVID()
                ElseIf radIR3595VOUT1.Checked Then
                    CheckIR3595BVout1()
                ElseIf radIR3590CPU.Checked Then
                    CheckIR3590BCPU()
                ElseIf radIR3590VOUT.Checked Then
                    CheckIR3590BVout()
                End If
                checkBMisc()
                CheckBIGainIScale()
        End Select
        '--- Show list in listview
        Dim LvwColor() As Color = New Color() {Color.White, Color.LightGray}

        lvwChecker.Items.Clear()

        For IndexList = 0 To TotalCheckerList - 1
            ' The row text is the 1-based entry number. The fix handlers subtract 1 from it to
            ' find the CheckerList entry, so this numbering must stay in step with CheckerList.
            LvwItm = lvwChecker.Items.Add((IndexList + 1).ToString)
            LvwItm.SubItems.Add(CheckerList(IndexList).Register.Name)
            Dim address As String = Hex(CheckerList(IndexList).Register.Address)
            ' Offset counts from the most significant bit, with string position 0 as bit 7. The
            ' range shown is [7 − Offset : 8 − Offset − Length]. For example, Offset 2 and Length
            ' 3 cover bits [5:3].
            Dim offset As String = (7 - CheckerList(IndexList).Register.Offset).ToString
            Dim length As String = (8 - CheckerList(IndexList).Register.Offset - CheckerList(IndexList).Register.Length).ToString
            LvwItm.SubItems.Add("x" & address & "[" & offset & ":" & length & "]")
            LvwItm.SubItems.Add(CheckerList(IndexList).Value.ToString)
            LvwItm.SubItems.Add(CheckerList(IndexList).NewValue.ToString)
            LvwItm.SubItems.Add(CheckerList(IndexList).Explained)
            ' The seventh column, at index 6, starts empty. It holds the "X" mark toggled by
            ' lvwChecker_click and read by the fix buttons.
            LvwItm.SubItems.Add("")
            LvwItm.SubItems(0).BackColor = LvwColor(IndexList Mod 2)
        Next IndexList

    End Sub

#Region "Fixings"
    ''' <summary>
    ''' Returns the table index whose entry is nearest to freq, assuming the table rises. The loop
    ''' stops at the first entry above freq, leaving DiffOld as the gap to the entry below. If the
    ''' upper gap is larger, the lower index is returned. With {10, 20, 30} and freq 22, the gaps
    ''' are 2 and 8, so the result is 1. With freq 28, the gaps are 8 and 2, so the result is 2. A
    ''' freq below the first entry returns -1, and one above every entry returns the table length.
    ''' </summary>
    Private Function FindBestKpole(ByVal kpole() As Single, ByVal freq As Single) As Integer
        Dim kp1 As Single
        Dim DiffOld As Single
        Dim Kp2 As Single
        Dim lngindex As Integer = 0

        For Each Kp2 In kpole
            If freq < Kp2 Then Exit For
            DiffOld = freq - Kp2
            lngindex = lngindex + 1
        Next
        If (Kp2 - freq) > DiffOld Then
            FindBestKpole = lngindex - 1
        Else
            FindBestKpole = lngindex
        End If

    End Function

    ''' <summary>
    ''' Appends an entry only when the register differs from correctValue. The current value and the
    ''' proposal are stored for display, and the proposal is kept as text.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim lvwItem As stCheckerList

        Dim registerValue As Integer = GetRegisterValue(SelectedDeviceIndex, register)
        If Not (registerValue = correctValue) Then
            ' Assigning Nothing resets every field of the structure. This stops values from an
            ' earlier entry from carrying over.
            lvwItem = Nothing
            lvwItem.Register = register
            lvwItem.Value = registerValue
            lvwItem.NewValue = correctValue.ToString
            lvwItem.Explained = reason
            lvwItem.Warning = ""
            ' Entries are written at the TotalCheckerList slot, and the counter then moves on. The
            ' counter is what btnCheck_Click uses as the row count.
            CheckerList(TotalCheckerList) = lvwItem
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

    ''' <summary>
    ''' Adds an entry only when the register equals invalidValue. The proposed value is the current
    ''' value plus 5.
    ''' </summary>
    Private Sub CheckInvalidRegisterValue(ByVal register As stRegisterList, ByVal invalidValue As Integer, ByVal reason As String)
        Dim lvwItem As stCheckerList
        'Check for incorrect register setting & create fix list.
        Dim registerValue As Integer = GetRegisterValue(SelectedDeviceIndex, register)
        If registerValue = invalidValue Then
            lvwItem = Nothing
            lvwItem.Register = register
            lvwItem.Value = registerValue
            lvwItem.NewValue = (registerValue + 5).ToString
            lvwItem.Explained = reason
            lvwItem.Warning = ""
            CheckerList(TotalCheckerList) = lvwItem
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

    ''' <summary>
    ''' Flags values outside min..max, inclusive at both ends. The proposal is the integer midpoint,
    ''' so 12–24 proposes 18 and 15–24 proposes 19.
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim lvwItem As stCheckerList

        'Check for incorrect register setting & create fix list.
        Dim registerValue As Integer = GetRegisterValue(SelectedDeviceIndex, register)
        If registerValue < min Or registerValue > max Then
            lvwItem = Nothing
            lvwItem.Register = register
            lvwItem.Value = registerValue
            lvwItem.NewValue = ((min + max) \ 2).ToString
            lvwItem.Explained = reason
            lvwItem.Warning = ""
            CheckerList(TotalCheckerList) = lvwItem
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

    ''' <summary>
    ''' The value -1 in any argument means that argument is not given. With all three given, a
    ''' register passes if it equals value or lies in the range. With value 0 and range 10–20, both
    ''' 0 and 15 pass, while 25 is flagged with 15. With only value, an exact match is required.
    ''' With only both bounds, only the range applies. In any other combination nothing is checked.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim lvwItem As stCheckerList

        Dim registerValue As Integer = GetRegisterValue(SelectedDeviceIndex, register)

        If value <> -1 And min <> -1 And max <> -1 Then
            If Not (registerValue = value) And (registerValue < min Or registerValue > max) Then
                lvwItem = Nothing
                lvwItem.Register = register
                lvwItem.Value = registerValue
                lvwItem.NewValue = ((min + max) \ 2).ToString
                lvwItem.Explained = reason
                lvwItem.Warning = ""
                CheckerList(TotalCheckerList) = lvwItem
                TotalCheckerList = TotalCheckerList + 1
            End If
        Else
            If value <> -1 Then
                If Not (registerValue = value) Then
                    lvwItem = Nothing
                    lvwItem.Register = register
                    lvwItem.Value = registerValue
                    lvwItem.NewValue = value.ToString
                    lvwItem.Explained = reason
                    lvwItem.Warning = ""
                    CheckerList(TotalCheckerList) = lvwItem
                    TotalCheckerList = TotalCheckerList + 1
                End If
            ElseIf min <> -1 And max <> -1 Then
                If registerValue < min Or registerValue > max Then
                    lvwItem = Nothing
                    lvwItem.Register = register
                    lvwItem.Value = registerValue
                    lvwItem.NewValue = ((min + max) \ 2).ToString
                    lvwItem.Explained = reason
                    lvwItem.Warning = ""
                    CheckerList(TotalCheckerList) = lvwItem
                    TotalCheckerList = TotalCheckerList + 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Always appends an entry, even when the register already holds correctValue.
    ''' </summary>
    Private Sub UseCorrectValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim lvwItem As stCheckerList

        Dim registerValue As Integer = GetRegisterValue(SelectedDeviceIndex, register)

        lvwItem = Nothing
        lvwItem.Register = register
        lvwItem.Value = registerValue
        lvwItem.NewValue = correctValue.ToString
        lvwItem.Explained = reason
        lvwItem.Warning = ""
        CheckerList(TotalCheckerList) = lvwItem
        TotalCheckerList = TotalCheckerList + 1

    End Sub

    ''' <summary>
    ''' Writes only the rows marked "X". An orange status background serves as a busy flag, so a
    ''' second click during a fix returns at once. Each marked row is mapped back to CheckerList by
    ''' its number, and the change goes into the device buffer.
    ''' </summary>
    Private Sub btnFixX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixX.Click
        Dim index As Integer
        Dim i2cReadStatus As Integer
        If tssMessage.BackColor = Color.Orange Then
            Exit Sub
        Else
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
        End If

        '--- Fix
        For Each lvwItem As ListViewItem In lvwChecker.Items
            If lvwItem.SubItems.Item(6).Text = "X" Then
                index = CInt(CDbl(lvwItem.Text) - 1)
                UpdateRegisterValue(CheckerList(index).Register, CheckerList(index).NewValue)
            End If
        Next

        ' Only when i2cOK is 2 is the buffer sent to the device, as a block write of 256 bytes
        ' starting at 0. Status 0 reports ready, -1 points at the USB cable, and any other status
        ' points at device power or the I2C address. In every other case only the buffer is
        ' changed.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            i2cReadStatus = i2cWriteBlockRegister(0, 256)
            If i2cReadStatus = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf i2cReadStatus = -1 Then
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
    End Sub

    ''' <summary>
    ''' Works like btnFixX_Click but writes every row whose mark column is not "W", so unmarked rows
    ''' are written as well.
    ''' </summary>
    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click
        Dim index As Integer
        Dim i2cReadStatus As Integer
        If tssMessage.BackColor = Color.Orange Then
            Exit Sub
        Else
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
        End If

        '--- Fix
        For Each lvwItem As ListViewItem In lvwChecker.Items
            If Not (lvwItem.SubItems.Item(6).Text = "W") Then
                index = CInt(CDbl(lvwItem.Text) - 1)
                UpdateRegisterValue(CheckerList(index).Register, CheckerList(index).NewValue)
            End If
        Next

        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            i2cReadStatus = i2cWriteBlockRegister(0, 256)
            If i2cReadStatus = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf i2cReadStatus = -1 Then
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
    End Sub

    ''' <summary>
    ''' Toggles the fix mark on the first selected row between empty and "X". Any other text in that
    ''' column is left as it is.
    ''' </summary>
    Private Sub lvwChecker_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChecker.Click
        Dim LvwItm As ListViewItem

        If lvwChecker.SelectedItems.Count > 0 Then
            LvwItm = lvwChecker.SelectedItems.Item(0)
            '--- Mark as modefy
            If LvwItm.SubItems.Item(6).Text = "X" Then
                LvwItm.SubItems.Item(6).Text = ""
            ElseIf LvwItm.SubItems.Item(6).Text = "" Then
                LvwItm.SubItems.Item(6).Text = "X"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Replaces one bit field inside a buffer byte. The value is first limited to the largest value
    ''' the field can hold, 2 ^ Length − 1, so Length 3 and value 9 give 7. The byte is converted to
    ''' a binary string with bit 7 first, and the new bits are spliced in at Offset. For Offset 2
    ''' and Length 3, characters 2–4 are replaced.
    ''' </summary>
    Private Sub UpdateRegisterValue(ByVal register As stRegisterList, ByVal registerValue As Integer)
        Dim binaryvalue As String
        Dim NewBuffer As Integer
        Dim regLength As Integer = register.Length
        '--- Convert register value to binary code

        If registerValue >= 2 ^ register.Length Then registerValue = 2 ^ register.Length - 1

        binaryvalue = Hex2Bin(Device(SelectedDeviceIndex).Buffer(register.Address), -1)
        '--- Spare LSB make it 8 bit register
        If register.Name = "loop_1_iscale_lsb" Or register.Name = "loop_2_iscale_lsb" Then
            regLength = 8
        End If

        NewBuffer = register.Offset
        binaryvalue = binaryvalue.Substring(0, NewBuffer) & Int2Bin(registerValue, regLength) & binaryvalue.Substring(NewBuffer + regLength)
        ' Only the in-memory buffer changes here. The fix buttons decide whether the buffer is
        ' then written to the device.
        Device(SelectedDeviceIndex).Buffer(register.Address) = Bin2Hex(binaryvalue)

    End Sub
#End Region

#Region "Kp,Kd,KpoleReverse"
    ''' <summary>
    ''' Adds a phase-dependent step to the value: +2 for 2 phases, rising to +6 for 7 or 8, and
    ''' nothing for 1 phase or any count outside 1–8. The result is capped at 63, so ReverseKp(60,
    ''' 4) gives 63.
    ''' </summary>
    Private Function ReverseKp(ByVal value As Integer, ByVal loopphases As Integer) As Integer
        Select Case loopphases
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
        ReverseKp = value
    End Function

    ''' <summary>
    ''' Adds a phase-dependent step of 4 to 12 for 2 to 8 phases, leaving 1 phase and counts outside
    ''' 1–8 unchanged. The result is capped at 63, so ReverseKd(58, 8) gives 63.
    ''' </summary>
    Private Function ReverseKd(ByVal value As Integer, ByVal loopphases As Integer) As Integer

        Select Case loopphases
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
        ReverseKd = value

    End Function

    ''' <summary>
    ''' Lowers a table index by the same phase-dependent steps that ReverseKp adds, and limits the
    ''' result to no less than 0. ReverseKpoles(3, 5) gives 0, and -1 from FindBestKpole also
    ''' becomes 0.
    ''' </summary>
    Private Function ReverseKpoles(ByVal value As Integer, ByVal loopphases As Integer) As Integer
        Select Case loopphases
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
        ReverseKpoles = value
    End Function
#End Region
    ''' <summary>
    ''' Rescales every column to a fixed share of the list width, so a coefficient of 0.25 at width
    ''' 800 gives 200. This is skipped until formLoaded is set, since resize events can arrive
    ''' during form setup.
    ''' </summary>
    Private Sub lvwChecker_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChecker.SizeChanged
        Dim i As Integer
        If formLoaded Then
            For i = 0 To lvwChecker.Columns.Count - 1
                lvwChecker.Columns(i).Width = Me.columnWidthCoefficient(i) * lvwChecker.Size.Width
            Next
        End If

    End Sub
End Class
