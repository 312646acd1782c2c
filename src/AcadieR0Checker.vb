Public Class AcadieR0Checker
    Private Mode As String
    ''' <summary>
    ''' The field initializer reads L0_ICC_MAX once, when the form object is constructed, so
    ''' l1IccMax keeps that value even if the register changes while the form is open.
    ''' </summary>
    Private l1IccMax As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_ICC_MAX)
    ''' <summary>
    ''' L1_ICC_MAX is captured the same way, at construction time rather than at check time.
    ''' </summary>
    Private l2IccMax As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_ICC_MAX)
    ''' <summary>
    ''' These hold 7 entries (indices 0 to 6), one per list-view column; each entry is that column's
    ''' width as a fraction of the list width. The load handler fills them and the resize handler
    ''' uses them.
    ''' </summary>
    Private columnWidthCoefficient(6) As Single
    Private formLoaded As Boolean = False
#Region "Form Functions"

#Region "Config Checker Rules"
    ''' <summary>
    ''' Clears the shared TotalCheckerList count before the rules run, because each rule appends at
    ''' CheckerList(TotalCheckerList). The list view is then rebuilt from entries 0 to
    ''' TotalCheckerList - 1, and any collected warnings are shown last.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim i As Integer
        TotalCheckerList = 0

        Call CheckCommonforAllModeR1()

        Dim autoLowPowerMess As String = ""
        ' The warnings below are collected into one string and shown in a single message box after
        ' the list is refreshed. They do not add entries to CheckerList.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.AUTO_LOW_POWER_EN) = 1 Then
            autoLowPowerMess = "Warning: auto_low_power_en 0x0042[10:10] must be set to 0 always."
        End If

        If GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PWM_EN_ATS_LOOP_1) = 1 Then
            autoLowPowerMess = autoLowPowerMess & ControlChars.NewLine & "Warning: pwm_en_ats_loop_1 0x003E[9:9] must be set to 0 always."
        End If

        If GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PWM_EN_ATS_LOOP_2) = 1 Then
            autoLowPowerMess = autoLowPowerMess & ControlChars.NewLine & "Warning: pwm_en_ats_loop_2 0x003E[8:8] must be set to 0 always."
        End If

        Dim lstItem As ListViewItem
        Dim hexAddress As String
        Dim startBit, endBit As String
        Dim stripeColor() As Color = {Color.White, Color.LightGray}
        lvwChecker.Items.Clear()
        For i = 0 To TotalCheckerList - 1
            lstItem = lvwChecker.Items.Add((i + 1).ToString)
            lstItem.SubItems.Add(CheckerList(i).Register.Name)
            hexAddress = Hex(CheckerList(i).Register.Address)
            ' Offset counts bits from the top of the 16-bit word. For example, Offset 5 with
            ' Length 1 gives start 10 and end 10, shown as "[10:10]". Offset 6 with Length 2 gives
            ' "[9:8]".
            startBit = (15 - CheckerList(i).Register.Offset).ToString
            endBit = (16 - CheckerList(i).Register.Offset - CheckerList(i).Register.Length).ToString
            lstItem.SubItems.Add("x" & hexAddress & "[" & startBit & ":" & endBit & "]")
            lstItem.SubItems.Add(CheckerList(i).Value.ToString)
            lstItem.SubItems.Add(CheckerList(i).NewValue.ToString)
            lstItem.SubItems.Add(CheckerList(i).Explained)
            ' The Warning column is sub-item 6, the column the fix buttons and the click toggle
            ' read. Entries added by the rules carry an empty Warning, so these rows start
            ' unmarked.
            lstItem.SubItems.Add(CheckerList(i).Warning)
            ' Only the first cell is striped. Even rows (i = 0, 2, ...) are White and odd rows are
            ' LightGray.
            lstItem.SubItems(0).BackColor = stripeColor(i Mod 2)
        Next

        If autoLowPowerMess <> "" Then
            MsgBox(autoLowPowerMess, MsgBoxStyle.Critical)
        End If

    End Sub
