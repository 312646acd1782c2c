' Reads register words from the selected device, compares them with rules for the chosen supply
' and loop layout, and lists each mismatch with a suggested value. btnCheck_Click sets the shared
' flags numberOfSwitchers, vin5V, checkSWAInternalDriver and checkCDCombined, then runs one
' layout-specific check and CheckCommon. Each Check helper reads a register through
' GetWordRegisterValue and, on a mismatch, stores an entry at CheckerList(TotalCheckerList) and
' increments the count. The list view shows those entries, and each row's 1-based number is what
' the fix buttons use to find the entry. The fix buttons write NewValue back with
' UpdateWordRegisterValue and, when the link state allows it, push the values to the device.
Imports System.Math

Partial Public Class RockyR2Checker
    Inherits System.Windows.Forms.Form

    Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        ' Resetting the count makes the new results overwrite CheckerList from index 0; older
        ' entries past the new count stay in the array but are never shown.
        TotalCheckerList = 0

        ' The flags are set before the check routine runs because helpers read them, for example
        ' CheckRegisterRangeSmaller uses checkSWAInternalDriver; if none of the four radio buttons
        ' is checked, the 5V-input branch is used.
        If (rad12Vin3LoopsLDOExternal.Checked) Then
            numberOfSwitchers = 3
            vin5V = False
            checkSWAInternalDriver = False
            checkCDCombined = True
            Check12VIn3LoopsLDOExternalDriveOnACPlusDActive()
        ElseIf (rad12Vin3LoopsLDOInternal.Checked) Then
            numberOfSwitchers = 3
            vin5V = False
            checkSWAInternalDriver = True
            checkCDCombined = True
            Check12VIn3LoopsLDOInternalPowerStageOnACPlusDActive()
        ElseIf (rad12VIn4LoopsLDOExternal.Checked) Then
            numberOfSwitchers = 4
            vin5V = False
            checkSWAInternalDriver = False
            checkCDCombined = False
            Check12VIn4LoopsLDOExternalDriveOnA()
        ElseIf (rad12Vin4LoopsLDOInternal.Checked) Then
            numberOfSwitchers = 4
            vin5V = False
            checkSWAInternalDriver = True
            checkCDCombined = False
            Check12VIn4LoopsLDOInternalPowerStageOnA()
        Else
            numberOfSwitchers = 4
            vin5V = True
            checkSWAInternalDriver = True
            checkCDCombined = False
            Check5VIn4LoopsLDOInternalPowerStageOnAExt5VCC()
        End If

        ' CheckCommon runs after the layout-specific checks, so its findings are appended after
        ' theirs in the same list.
        CheckCommon()

        'Value display
        Dim i As Integer
        Dim j As System.Windows.Forms.ListViewItem
        Dim lvwHex, lvwOffset, lvwBits As String
        Dim itemBg() As Color = {Color.White, Color.LightGray}

        'Clear view
        lvwChecker.Items.Clear()

        ' When no mismatch was found, TotalCheckerList is 0, the loop does not run, and the view
        ' stays empty after being cleared.
        For i = 0 To TotalCheckerList - 1
            ' The row text is the entry index plus one; btnFixX_Click and btnFixAll_Click subtract
            ' one from it to find the matching CheckerList entry.
            j = lvwChecker.Items.Add((i + 1).ToString)
            lvwHex = Hex(CheckerList(i).Register.Address)
            ' Offset is counted from the top of a 16-bit word, so the first number is the high bit
            ' and the second is the low bit; for example, Offset 0 and Length 4 give [15:12].
            lvwOffset = (15 - CheckerList(i).Register.Offset).ToString
            lvwBits = (16 - CheckerList(i).Register.Offset - CheckerList(i).Register.Length).ToString
            ' The hex text is parsed back to a number so the address can be matched to a band; for
            ' example, address &HA10 falls in &HA00 to &HBFF and gets "L1_", and addresses outside
            ' every band get no prefix.
            Select Case CInt("&H" & lvwHex)
                Case &H600 To &H7FF
                    j.SubItems.Add("L0_" & CheckerList(i).Register.Name)
                Case &HA00 To &HBFF
                    j.SubItems.Add("L1_" & CheckerList(i).Register.Name)
                Case &HE00 To &HFFF
                    j.SubItems.Add("L2_" & CheckerList(i).Register.Name)
                Case &H1200 To &H13FF
                    j.SubItems.Add("L3_" & CheckerList(i).Register.Name)
                Case &H1500 To &H16FF
                    j.SubItems.Add("LDO_" & CheckerList(i).Register.Name)
                Case Else
                    j.SubItems.Add(CheckerList(i).Register.Name)
            End Select
            ' The address column reads like "xA10[15:12]".
            j.SubItems.Add("x" & lvwHex & "[" & lvwOffset & ":" & lvwBits & "]")
            j.SubItems.Add(CheckerList(i).Value.ToString)
            j.SubItems.Add(CheckerList(i).NewValue.ToString)
            j.SubItems.Add(CheckerList(i).Explained)
            j.SubItems.Add(CheckerList(i).Warning)
            ' Only the first cell is shaded, alternating white and light gray by the row's index.
            j.SubItems(0).BackColor = itemBg((i Mod 2))
        Next
    End Sub
    ''' <summary>
    ''' Compares the raw word exactly and suggests correctValue itself. Every helper stores into
    ''' CheckerList at TotalCheckerList without resizing it, so the array must already have room for
    ''' every finding.
    ''' </summary>
    Private Sub CheckRegisterValue(reg As stRegisterList, correctValue As Int32, reason As String)
        Dim regValue As Integer = 0
        regValue = GetWordRegisterValue(SelectedDeviceIndex, reg)

        If (regValue <> correctValue) Then
            'add to list
            Dim tempList As stCheckerList
            tempList.Register = reg
            tempList.Value = regValue
            tempList.NewValue = CInt(correctValue.ToString)
            tempList.Explained = reason
            tempList.Warning = ""
            CheckerList(TotalCheckerList) = tempList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub
    ''' <summary>
    ''' A register passes when it equals either value; on a mismatch, only correctValue1 is
    ''' suggested.
    ''' </summary>
    Private Sub CheckRegisterValues(reg As stRegisterList, correctValue1 As Int32, correctValue2 As Int32, reason As String)
        Dim regValue As Integer = 0
        regValue = GetWordRegisterValue(SelectedDeviceIndex, reg)

        If (regValue <> correctValue1) And (regValue <> correctValue2) Then
            'add to list
            Dim tempList As stCheckerList
            tempList.Register = reg
            tempList.Value = regValue
            tempList.NewValue = CInt(correctValue1.ToString)
            tempList.Explained = reason
            tempList.Warning = ""
            CheckerList(TotalCheckerList) = tempList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub
    ''' <summary>
    ''' Flags the register unless its decoded value is strictly below the decoded limit, so a value
    ''' equal to the limit is flagged. Names containing VOUT or POWER_GOOD are read as a raw
    ''' mantissa with exponent -8; for example, raw 384 gives 384 * 2^-8 = 1.5. Other names are
    ''' split into a five-character signed exponent and an unsigned mantissa taken from the rest of
    ''' the Int2Bin string.
    ''' </summary>
    Private Sub CheckRegisterRangeSmaller(reg As stRegisterList, regUpperLimit As Int32, suggestedValue As Int32, reason As String)
        Dim regValue As Integer = 0
        regValue = GetWordRegisterValue(SelectedDeviceIndex, reg)

        Dim sngRegValue As Single
        Dim expValue, mantValue As Int32

        If (reg.Name.Contains("VOUT") Or reg.Name.Contains("POWER_GOOD")) Then
            expValue = -8
            mantValue = regValue
        Else
            Dim mantString = Int2Bin(regValue, -1)
            expValue = Bin2Int(mantString.Substring(0, 5), True)
            mantValue = Bin2Int(mantString.Substring(5), False)
        End If
        ' The ^ operator works in Double, and the result is narrowed to Single for the comparison.
        sngRegValue = mantValue * 2 ^ expValue

        Dim limitExpValue, limitMantValue As Int32

        If (reg.Name.Contains("VOUT") Or reg.Name.Contains("POWER_GOOD")) Then
            limitExpValue = -8
            limitMantValue = regUpperLimit
        Else
            Dim mantString = Int2Bin(regUpperLimit, -1)
            limitExpValue = Bin2Int(mantString.Substring(0, 5), True)
            limitMantValue = Bin2Int(mantString.Substring(5), False)
        End If

        ' For L0_CMD_IOUT_OC_FAULT_LIMIT, the exponent of the current register value must be -5
        ' with the internal driver or -2 otherwise; any other exponent flags the register even if
        ' its value is below the limit. For example, with checkSWAInternalDriver True and exponent
        ' -2, the register is flagged.
        Dim checkCurrentModeCompensation As Boolean = False
        'Adjust OC limit if internal driver is used
        If (reg.Address = RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_FAULT_LIMIT.Address) Or _
            (reg.Address = RockyR2RegisterList.RockyR2.L0_CMD_IOUT_OC_FAULT_LIMIT.Address) Then
            If (checkSWAInternalDriver) Then
                If (expValue <> -5) Then
                    checkCurrentModeCompensation = True
                Else
                    checkCurrentModeCompensation = False
                End If
            Else
                If (expValue <> -2) Then
                    checkCurrentModeCompensation = True
                Else
                    checkCurrentModeCompensation = False
                End If
            End If
        End If

        Dim sngLimitCheckerValue As Single
        sngLimitCheckerValue = limitMantValue * 2 ^ limitExpValue
        ' With a VOUT limit of raw 512 (2.0) and a reading of raw 512, the test "less than" fails,
        ' so the register is flagged.
        If Not (sngRegValue < sngLimitCheckerValue) Or checkCurrentModeCompensation Then
            Dim regNewValue = suggestedValue

            'add to list
            Dim tempList As stCheckerList
            tempList.Register = reg
            tempList.Value = regValue
            tempList.NewValue = CInt(regNewValue.ToString)
            tempList.Explained = reason
            tempList.Warning = ""
            CheckerList(TotalCheckerList) = tempList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub
    ''' <summary>
    ''' Flags the register unless its decoded value is strictly greater than the decoded lower
    ''' limit; only names containing VOUT use the fixed -8 exponent here, so a POWER_GOOD register
    ''' is split into exponent and mantissa.
    ''' </summary>
    Private Sub CheckRegisterRangeGreater(reg As stRegisterList, regLowerLimit As Int32, suggestedValue As Int32, reason As String)
        Dim regValue As Integer = 0
        regValue = GetWordRegisterValue(SelectedDeviceIndex, reg)

        Dim sngRegValue As Single
        Dim expValue, mantValue As Int32

        If (reg.Name.Contains("VOUT")) Then
            expValue = -8
            mantValue = regValue
        Else
            Dim mantString = Int2Bin(regValue, -1)
            expValue = Bin2Int(mantString.Substring(0, 5), True)
            mantValue = Bin2Int(mantString.Substring(5), False)
        End If
        sngRegValue = mantValue * 2 ^ expValue

        ' expValue and mantValue are reused for the limit, which is safe only because sngRegValue
        ' has already been computed from the register's own parts.
        If (reg.Name.Contains("VOUT")) Then
            expValue = -8
            mantValue = regLowerLimit
        Else
            Dim mantString = Int2Bin(regLowerLimit, -1)
            expValue = Bin2Int(mantString.Substring(0, 5), True)
            mantValue = Bin2Int(mantString.Substring(5), False)
        End If

        Dim sngLimitCheckerValue As Single
        sngLimitCheckerValue = mantValue * 2 ^ expValue
        If Not (sngRegValue > sngLimitCheckerValue) Then
            Dim regNewValue = suggestedValue

            'add to list
            Dim tempList As stCheckerList
            tempList.Register = reg
            tempList.Value = regValue
            tempList.NewValue = CInt(regNewValue.ToString)
            tempList.Explained = reason
            tempList.Warning = ""
            CheckerList(TotalCheckerList) = tempList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub
    ''' <summary>
    ''' Decodes the value and the limit as the other range helpers do, and flags only a value above
    ''' the limit; a value equal to the limit passes.
    ''' </summary>
    Private Sub CheckRegisterRangeSmallerOrEqual(reg As stRegisterList, regUpperLimit As Int32, suggestedValue As Int32, reason As String)
        Dim regValue As Integer = 0
        regValue = GetWordRegisterValue(SelectedDeviceIndex, reg)

        Dim sngRegValue As Single
        Dim expValue, mantValue As Int32

        If (reg.Name.Contains("VOUT")) Then
            expValue = -8
            mantValue = regValue
        Else
            Dim mantString = Int2Bin(regValue, -1)
            expValue = Bin2Int(mantString.Substring(0, 5), True)
            mantValue = Bin2Int(mantString.Substring(5), False)
        End If
        sngRegValue = mantValue * 2 ^ expValue

        If (reg.Name.Contains("VOUT")) Then
            expValue = -8
            mantValue = regUpperLimit
        Else
            Dim mantString = Int2Bin(regUpperLimit, -1)
            expValue = Bin2Int(mantString.Substring(0, 5), True)
            mantValue = Bin2Int(mantString.Substring(5), False)
        End If

        Dim sngLimitCheckerValue As Single
        sngLimitCheckerValue = mantValue * 2 ^ expValue
        If Not (sngRegValue <= sngLimitCheckerValue) Then
            Dim regNewValue = suggestedValue

            'add to list
            Dim tempList As stCheckerList
            tempList.Register = reg
            tempList.Value = regValue
            tempList.NewValue = CInt(regNewValue.ToString)
            tempList.Explained = reason
            tempList.Warning = ""
            CheckerList(TotalCheckerList) = tempList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub
    ''' <summary>
    ''' Flags only a decoded value below the lower limit, so equality passes; the VOUT handling is
    ''' the same as in CheckRegisterRangeGreater.
    ''' </summary>
    Private Sub CheckRegisterRangeGreaterOrEqual(reg As stRegisterList, regLowerLimit As Int32, suggestedValue As Int32, reason As String)
        Dim regValue As Integer = 0
        regValue = GetWordRegisterValue(SelectedDeviceIndex, reg)

        Dim sngRegValue As Single
        Dim expValue, mantValue As Int32

        If (reg.Name.Contains("VOUT")) Then
            expValue = -8
            mantValue = regValue
        Else
            Dim mantString = Int2Bin(regValue, -1)
            expValue = Bin2Int(mantString.Substring(0, 5), True)
            mantValue = Bin2Int(mantString.Substring(5), False)
        End If
        sngRegValue = mantValue * 2 ^ expValue

        If (reg.Name.Contains("VOUT")) Then
            expValue = -8
            mantValue = regLowerLimit
        Else
            Dim mantString = Int2Bin(regLowerLimit, -1)
            expValue = Bin2Int(mantString.Substring(0, 5), True)
            mantValue = Bin2Int(mantString.Substring(5), False)
        End If

        Dim sngLimitCheckerValue As Single
        sngLimitCheckerValue = mantValue * 2 ^ expValue
        If Not (sngRegValue >= sngLimitCheckerValue) Then
            Dim regNewValue = suggestedValue

            'add to list
            Dim tempList As stCheckerList
            tempList.Register = reg
            tempList.Value = regValue
            tempList.NewValue = CInt(regNewValue.ToString)
            tempList.Explained = reason
            tempList.Warning = ""
            CheckerList(TotalCheckerList) = tempList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub
    ''' <summary>
    ''' Compares raw words with no exponent decoding, and both bounds are inclusive. The suggestion
    ''' is the integer midpoint; for example, min 10 and max 15 give 25 \ 2 = 12.
    ''' </summary>
    Private Sub CheckRegisterRange(reg As stRegisterList, min As Int32, max As Int32, reason As String)
        Dim regValue As Integer = 0
        regValue = GetWordRegisterValue(SelectedDeviceIndex, reg)

        If (regValue < min) Or (regValue > max) Then
            'add to list
            Dim tempList As stCheckerList
            tempList.Register = reg
            tempList.Value = regValue
            tempList.NewValue = CInt(((min + max) \ 2).ToString)
            tempList.Explained = reason
            tempList.Warning = ""
            CheckerList(TotalCheckerList) = tempList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub
    ''' <summary>
    ''' A register passes when it equals value or lies within min to max. The suggestion is the
    ''' midpoint, not value: with value 0, min 4 and max 8, a reading of 2 is flagged and 6 is
    ''' suggested.
    ''' </summary>
    Private Sub CheckValueOrRange(reg As stRegisterList, value As Int32, min As Int32, max As Int32, reason As String)
        Dim regValue As Integer = GetWordRegisterValue(SelectedDeviceIndex, reg)

        If (regValue <> value) And ((regValue < min) Or (regValue > max)) Then
            'add to list
            Dim tempList As stCheckerList
            tempList.Register = reg
            tempList.Value = regValue
            tempList.NewValue = CInt(((min + max) \ 2).ToString)
            tempList.Explained = reason
            tempList.Warning = ""
            CheckerList(TotalCheckerList) = tempList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

    ''' <summary>
    ''' An orange status background marks a fix in progress, so a second click during the run is
    ''' ignored. Only rows whose sixth sub-item reads "X" are written.
    ''' </summary>
    Private Sub btnFixX_Click(sender As Object, e As EventArgs) Handles btnFixX.Click
        If (tssMessage.BackColor <> Color.Orange) Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
            Dim fixCount As Integer
            For Each li As ListViewItem In lvwChecker.Items
                If (li.SubItems(6).Text = "X") Then
                    ' Row text is the 1-based index set in btnCheck_Click, so subtracting one
                    ' gives the CheckerList entry; this depends on the list view not being rebuilt
                    ' from a different CheckerList between check and fix.
                    fixCount = CInt(CDbl(li.Text) - 1)
                    UpdateWordRegisterValue(SelectedDeviceIndex, CheckerList(fixCount).Register, CheckerList(fixCount).NewValue)
                End If
            Next
            'Update power state
            If (Device(SelectedDeviceIndex).i2cOK = 2) Then
                ' Only when i2cOK is 2 are the updated values sent to the device: a result of 0
                ' means success, -1 points to the USB link, and any other result points to device
                ' power or the i2c address. Otherwise the status simply returns to Ready.
                Select Case i2cWriteRockyDevice()
                    Case 0
                        tssMessage.Text = "Ready"
                        tssMessage.ForeColor = Color.Black
                    Case -1
                        tssMessage.Text = "Check USB cable connections"
                        tssMessage.ForeColor = Color.Red
                    Case Else
                        tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        tssMessage.ForeColor = Color.Red
                End Select
            Else
                tssMessage.Text = "Ready"
            End If
            ' Restoring the white background clears the busy marker, so the fix buttons work
            ' again.
            tssMessage.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Same as btnFixX_Click, but every row is written unless its sixth sub-item reads "W", so both
    ''' blank rows and rows marked "X" are fixed.
    ''' </summary>
    Private Sub btnFixAll_Click(sender As Object, e As EventArgs) Handles btnFixAll.Click
        If (tssMessage.BackColor <> Color.Orange) Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
            Dim fixCount As Integer
            For Each li As ListViewItem In lvwChecker.Items
                If (li.SubItems(6).Text <> "W") Then
                    fixCount = CInt(CDbl(li.Text) - 1)
                    UpdateWordRegisterValue(SelectedDeviceIndex, CheckerList(fixCount).Register, CheckerList(fixCount).NewValue)
                End If
            Next
            'Update power state

            If (Device(SelectedDeviceIndex).i2cOK = 2) Then
                Select Case i2cWriteRockyDevice()
                    Case 0
                        tssMessage.Text = "Ready"
                        tssMessage.ForeColor = Color.Black
                    Case -1
                        tssMessage.Text = "Check USB cable connections"
                        tssMessage.ForeColor = Color.Red
                    Case Else
                        tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        tssMessage.ForeColor = Color.Red
                End Select
            Else
                tssMessage.Text = "Ready"
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Clicking toggles the selected row's mark between blank and "X"; any other text, such as "W",
    ''' is left unchanged, so those rows cannot be marked.
    ''' </summary>
    Private Sub lvwChecker_click(sender As Object, e As EventArgs) Handles lvwChecker.Click
        If (lvwChecker.SelectedItems.Count > 0) Then
            With lvwChecker.SelectedItems(0)
                If (.SubItems(6).Text = "X") Then
                    .SubItems(6).Text = ""
                ElseIf (.SubItems(6).Text = "") Then
                    .SubItems(6).Text = "X"
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Each column's width is its coefficient times the list view's width, so
    ''' columnWidthCoefficient needs at least as many entries as there are columns.
    ''' </summary>
    Private Sub lvwChecker_SizeChanged(sender As Object, e As EventArgs) Handles lvwChecker.SizeChanged
        For i As Integer = 0 To lvwChecker.Columns.Count - 1
            lvwChecker.Columns(i).Width = columnWidthCoefficient(i) * lvwChecker.Size.Width
        Next
    End Sub
End Class
