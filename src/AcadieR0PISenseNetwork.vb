''' <summary>
''' Form that loads two device register values into its controls, recomputes three derived settings
''' whenever an input changes, and writes all five values back on Apply or OK.
''' UpdateCalculatedValues sets inputCurrentScaleValue, iinOutputAmpGainValue and the hex gain
''' label, and SaveSettings reads those, so the saved values come from the last recalculation.
''' </summary>
Public Class AcadieR0PISenseNetwork
    ''' <summary>
    ''' These constants are cboRshunt index values, compared directly against its SelectedIndex.
    ''' </summary>
    Private Const FIVE_MOHMS As Integer = 3
    Private Const FOUR_MOHMS As Integer = 2
    Private Const TWO_MOHMS As Integer = 1
    Private Const ONE_MOHM As Integer = 0
    ''' <summary>
    ''' Index in cboIinConfig that routes input current through the PI sense path.
    ''' </summary>
    Private Const IIN_ON_PI_SENSE As Integer = 4
    Private R3 As Single = 0 'in ohms
    Private inputCurrentScale() As String = {"20 mV/A", "40 mV/A", "50 mV/A", "100 mV/A"}
    Private inputCurrentScaleValue As Integer = 0
    Private iinOutputAmpGain() As String = {"Av = 20", "Av= 10"}
    Private iinOutputAmpGainValue As Integer = 0

    Private Sub AcadieR0PISenseNetwork_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RestoreSettings()
        UpdateCalculatedValues()

        ' Handlers are attached only after RestoreSettings has set the controls, so restoring
        ' values does not trigger repeated recalculations.
        AddHandler chkEnPiCalCorrection.CheckedChanged, Sub() UpdateCalculatedValues()
        AddHandler cboIinConfig.SelectedIndexChanged, Sub() UpdateCalculatedValues()
        AddHandler nudRdson.ValueChanged, Sub() UpdateCalculatedValues()
        AddHandler cboRshunt.SelectedIndexChanged, Sub() UpdateCalculatedValues()
    End Sub

    Private Sub RestoreSettings()
        chkEnPiCalCorrection.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.PI_CAL_CORRECT_EN))
        cboIinConfig.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.IIN_CONFIG_SELECT)
        cboRshunt.SelectedIndex = 3
        SetValue(nudRdson, 500)
        R3 = 4.02
    End Sub

    Private Sub UpdateCalculatedValues()
        If chkEnPiCalCorrection.Checked Then
            If cboIinConfig.SelectedIndex = IIN_ON_PI_SENSE Then
                ' If no case matches, inputCurrentScaleValue keeps its previous value.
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

        lblIinScale.Text = inputCurrentScale(inputCurrentScaleValue)

        ' With R3 = 4.02 and nudRdson = 500 (0.5 after dividing by 1000), the gain is 4.02 / 4.52,
        ' about 0.889, G_pi_adj rounds to 0.11, and 0.11 × 128 = 14.08 rounds to 14, shown as "E".
        Dim G_pi_sense = R3 / (R3 + CSng(nudRdson.Value / 1000))
        Dim G_pi_adj = CSng(Math.Round(1 - G_pi_sense, 2))
        lblIinAdjustGain.Text = Hex(Math.Round(G_pi_adj * 128))

        ' Rshunt indices 0 and 1 select "Av = 20", and all higher indices select "Av= 10".
        If cboRshunt.SelectedIndex < 2 Then
            iinOutputAmpGainValue = 0
        Else
            iinOutputAmpGainValue = 1
        End If
        lblIinOutputAmpGain.Text = iinOutputAmpGain(iinOutputAmpGainValue)
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        SaveSettings()
    End Sub

    Private Sub SaveSettings()
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0.PI_CAL_CORRECT_EN, Bln2Int(chkEnPiCalCorrection.Checked))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0.IIN_CONFIG_SELECT, cboIinConfig.SelectedIndex)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0.INPUT_CURRENT_SCALE, inputCurrentScaleValue)
        ' The register value is parsed back from the hex label text, so the label is the only
        ' place this gain is kept.
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0.IIN_GAIN_ADJ, CInt("&H" & lblIinAdjustGain.Text))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0.PI_IIN_OUTPUT_AMP_GAIN, iinOutputAmpGainValue)
    End Sub
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        SaveSettings()
        Me.Close()
    End Sub
End Class