#End Region
#Region "Control buttons in Configration checker"
    Private Sub btnFixX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFixX.Click
        ' An orange status strip marks a fix already in progress, so a repeated click returns at
        ' once. The colour is set back to White at the end.
        If tssMessage.BackColor = Color.Orange Then
            Exit Sub
        End If

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."
        For Each checkedItem As ListViewItem In lvwChecker.Items
            ' Only rows the user marked "X" through the list click are applied.
            If checkedItem.SubItems(6).Text = "X" Then
                ' The first column holds the 1-based position in CheckerList written when the row
                ' was built, so row "3" maps to CheckerList(2).
                Dim index As Integer = CInt(CDbl(checkedItem.Text) - 1)
                UpdateWordRegisterValue(SelectedDeviceIndex, CheckerList(index).Register, CheckerList(index).NewValue)
            End If
        Next

        ' The device is written only when i2cOK equals 2. Otherwise the register values are
        ' updated through UpdateWordRegisterValue and the status just returns to Ready.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            Dim rtnValue As Integer
            rtnValue = i2cWriteAcadiaDevice()
            ' The False comparison matches a return of 0, which is treated as success. A return of
            ' -1 points to the USB link, and any other value points to device power or the I2C
            ' address.
            If rtnValue = False Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf rtnValue = -1 Then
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

    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click
        If tssMessage.BackColor = Color.Orange Then
            Exit Sub
        End If

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."
        For Each checkedItem As ListViewItem In lvwChecker.Items
            ' Fix All applies every row whose mark is not "W", so both unmarked rows and "X" rows
            ' are written.
            If checkedItem.SubItems(6).Text <> "W" Then
                Dim index As Integer = CInt(CDbl(checkedItem.Text) - 1)
                UpdateWordRegisterValue(SelectedDeviceIndex, CheckerList(index).Register, CheckerList(index).NewValue)
            End If
        Next

        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            Dim rtnValue As Integer
            rtnValue = i2cWriteAcadiaDevice()
            If rtnValue = False Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf rtnValue = -1 Then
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

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
        Me.Close()
    End Sub
    Private Sub lvwChecker_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChecker.Click
        If lvwChecker.SelectedItems.Count > 0 Then
            Dim selectedItem As ListViewItem = lvwChecker.SelectedItems(0)
            ' The click cycles a row's mark between "" and "X". Any other text, such as "W", is
            ' left untouched.
            If selectedItem.SubItems(6).Text = "X" Then
                selectedItem.SubItems(6).Text = ""
            ElseIf selectedItem.SubItems(6).Text = "" Then
                selectedItem.SubItems(6).Text = "X"
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Fills the list from whatever CheckerList already holds, without running the rules, and
    ''' always leaves the mark column empty.
    ''' </summary>
    Private Sub ConfigurationChecker_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim lstItem As ListViewItem
        Dim hexAddress As String
        Dim startBit, endBit As String
        Dim stripeColor() As Color = {Color.White, Color.LightGray}

        For i = 0 To TotalCheckerList - 1

            lstItem = lvwChecker.Items.Add((i + 1).ToString)
            lstItem.SubItems.Add(CheckerList(i).Register.Name)
            hexAddress = Hex(CheckerList(i).Register.Address)
            startBit = (15 - CheckerList(i).Register.Offset).ToString
            endBit = (16 - CheckerList(i).Register.Offset - CheckerList(i).Register.Length).ToString
            lstItem.SubItems.Add("x" & hexAddress & "[" & startBit & ":" & endBit & "]")
            lstItem.SubItems.Add(CheckerList(i).Value.ToString)
            lstItem.SubItems.Add(CheckerList(i).NewValue.ToString)
            lstItem.SubItems.Add(CheckerList(i).Explained)
            lstItem.SubItems.Add("")
            lstItem.SubItems(0).BackColor = stripeColor(i Mod 2)
        Next

    End Sub
