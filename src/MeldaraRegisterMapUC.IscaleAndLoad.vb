' Handlers on the register-map control that derive current-sense gain and Iscale values for each
' loop, plus help and load-time sync display. The Iscale button reads loop registers through
' GetRegisterValue, picks a gain step from an estimated peak current, and writes results with
' UpdateRegisterValue. After each write it refreshes the matching label from Device.Buffer. Loop 2
' is processed only on two-loop devices, and the block write to the device happens last. The
' status strip's orange colour marks a run in progress.
Imports ElviNex.MeldaraRegisterList.Meldara

Partial Public Class MeldaraRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    Private Sub btnIscale_Click(sender As System.Object, e As System.EventArgs) Handles btnIscale.Click

        If tssMessage.BackColor <> Color.Orange Then

            tssMessage.BackColor = Color.Orange

            Dim IoutoCPu As Single
            Dim RDSon As Single
            Dim ISense_Scale As Single
            Dim NumberOfPhases As Single
            Dim Ipeak As Integer
            Dim KiGain As Integer
            Dim ISCALE As Single


            'Scale_i Register
            '--------------------
            Dim iGain As Integer

            'Scale_i Register
            IoutoCPu = GetRegisterValue(SelectedDeviceIndex, Meldara.LOOP_1_OCP_THR) * 0.25
            RDSon = GetRegisterValue(SelectedDeviceIndex, Meldara.LOOP_1_LL_REG) * 0.05
            NumberOfPhases = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases

            ' Only values 0 and 1 are mapped; any other value leaves ISense_Scale at its default
            ' of 0.
            Select Case GetRegisterValue(SelectedDeviceIndex, Meldara.LOOP_1_VOUT_SCALE)
                Case 0
                    ISense_Scale = 1
                Case 1
                    ISense_Scale = 2.5
            End Select

            ' Assigning the Single product to an Integer rounds it. For example, OCP_THR 200 gives
            ' 50, four phases, LL_REG 10 gives 0.5, and scale 1 gives Ipeak 100, which selects
            ' iGain 2 and KiGain 8.
            Ipeak = IoutoCPu * NumberOfPhases * RDSon / ISense_Scale

            ' Below 120 uses the highest gain code, below 240 the middle one, and anything higher
            ' uses code 0. KiGain halves at each step, from 8 to 4 to 2.
            If Ipeak < 120 Then
                iGain = 2
                KiGain = 8
            ElseIf Ipeak < 240 Then
                iGain = 1
                KiGain = 4
            Else
                iGain = 0
                KiGain = 2
            End If


            UpdateRegisterValue(Meldara.LOOP_1_I_GAIN, iGain)
            ' The label shows the value read back from the device buffer after the update, and its
            ' green colour marks it as changed.
            lblRegisterMap(Meldara.LOOP_1_I_GAIN.Address).Text = Device(SelectedDeviceIndex).Buffer(Meldara.LOOP_1_I_GAIN.Address)
            lblRegisterMap(Meldara.LOOP_1_I_GAIN.Address).BackColor = Color.YellowGreen

            'IScale_MSB & ISCALE_LSB
            '-------------------------
            Dim iscale_MSB As Integer
            Dim iscale_LSB As Integer

            ' With no loadline (LL_REG 0) there is no Iscale to compute, so the Iscale registers
            ' are left as they are.
            If RDSon > 0 Then
                ' With RDSon 0.5, KiGain 8 and scale 1, this gives 1.25 / 4.092 × 2048 ≈ 625.6.
                ISCALE = 1.25 / (1023 * RDSon * 0.001 * KiGain) * 2 ^ 11 * ISense_Scale

                ' Int2Bin is asked for width 13. The first five characters become the MSB register
                ' and the remaining characters become the LSB register.
                iscale_MSB = Bin2Int(Int2Bin(ISCALE, 13).Substring(0, 5), False)
                iscale_LSB = Bin2Int(Int2Bin(ISCALE, 13).Substring(5), False)

                UpdateRegisterValue(Meldara.LOOP_1_ISCALE_MSB, iscale_MSB)
                lblRegisterMap(Meldara.LOOP_1_ISCALE_MSB.Address).Text = Device(SelectedDeviceIndex).Buffer(Meldara.LOOP_1_ISCALE_MSB.Address)
                lblRegisterMap(Meldara.LOOP_1_ISCALE_MSB.Address).BackColor = Color.YellowGreen

                UpdateRegisterValue(Meldara.LOOP_1_ISCALE_LSB, iscale_LSB)
                lblRegisterMap(Meldara.LOOP_1_ISCALE_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(Meldara.LOOP_1_ISCALE_LSB.Address)
                lblRegisterMap(Meldara.LOOP_1_ISCALE_LSB.Address).BackColor = Color.YellowGreen
            End If

            ' Loop 2 uses a factor of 2 on OCP_THR and applies no sense scale to either Ipeak or
            ' ISCALE.
            If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then

                'Scale_i Register
                IoutoCPu = GetRegisterValue(SelectedDeviceIndex, Meldara.LOOP_2_OCP_THR) * 2
                RDSon = GetRegisterValue(SelectedDeviceIndex, Meldara.LOOP_2_LL_REG) * 0.05
                NumberOfPhases = Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases

                Ipeak = IoutoCPu * NumberOfPhases * RDSon

                If Ipeak < 120 Then
                    iGain = 2
                    KiGain = 8
                ElseIf Ipeak < 240 Then
                    iGain = 1
                    KiGain = 4
                Else
                    iGain = 0
                    KiGain = 2
                End If


                UpdateRegisterValue(Meldara.LOOP_2_I_GAIN, iGain)
                lblRegisterMap(Meldara.LOOP_2_I_GAIN.Address).Text = Device(SelectedDeviceIndex).Buffer(Meldara.LOOP_2_I_GAIN.Address)
                lblRegisterMap(Meldara.LOOP_2_I_GAIN.Address).BackColor = Color.YellowGreen


                'IScale_MSB & ISCALE_LSB
                '-------------------------
                If RDSon > 0 Then
                    ISCALE = 1.25 / (1023 * RDSon * 0.001 * KiGain) * 2 ^ 11
                    iscale_MSB = Bin2Int(Int2Bin(ISCALE, 13).Substring(0, 5), False)
                    iscale_LSB = Bin2Int(Int2Bin(ISCALE, 13).Substring(5), False)

                    UpdateRegisterValue(Meldara.LOOP_2_ISCALE_MSB, iscale_MSB)
                    lblRegisterMap(Meldara.LOOP_2_ISCALE_MSB.Address).Text = Device(SelectedDeviceIndex).Buffer(Meldara.LOOP_2_ISCALE_MSB.Address)
                    lblRegisterMap(Meldara.LOOP_2_ISCALE_MSB.Address).BackColor = Color.YellowGreen


                    UpdateRegisterValue(Meldara.LOOP_2_ISCALE_LSB, iscale_LSB)
                    lblRegisterMap(Meldara.LOOP_2_ISCALE_LSB.Address).Text = Device(SelectedDeviceIndex).Buffer(Meldara.LOOP_2_ISCALE_LSB.Address)
                    lblRegisterMap(Meldara.LOOP_2_ISCALE_LSB.Address).BackColor = Color.YellowGreen
                End If

            End If


            ' The block write runs only when i2cOK is 2; otherwise the new values stay in the
            ' local buffer and labels.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i2cWriteBlockRegister(0, 256)
            End If

            tssMessage.BackColor = Color.White

        End If

    End Sub

    Private Sub cmsHelp_Click(sender As System.Object, e As System.EventArgs) Handles cmsHelp.Click
        ' Opens the help window for the "Common" topic without blocking the control.
        Dim form As New HelpMTP("Common")
        form.Show()
    End Sub

    Private Sub MeldaraRegisterMapUC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' InSync is only ever cleared here, never set. It keeps its current value only when USB is
        ' up, the device reports i2cOK 2 or PMBus is forced, and online mode is on.
        If UsbOk Then
            If (Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And OnlineMode Then
            Else
                Device(SelectedDeviceIndex).InSync = False
            End If
        Else
            Device(SelectedDeviceIndex).InSync = False
        End If

        ' The sync label reflects InSync after that check.
        If Device(SelectedDeviceIndex).InSync Then
            tssSync.BackColor = Color.YellowGreen
            tssSync.Text = "In Sync"
        Else
            tssSync.BackColor = Color.Yellow
            tssSync.Text = "Off Sync"
        End If

    End Sub

End Class
