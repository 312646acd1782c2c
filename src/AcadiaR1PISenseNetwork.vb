''' <summary>
''' A Windows form for viewing and editing a selected device's input-current sensing registers. On
''' load it reads the registers into the controls and computes the derived values once. After that,
''' every change to the check box, either combo box or the numeric box recomputes the current-scale
''' index, the gain-adjust code and the output-amp gain. Apply writes the controls and the computed
''' values back to the registers, OK writes them and closes, and Cancel closes without writing.
''' </summary>
Public Class AcadiaR1PISenseNetwork
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are indices into cboRshunt's item list, compared against SelectedIndex. Their order
    ''' matters because the amp-gain choice tests for an index below FOUR_MOHMS.
    ''' </summary>
    Private Const FIVE_MOHMS As Integer = 3
    Private Const FOUR_MOHMS As Integer = 2
    Private Const TWO_MOHMS As Integer = 1
    Private Const ONE_MOHM As Integer = 0

    ''' <summary>
    ''' This is the cboIinConfig index that corresponds to register value 5 in the mappings of
    ''' RestoreSettings and SaveSettings.
    ''' </summary>
    Private Const IIN_ON_PI_SENSE As Integer = 4

    Private R3 As Single = 0.0F
    ''' <summary>
    ''' inputCurrentScaleValue selects the label shown from this array, and SaveSettings writes the
    ''' same index to the register unchanged.
    ''' </summary>
    Private inputCurrentScale() As String = {"20 mV/A", "40 mV/A", "50 mV/A", "100 mV/A"}
    Private inputCurrentScaleValue As Integer = 0
    Private iinOutputAmpGain() As String = {"Av = 20", "Av= 10"}
    Private iinOutputAmpGainValue As Integer = 0

    Private Sub AcadiaR1PISenseNetwork_Load(sender As System.Object, _
                                            e As System.EventArgs) Handles Me.Load

        ' The handlers are attached only after the restore and one calculation, so the control
        ' changes made while restoring do not each trigger a recalculation.
        Call RestoreSettings()

        Call UpdateCalculatedValues()

        AddHandler chkEnPiCalCorrection.CheckedChanged, AddressOf UpdateCalculatedValues
        AddHandler cboIinConfig.SelectedIndexChanged, AddressOf UpdateCalculatedValues
        AddHandler nudRdson.ValueChanged, AddressOf UpdateCalculatedValues
        AddHandler cboRshunt.SelectedIndexChanged, AddressOf UpdateCalculatedValues
    End Sub

    Private Sub RestoreSettings()

        chkEnPiCalCorrection.Checked = _
            Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.PI_CAL_CORRECT_EN))

        Dim configIndex As Integer

        ' Register values are mapped to combo indices here. Any value not listed leaves
        ' configIndex at its default of 0.
        Select Case GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.IIN_CONFIG_SELECT)

            Case 0

                configIndex = 0
            Case 1

                configIndex = 1
            Case 2

                configIndex = 2
            Case 3

                configIndex = 3
            Case 5

                configIndex = 4
            Case 7

                configIndex = 5
            ' Values 4 and 6 are shown as index 4, and the register is rewritten to 5 at once,
            ' before Apply or OK is pressed.
            Case 4, 6

                configIndex = 4
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.IIN_CONFIG_SELECT, 5)
        End Select

        cboIinConfig.SelectedIndex = configIndex

        ' Rshunt, Rdson and R3 are not read from registers; they always start at these values.
        cboRshunt.SelectedIndex = FIVE_MOHMS
        SetValue(nudRdson, 500)

        R3 = 4.02F
    End Sub

    Private Sub UpdateCalculatedValues()

        ' The scale index is nonzero only when correction is on and the config index is
        ' IIN_ON_PI_SENSE. Index 3 is never chosen.
        If chkEnPiCalCorrection.Checked Then

            If cboIinConfig.SelectedIndex = IIN_ON_PI_SENSE Then

                Select Case cboRshunt.SelectedIndex

                    Case ONE_MOHM
                        inputCurrentScaleValue = 0
                    Case TWO_MOHMS, FOUR_MOHMS
                        inputCurrentScaleValue = 1
                    Case FIVE_MOHMS
                        inputCurrentScaleValue = 2
                End Select
            Else
                inputCurrentScaleValue = 0
            End If
        Else
            inputCurrentScaleValue = 0
        End If

        lblIinScale.Text() = inputCurrentScale(inputCurrentScaleValue)

        ' Worked example: R3 is 4.02 and nudRdson is 500, giving 0.5. Then term = 4.02/4.52 ≈
        ' 0.889, and 1 − term rounds to 0.11. Multiplying by 128 gives 14.08, which rounds to 14
        ' and is shown as "E".
        Dim term As Single = R3 / (R3 + CSng(nudRdson.Value / 1000))
        Dim term1 As Single = CSng(Math.Round(CDbl(1 - term), 2))
        lblIinAdjustGain.Text() = Hex(Math.Round(CDbl(term1 * 128)))

        ' Indices 0 and 1 give "Av = 20", and indices 2 and 3 give "Av= 10".
        If cboRshunt.SelectedIndex < FOUR_MOHMS Then
            iinOutputAmpGainValue = 0
        Else
            iinOutputAmpGainValue = 1
        End If
        lblIinOutputAmpGain.Text() = iinOutputAmpGain(iinOutputAmpGainValue)
    End Sub

    Private Sub btncancel_Click(sender As System.Object, _
                                e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub btnApply_Click(sender As System.Object, _
                               e As System.EventArgs) Handles btnApply.Click

        Call SaveSettings()

    End Sub

    ''' <summary>
    ''' This writes from the current control and label state, so it relies on UpdateCalculatedValues
    ''' having run. The hex text in lblIinAdjustGain is parsed back to an integer by adding the
    ''' "&amp;H" prefix.
    ''' </summary>
    Private Sub SaveSettings()

        Call UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.PI_CAL_CORRECT_EN, _
                                     Bln2Int(chkEnPiCalCorrection.Checked))

        Dim regValue As Integer

        Select Case cboIinConfig.SelectedIndex

            Case 0
                regValue = 0
            Case 1
                regValue = 1
            Case 2
                regValue = 2
            Case 3
                regValue = 3
            Case 4
                regValue = 5
            Case 5
                regValue = 7
        End Select

        Call UpdateWordRegisterValue(SelectedDeviceIndex, _
                                     AcadiaR1.IIN_CONFIG_SELECT, regValue)
        Call UpdateWordRegisterValue(SelectedDeviceIndex, _
                                     AcadiaR1.INPUT_CURRENT_SCALE, inputCurrentScaleValue)
        Call UpdateWordRegisterValue(SelectedDeviceIndex, _
                                     AcadiaR1.IIN_GAIN_ADJ, CInt("&H" & lblIinAdjustGain.Text))
        Call UpdateWordRegisterValue(SelectedDeviceIndex, _
                                    AcadiaR1.PI_IIN_OUTPUT_AMP_GAIN, iinOutputAmpGainValue)
    End Sub

    ''' <summary>
    ''' OK saves and then closes, while Apply saves without closing.
    ''' </summary>
    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click

        Call SaveSettings()

        Me.Close()
    End Sub
End Class