#End Region

    ''' <summary>
    ''' Each rule adds a CheckerList entry only when its condition is broken, with the value to
    ''' suggest as the fix.
    ''' </summary>
    Private Sub CheckCommonforAllModeR1()
        'check I2C_DEVICE_ADDR
        Dim rtnValue As Integer
        rtnValue = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.I2C_DEVICE_ADDR)
        ' In VB, And binds tighter than Or, so the last clause reads as 120 to 127 inclusive. For
        ' example, a value of 40 is flagged with 16 suggested, while 16 itself passes. Every
        ' listed value differs from 16, so CheckRegisterValue always records it.
        If rtnValue = 0 Or (rtnValue > 0 And rtnValue < 9) Or rtnValue = 12 Or rtnValue = 40 Or rtnValue = 55 Or rtnValue = 97 Or rtnValue >= 120 And rtnValue <= 127 Then
            CheckRegisterValue(AcadieR0RegisterList.AcadieR0.I2C_DEVICE_ADDR, 16, "Do not used the reserved address: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F).")
        End If

        'check PMB_DEVICE_ADDR
        If GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PMB_DEVICE_ADDR) = 0 Then
            ' A zero address is replaced by a suggested 64. Any non-zero value passes without an
            ' entry.
            CheckRegisterValue(AcadieR0RegisterList.AcadieR0.PMB_DEVICE_ADDR, 64, "Cannot be set to 0x00.")
        End If

        'check AUTO_LOW_POWER_EN
        CheckRegisterValue(AcadieR0RegisterList.AcadieR0.AUTO_LOW_POWER_EN, 0, "Setting to 1 is not allowed.")

    End Sub

    ''' <summary>
    ''' Rereads the register and appends an entry only when it differs from correctValue. NewValue
    ''' ends up equal to correctValue, and TotalCheckerList grows by one per entry.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim regValue As Integer = 0
        Dim chkList As stCheckerList

        regValue = GetWordRegisterValue(SelectedDeviceIndex, register)
        If regValue <> correctValue Then
            chkList.Register = register
            chkList.Value = regValue
            chkList.NewValue = CInt(correctValue.ToString)
            chkList.Explained = reason
            chkList.Warning = ""
            CheckerList(TotalCheckerList) = chkList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub
    ''' <summary>
    ''' The bounds are inclusive, so values equal to min or max pass. An out-of-range value is given
    ''' the midpoint by integer division; for example, min 10 and max 15 suggest 25 \ 2 = 12.
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim regValue As Integer = 0
        Dim chkList As stCheckerList

        regValue = GetWordRegisterValue(SelectedDeviceIndex, register)

        If regValue < min Or regValue > max Then
            chkList.Register = register
            chkList.Value = regValue
            chkList.NewValue = CInt(((min + max) \ 2).ToString)
            chkList.Explained = reason
            chkList.Warning = ""
            CheckerList(TotalCheckerList) = chkList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub
    ''' <summary>
    ''' Passes when the register equals value or lies within min to max inclusive. For example, with
    ''' value 0, min 4 and max 8, a reading of 0 passes, while readings of 2 or 9 are flagged and
    ''' given (4 + 8) \ 2 = 6.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim regValue As Integer = 0
        Dim chkList As stCheckerList

        regValue = GetWordRegisterValue(SelectedDeviceIndex, register)

        If regValue <> value And (regValue < min Or regValue > max) Then
            chkList.Register = register
            chkList.Value = regValue
            chkList.NewValue = CInt(((min + max) \ 2).ToString)
            chkList.Explained = reason
            chkList.Warning = ""
            CheckerList(TotalCheckerList) = chkList
            TotalCheckerList = TotalCheckerList + 1
        End If
    End Sub

    Private Sub lvwChecker_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwChecker.SizeChanged
        For i As Integer = 0 To lvwChecker.Columns.Count - 1
            ' Rescales each column from the fraction stored at load; for example, a fraction of
            ' 0.25 in an 800-pixel list gives a 200-pixel column.
            lvwChecker.Columns(i).Width = CInt(columnWidthCoefficient(i) * lvwChecker.Size.Width)
        Next
    End Sub

    Private Sub AcadieR0Checker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To lvwChecker.Columns.Count - 1
            ' Records each column's design-time width relative to the list width before any
            ' resize, which the SizeChanged handler depends on.
            columnWidthCoefficient(i) = lvwChecker.Columns(i).Width / lvwChecker.Size.Width
        Next

        ' Selects the radio button matching the device's part number. Any other part number leaves
        ' the radio buttons as designed.
        Select Case Device(SelectedDeviceIndex).PartNumber
            Case "IR35207R1"
                radIR3520731VDDVPPVR13.Checked = True
            Case "IR35212R1"
                radIR3521251VR13.Checked = True
            Case "IR35215R1"
                radIR3521561VR13.Checked = True
        End Select

        ' Set only after the column fractions and radio selection are in place.
        formLoaded = True
    End Sub
End Class
