''' <summary>
''' Loads per-loop current, temperature, voltage and duty-cycle offsets of the selected device into
''' numeric controls, shows each raw value in engineering units, and writes the edited values back.
''' The Load handler reads PMBus register 57 on pages 0 and 1 and the L0_/L1_ word registers. Each
''' ValueChanged handler converts its control's raw value into its label's amps, millivolts or
''' percent. Apply and OK run UpdateRegister, which passes every value to the Update* routines and
''' then, if the device link state is 2, calls i2cWriteAcadiaDevice and reports the result on
''' MainForm's status strip.
''' </summary>
Public Class EvsanorOffset
    Private PMBusRegisterAddress As Integer

    Private Sub OffsetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' loop 1
        SetValue(nudLoop1IoutOffset, GetPmbRegisterValue(SelectedDeviceIndex, 0, 57, False))
        ' Word registers are loaded as raw counts; only the labels apply scaling.
        SetValue(nudLoop1IinOffset, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_IIN_FIXED_OFFSET))
        SetValue(nudLoop1IinPerPhaseOffset, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_IIN_PER_PHASE_OFFSET))
        SetValue(nudLoop1TemperatureOffset, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_TEMPERATURE_OFFSET))
        SetValue(nudLoop1VoutOffset, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_SVID_FINE_OFFSET))
        SetValue(nudLoop1DutyCycle, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_DUTYC_ADJ))
        SetValue(nudLoop1SVIDVoutOffset, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_SVID_VOUT_OFFSET))

        ' loop 2
        SetValue(nudLoop2IoutOffset, GetPmbRegisterValue(SelectedDeviceIndex, 1, 57, False) / 0.25)
        ' Loop 2 mirrors loop 1 using the L1_ registers and PMBus page 1.
        SetValue(nudLoop2IinOffset, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_IIN_FIXED_OFFSET))
        SetValue(nudLoop2IinPerPhaseOffset, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_IIN_PER_PHASE_OFFSET))
        SetValue(nudLoop2TemperatureOffset, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_TEMPERATURE_OFFSET))
        SetValue(nudLoop2VoutOffset, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_SVID_FINE_OFFSET))
        SetValue(nudLoop2DutyCycle, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_DUTYC_ADJ))
        SetValue(nudLoop2SVIDVoutOffset, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_SVID_VOUT_OFFSET))
    End Sub
    Private Sub UpdateRegister()
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Dim iOffset, ret As Integer
            Dim bLSB, bMSB As Byte
            ' Loop 1
            iOffset = CInt(Math.Round(nudLoop1IoutOffset.Value * 4))
            ' Math.Round on the Decimal uses round-half-to-even, so 0.125 A times 4 gives 0.
            ' Negative counts are wrapped into 11-bit two's complement, e.g. -1.25 A gives -5 and
            ' then 2043.
            If iOffset < 0 Then iOffset = 2048 + iOffset ' 11 bits in 2's complement
            ' For 2043 the low byte is 251.
            bLSB = iOffset Mod 256
            ' The high byte adds iOffset \ 256, which is 0 to 7 for an 11-bit value (7 for 2043),
            ' to the fixed upper bits from Bin2Byte.
            bMSB = Bin2Byte("11110000") + CByte(iOffset \ 256)
            ' Page 0 selects loop 1; the bytes are passed low first, then high.
            UpdatePmbRegisterValue(SelectedDeviceIndex, 0, 57, bLSB, bMSB)
            ' CInt also rounds half-to-even if a control ever holds a fractional value.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_IIN_FIXED_OFFSET, CInt(nudLoop1IinOffset.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_IIN_PER_PHASE_OFFSET, CInt(nudLoop1IinPerPhaseOffset.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_TEMPERATURE_OFFSET, CInt(nudLoop1TemperatureOffset.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_SVID_FINE_OFFSET, CInt(nudLoop1VoutOffset.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_DUTYC_ADJ, CInt(nudLoop1DutyCycle.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_SVID_VOUT_OFFSET, CInt(nudLoop1SVIDVoutOffset.Value))

            ' Loop 2
            iOffset = CInt(Math.Round(nudLoop2IoutOffset.Value))
            ' Unlike loop 1, this value is not multiplied by 4, because the control already holds
            ' 0.25 A counts. For example, -3 becomes 2045, giving a low byte of 253 and a high
            ' part of 7.
            If iOffset < 0 Then iOffset = 2048 + iOffset ' 11 bits in 2's complement
            bLSB = iOffset Mod 256
            bMSB = Bin2Byte("11110000") + CByte(iOffset \ 256)
            UpdatePmbRegisterValue(SelectedDeviceIndex, 1, 57, bLSB, bMSB)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_IIN_FIXED_OFFSET, CInt(nudLoop2IinOffset.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_IIN_PER_PHASE_OFFSET, CInt(nudLoop2IinPerPhaseOffset.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_TEMPERATURE_OFFSET, CInt(nudLoop2TemperatureOffset.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_SVID_FINE_OFFSET, CInt(nudLoop2VoutOffset.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_DUTYC_ADJ, CInt(nudLoop2DutyCycle.Value))
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_SVID_VOUT_OFFSET, CInt(nudLoop2SVIDVoutOffset.Value))

            ' Send to device
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                ' A return of 0 means success, -1 produces the USB message, and any other value
                ' produces the supply and address message.
                ret = i2cWriteAcadiaDevice()
                If ret = 0 Then
                    ' Status text goes to MainForm's strip; this form's tssMessage only carries
                    ' the busy color.
                    With MainForm.tssMessage
                        .Text = "Ready"
                        .ForeColor = Color.Black
                    End With
                ElseIf ret = -1 Then
                    With MainForm.tssMessage
                        .Text = "Check USB cable connections"
                        .ForeColor = Color.Red
                    End With
                Else
                    With MainForm.tssMessage
                        .Text = "Check device 3.3V and i2c connection/address"
                        .ForeColor = Color.Red
                    End With
                End If
            End If
            ' Returning to white releases the busy flag so the next Apply or OK can write again.
            tssMessage.BackColor = Color.White
        End If
    End Sub
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Apply writes the values but leaves the form open for more edits.
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK writes before closing, while Cancel closes without writing, so unapplied edits are
        ' lost.
        UpdateRegister()
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub nudLoop1IoutOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1IoutOffset.ValueChanged
        ' Loop 1's raw value is shown directly in amps, matching the *4 conversion in
        ' UpdateRegister.
        lblLoop1IoutOffset.Text = Format(nudLoop1IoutOffset.Value, "0.00") & " A"
    End Sub

    Private Sub nudLoop1IinOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1IinOffset.ValueChanged
        ' Raw value / 32 in amps, e.g. 48 shows 1.50 A.
        lblLoop1IinOffset.Text = Format(nudLoop1IinOffset.Value / 32, "0.00") & " A"
    End Sub

    Private Sub nudLoop1IinPerPhaseOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1IinPerPhaseOffset.ValueChanged
        ' Raw value / 128 in amps, e.g. 64 shows 0.500 A.
        lblLoop1IinPerPhaseOffset.Text = Format(nudLoop1IinPerPhaseOffset.Value / 128, "0.000") & " A"
    End Sub

    Private Sub nudLoop1VoutOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1VoutOffset.ValueChanged
        Dim iOffset As Integer
        Dim fStep As Single = 0.5 / 100

        ' The register is used as a Boolean, so any nonzero value switches the step from 5 mV to
        ' 10 mV.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_SVID_VID_STEP_SEL) Then
            fStep = 0.01
        End If
        iOffset = CInt(nudLoop1VoutOffset.Value)
        ' The control holds a 4-bit signed field: 8 to 15 map to -8 to -1.
        If iOffset > 7 Then
            iOffset -= 16
        End If
        ' The label shows (offset + 1) steps, e.g. raw 14 becomes -2, and -1 times 5 mV gives -5
        ' mV, while raw 3 at 10 mV shows 40 mV.
        lblLoop1VoutOffset.Text = ((iOffset + 1) * fStep * 1000).ToString & " mV"
    End Sub

    Private Sub nudLoop1DutyCycle_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1DutyCycle.ValueChanged
        ' The value is negated and divided by 256, and the % format multiplies by 100, so raw 64
        ' shows -25.00%.
        lblLoop1DutyCycle.Text = Format(-nudLoop1DutyCycle.Value / 256, "#0.00%")
    End Sub

    Private Sub nudLoop2IoutOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2IoutOffset.ValueChanged
        ' Raw counts times 0.25 A, e.g. 6 shows 1.50 A.
        lblLoop2IoutOffset.Text = Format(nudLoop2IoutOffset.Value * 0.25, "0.00") & " A"
    End Sub

    Private Sub nudLoop2IinOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2IinOffset.ValueChanged
        lblLoop2IinOffset.Text = Format(nudLoop2IinOffset.Value / 32, "0.00") & " A"
    End Sub

    Private Sub nudLoop2IinPerPhaseOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2IinPerPhaseOffset.ValueChanged
        lblLoop2IinPerPhaseOffset.Text = Format(nudLoop2IinPerPhaseOffset.Value / 128, "0.000") & " A"
    End Sub

    Private Sub nudLoop2VoutOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2VoutOffset.ValueChanged
        Dim iOffset As Integer
        Dim fStep As Single = 0.5 / 100

        ' Loop 2 reads its own L1_ step-select register.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_SVID_VID_STEP_SEL) Then
            fStep = 0.01
        End If
        iOffset = CInt(nudLoop2VoutOffset.Value)
        ' Same 4-bit sign fold as loop 1.
        If iOffset > 7 Then iOffset -= 16
        lblLoop2VoutOffset.Text = ((iOffset + 1) * fStep * 1000).ToString & " mV"
    End Sub

    Private Sub nudLoop2DutyCycle_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2DutyCycle.ValueChanged
        ' Same negated /256 percentage as loop 1.
        lblLoop2DutyCycle.Text = Format(-nudLoop2DutyCycle.Value / 256, "#0.00%")
    End Sub

    Private Sub nudLoop1SVIDVoutOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop1SVIDVoutOffset.ValueChanged
        Dim iOffset As Integer
        Dim fStep As Single = 0.5 / 100

        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_SVID_VID_STEP_SEL) Then
            fStep = 0.01
        End If
        iOffset = CInt(nudLoop1SVIDVoutOffset.Value)
        ' The control holds an 8-bit signed field, e.g. 200 becomes -56, and (-56 + 1) times 5 mV
        ' shows -275 mV.
        If iOffset > 127 Then iOffset -= 256
        lblLoop1SVIDVoutOffset.Text = ((iOffset + 1) * fStep * 1000).ToString & " mV"
    End Sub

    Private Sub nudLoop2SVIDVoutOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoop2SVIDVoutOffset.ValueChanged
        Dim iOffset As Integer
        Dim fStep As Single = 0.5 / 100

        ' Uses the loop 2 step select, so loop 2 labels follow their own register.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_SVID_VID_STEP_SEL) Then
            fStep = 0.01
        End If
        iOffset = CInt(nudLoop2SVIDVoutOffset.Value)
        ' Same 8-bit sign fold as the loop 1 SVID offset.
        If iOffset > 127 Then iOffset -= 256
        lblLoop2SVIDVoutOffset.Text = ((iOffset + 1) * fStep * 1000).ToString & " mV"
    End Sub
End Class
