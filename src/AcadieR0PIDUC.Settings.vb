' Lets the user view and tune the coefficients of one of two control loops, selected by loop
' number, and see the resulting frequency-response figures. RestoreSettings copies the loop's
' register values and stored design inputs into the controls and labels, and the Calculate
' routines turn them into gains and pole frequencies. CalculateBodePhaseGain then fills the shared
' crossover and margin fields, and the constructor and nudKp_ValueChanged both show them. A change
' to Kp updates the register cache and, when tuning is on, writes the register over I2C. A click
' on a tab recomputes that tab's plot or the auto-tune estimates.
Imports System.Math
Imports System.Numerics
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Drawing.Drawing2D
Partial Public Class AcadieR0PIDUC
    Inherits UserControl

    ''' <summary>
    ''' Stays False until the Load event fires. Control values set in the constructor, including
    ''' every SetValue call in RestoreSettings, therefore do not run the register-writing body of
    ''' nudKp_ValueChanged.
    ''' </summary>
    Dim formLoaded As Boolean = False
    ''' <summary>
    ''' Holds tab pages that are taken out of tbcPID so that they can be re-added for some user
    ''' levels.
    ''' </summary>
    Dim hideTabs As New List(Of TabPage)
    ''' <summary>
    ''' Builds the control for one loop. loopNo is expected to be 0 or 1, because RestoreSettings
    ''' loads nothing for any other value.
    ''' </summary>
    Sub New(ByVal loopNo As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _loopNumber = loopNo
        ' RestoreSettings runs after InitializeMosfet and compares stored selections against
        ' mosfetCount, so this order is kept.
        InitializeMosfet()
        RestoreSettings()
        CalculateBodePhaseGain()
        ' Setting -1 before the calculation works as a "not found" marker: a field that is still
        ' -1 afterwards is shown as "---" or "N/A" instead of a number.
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()
        CalculateGainZeroPole()
        picBodePlot.Invalidate()
        If (bodeCrossoverFreq = -1) Then
            txtCrossOverFreq.Text = "---"
        Else
            ' The crossover frequency is shown in kHz as a magnitude; the margins keep their sign.
            txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
        End If
        If (bodePhaseMargin = -1) Then
            txtPhaseMargin.Text = "N/A"
        Else
            txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
        End If
        If (bodeGainMargin = -1) Then
            txtGainMargin.Text = "N/A"
        Else
            txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
        End If
        ' The auto-tune tab is kept in hideTabs, so it is added back for the designer user levels
        ' after it is removed from the control.
        hideTabs.Add(tabPIDAutoTune)
        tbcPID.TabPages.Remove(tabPIDAutoTune)
        If Board.UserLevel = "FAE" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then tbcPID.TabPages.AddRange(hideTabs.ToArray())
    End Sub

    ''' <summary>
    ''' This is the only place formLoaded becomes True, so edits made by the user after the control
    ''' is shown are the only ones that reach the registers.
    ''' </summary>
    Private Sub PIDForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        formLoaded = True
    End Sub

    ''' <summary>
    ''' Fills the controls for the current loop from two sources: PID coefficients, switching
    ''' frequency, droop and loadline bandwidth come from the device's register values, and the
    ''' inductor, output bank, PCB, voltage and MOSFET inputs come from the stored per-loop
    ''' settings.
    ''' </summary>
    Private Sub RestoreSettings()
        UpdatePhaseCount(SelectedDeviceIndex)
        Try
            ' The loop 0 and loop 1 branches are the same except that they use the L0_ or L1_
            ' registers and LoopNumber(0) or LoopNumber(1).
            If _loopNumber = 0 Then
                ' Load Section - Loop1
                SetValue(nudKp, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L0_KP))
                SetValue(nudKi, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L0_KI))
                SetValue(nudKd, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L0_KD))
                SetValue(nudKpole1, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L0_KPOLE1))
                SetValue(nudKpole2, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L0_KPOLE2))

                ' Fsw is shown as kHz and padded to three digits by "#000", so 80 is shown as
                ' "080".
                Fsw = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L0_CMD_FREQUENCY_SWITCH)
                ' The droop register is scaled by 5/256. A raw value of 256 gives 5.000 mΩ and a
                ' raw value of 64 gives 1.250 mΩ.
                loadline = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L0_CMD_VOUT_DROOP) * 5 / 256
                loadlineEn = True
                lblFsw.Text = "Fsw : " + Format(Fsw, "#000") + " KHz"
                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).NumberOfPhases
                lblNumberOfPhases.Text = "No. of Phases : " + numberOfPhases.ToString() + "Φ"
                lblInductor.Text = "L : " + Device(SelectedDeviceIndex).LoopNumber(0).nudInductor.ToString() + " nH"
                lblDCR.Text = "DCR : " + Device(SelectedDeviceIndex).LoopNumber(0).nudDCR.ToString() + " mΩ"
                ' The bandwidth register counts in 30 kHz steps from 30, so a raw 0 gives 30 kHz
                ' and a raw 3 gives 120 kHz.
                loadlineBW = (GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L0_LOADLINE_BW) + 1) * 30

                lblLLBW.Text = "Loadline BW : " + Format(loadlineBW, "000") + " KHz"
                If loadlineEn Then
                    lblLoadline.Text = "Loadline : " + Format(loadline, "#0.000") + " mΩ"
                Else
                    lblLoadline.Text = "Loadline : Disable"
                End If

                ' These SetValue calls restore the saved pole/zero and output-filter inputs rather
                ' than register contents.
                SetValue(nudPoleZeroGain, Device(SelectedDeviceIndex).LoopNumber(0).nudPoleZeroGain)
                SetValue(nudPole1, Device(SelectedDeviceIndex).LoopNumber(0).nudPole1)
                SetValue(nudPole2, Device(SelectedDeviceIndex).LoopNumber(0).nudPole2)
                SetValue(nudZero1, Device(SelectedDeviceIndex).LoopNumber(0).nudZero1)
                SetValue(nudZero2, Device(SelectedDeviceIndex).LoopNumber(0).nudZero2)

                chkTuningOn.Checked = Device(SelectedDeviceIndex).LoopNumber(0).chkPIDTuningOn

                SetValue(nudBank1Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Cap)
                SetValue(nudBank1ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESR)
                SetValue(nudBank1ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESL)
                SetValue(nudBank1Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Quantity)
                SetValue(nudBank2Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Cap)
                SetValue(nudBank2ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESR)
                SetValue(nudBank2ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESL)
                SetValue(nudBank2Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Quantity)
                SetValue(nudBank3Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Cap)
                SetValue(nudBank3ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESR)
                SetValue(nudBank3ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESL)
                SetValue(nudBank3Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Quantity)
                SetValue(nudBank4Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Cap)
                SetValue(nudBank4ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESR)
                SetValue(nudBank4ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESL)
                SetValue(nudBank4Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Quantity)
                SetValue(nudLpcb, Device(SelectedDeviceIndex).LoopNumber(0).nudLpcb)
                SetValue(nudRpcb, Device(SelectedDeviceIndex).LoopNumber(0).nudRpcb)
                SetValue(nudVin, Device(SelectedDeviceIndex).LoopNumber(0).nudVin)
                SetValue(nudVout, Device(SelectedDeviceIndex).LoopNumber(0).nudVout)

                ' Selections whose index is below mosfetCount are discrete MOSFETs. Higher indexes
                ' relabel the field with the alternate stage name.
                Dim mosNo As Integer = Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet
                cboHsMosfet.SelectedIndex = mosNo
                If mosNo < mosfetCount Then
                    lblHsMosfet.Text = "HS MOSFET"
                Else
                    lblHsMosfet.Text = "PowIRstage"
                End If
                mosNo = Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet
                cboLsMosfet.SelectedIndex = mosNo
                If mosNo < mosfetCount Then
                    lblLsMosfet.Text = "LS MOSFET"
                Else
                    lblLsMosfet.Text = "PowIRstage"
                End If

                ' Update Kp, Ki, Kd
                CalculateKp()
                ' Kp is shown in decibels as 20·log10(Kp). For example, Kp = 1.25 gives about 1.9
                ' dB.
                lblKp.Text = Format(20 * Log10(Kp), "##0.0") + " dB"
                CalculateKi()
                lblKi.Text = Format(20 * Log10(ki), "##0.0") + " dB"
                CalculateKd()
                lblKd.Text = Format(20 * Log10(Kd), "##0.0") + " dB"
                CalculateKpole1()
                lblKpole1.Text = Format(lpf1 / 1000, "###0.0") + " KHz"
                CalculateKpole2()
                lblKpole2.Text = Format(lpf2 / 1000, "###0.0") + " KHz"

                L = Device(SelectedDeviceIndex).LoopNumber(0).nudInductor * 0.000000001
                ' DCR is entered in mΩ and stored in ohms, so 0.5 becomes 0.0005.
                DCR = Device(SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001
            ElseIf _loopNumber = 1 Then
                SetValue(nudKp, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L1_KP))
                SetValue(nudKi, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L1_KI))
                SetValue(nudKd, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L1_KD))
                SetValue(nudKpole1, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L1_KPOLE1))
                SetValue(nudKpole2, GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L1_KPOLE2))

                Fsw = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L1_CMD_FREQUENCY_SWITCH)
                loadline = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L1_CMD_VOUT_DROOP) * 5 / 256
                loadlineEn = True
                lblFsw.Text = "Fsw : " + Format(Fsw, "#000") + " KHz"
                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).NumberOfPhases
                lblNumberOfPhases.Text = "No. of Phases : " + numberOfPhases.ToString() + "Φ"
                lblInductor.Text = "L : " + Device(SelectedDeviceIndex).LoopNumber(1).nudInductor.ToString() + " nH"
                lblDCR.Text = "DCR : " + Device(SelectedDeviceIndex).LoopNumber(1).nudDCR.ToString() + " mΩ"
                loadlineBW = (GetWordRegisterValue(SelectedDeviceIndex, AcadieR0.L1_LOADLINE_BW) + 1) * 30

                lblLLBW.Text = "Loadline BW : " + Format(loadlineBW, "000") + " KHz"
                If loadlineEn Then
                    lblLoadline.Text = "Loadline : " + Format(loadline, "#0.000") + " mΩ"
                Else
                    lblLoadline.Text = "Loadline : Disable"
                End If


                SetValue(nudPoleZeroGain, Device(SelectedDeviceIndex).LoopNumber(1).nudPoleZeroGain)
                SetValue(nudPole1, Device(SelectedDeviceIndex).LoopNumber(1).nudPole1)
                SetValue(nudPole2, Device(SelectedDeviceIndex).LoopNumber(1).nudPole2)
                SetValue(nudZero1, Device(SelectedDeviceIndex).LoopNumber(1).nudZero1)
                SetValue(nudZero2, Device(SelectedDeviceIndex).LoopNumber(1).nudZero2)

                chkTuningOn.Checked = Device(SelectedDeviceIndex).LoopNumber(1).chkPIDTuningOn

                SetValue(nudBank1Cap, Device(SelectedDeviceIndex).LoopNumber(1).nudBank1Cap)
                SetValue(nudBank1ESR, Device(SelectedDeviceIndex).LoopNumber(1).nudBank1ESR)
                SetValue(nudBank1ESL, Device(SelectedDeviceIndex).LoopNumber(1).nudBank1ESL)
                SetValue(nudBank1Quantity, Device(SelectedDeviceIndex).LoopNumber(1).nudBank1Quantity)
                SetValue(nudBank2Cap, Device(SelectedDeviceIndex).LoopNumber(1).nudBank2Cap)
                SetValue(nudBank2ESR, Device(SelectedDeviceIndex).LoopNumber(1).nudBank2ESR)
                SetValue(nudBank2ESL, Device(SelectedDeviceIndex).LoopNumber(1).nudBank2ESL)
                SetValue(nudBank2Quantity, Device(SelectedDeviceIndex).LoopNumber(1).nudBank2Quantity)
                SetValue(nudBank3Cap, Device(SelectedDeviceIndex).LoopNumber(1).nudBank3Cap)
                SetValue(nudBank3ESR, Device(SelectedDeviceIndex).LoopNumber(1).nudBank3ESR)
                SetValue(nudBank3ESL, Device(SelectedDeviceIndex).LoopNumber(1).nudBank3ESL)
                SetValue(nudBank3Quantity, Device(SelectedDeviceIndex).LoopNumber(1).nudBank3Quantity)
                SetValue(nudBank4Cap, Device(SelectedDeviceIndex).LoopNumber(1).nudBank4Cap)
                SetValue(nudBank4ESR, Device(SelectedDeviceIndex).LoopNumber(1).nudBank4ESR)
                SetValue(nudBank4ESL, Device(SelectedDeviceIndex).LoopNumber(1).nudBank4ESL)
                SetValue(nudBank4Quantity, Device(SelectedDeviceIndex).LoopNumber(1).nudBank4Quantity)

                SetValue(nudLpcb, Device(SelectedDeviceIndex).LoopNumber(1).nudLpcb)
                SetValue(nudRpcb, Device(SelectedDeviceIndex).LoopNumber(1).nudRpcb)
                SetValue(nudVin, Device(SelectedDeviceIndex).LoopNumber(1).nudVin)
                SetValue(nudVout, Device(SelectedDeviceIndex).LoopNumber(1).nudVout)
                Dim mosNo As Integer = Device(SelectedDeviceIndex).LoopNumber(1).cboHsMosfet
                cboHsMosfet.SelectedIndex = mosNo
                If mosNo < mosfetCount Then
                    lblHsMosfet.Text = "HS MOSFET"
                Else
                    lblHsMosfet.Text = "PowIRstage"
                End If
                mosNo = Device(SelectedDeviceIndex).LoopNumber(1).cboLsMosfet
                cboLsMosfet.SelectedIndex = mosNo
                If mosNo < mosfetCount Then
                    lblLsMosfet.Text = "LS MOSFET"
                Else
                    lblLsMosfet.Text = "PowIRstage"
                End If

                ' Update Kp, Ki, Kd
                CalculateKp()
                lblKp.Text = Format(20 * Log10(Kp), "##0.0") + " dB"
                CalculateKi()
                lblKi.Text = Format(20 * Log10(ki), "##0.0") + " dB"
                CalculateKd()
                lblKd.Text = Format(20 * Log10(Kd), "##0.0") + " dB"
                CalculateKpole1()
                lblKpole1.Text = Format(lpf1 / 1000, "###0.0") + " KHz"
                CalculateKpole2()
                lblKpole2.Text = Format(lpf2 / 1000, "###0.0") + " KHz"


                L = Device(SelectedDeviceIndex).LoopNumber(1).nudInductor * 0.000000001
                DCR = Device(SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001
            End If
        Catch ex As Exception
            ' Any exception ends the branch early, for example a stored combo index that is out of
            ' range. Both MOSFET selections then return to the first entry, and labels after the
            ' failing step keep their earlier text.
            cboHsMosfet.SelectedIndex = 0
            cboLsMosfet.SelectedIndex = 0
        End Try

    End Sub

    ''' <summary>
    ''' Reloads every control from the current register and stored values. Because formLoaded is
    ''' True by now, changes to nudKp made here go through nudKp_ValueChanged.
    ''' </summary>
    Private Sub btnSyncReg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSyncReg.Click
        RestoreSettings()

    End Sub
    ''' <summary>
    ''' Dispatches on the name of the selected tab, so renaming a tab page in the designer silently
    ''' turns off its case here.
    ''' </summary>
    Private Sub tbcPID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbcPID.Click
        Dim tab As TabControl = sender
        Select Case tab.SelectedTab.Name
            ' The Bode and Zout tabs both recompute the shared response data before their picture
            ' boxes are invalidated, so each repaint uses current values.
            Case "tabBodePlot"
                CalculateBodePhaseGain()
                picBodePlot.Invalidate()
            Case "tabZoutPlot"
                CalculateBodePhaseGain()
                picZoutPlot.Invalidate()
            Case "tabPIDAutoTune"
                ' Caculate Kp,Ki,Kd of AT
                If formLoaded = False Then Exit Sub
                Try
                    CalculateKpAT()
                    CalculateKiAT()
                    CalculateKdAT()
                    CalculateKpole1AT()
                    CalculateKpole2AT()
                    ' Total output capacitance is the sum of capacitance times quantity over the
                    ' four banks. For example, 100 × 10 in bank 1 and 22 × 5 in bank 2 give 1110.
                    txtCoutAT.Text = Format((nudBank1Cap.Value * nudBank1Quantity.Value + nudBank2Cap.Value * nudBank2Quantity.Value + nudBank3Cap.Value * nudBank3Quantity.Value + nudBank4Cap.Value * nudBank4Quantity.Value), "")
                    ' Fo = 1 / (2π√(L·C)) with L taken as nH and C as µF. For example, 100 nH and
                    ' 1000 µF give about 15915.5. Empty or non-numeric text throws, and the Catch
                    ' then marks the auto-tune results as unavailable.
                    txtFoAT.Text = Format(1 / (2 * PI * Sqrt((txtLoutAT.Text) * (0.000000001) * (txtCoutAT.Text) * (0.000001))), "##0.0")
                    ' Pid2ZeroAT runs after the five auto-tune coefficients are calculated, and
                    ' the AT margin markers are reset just before CalculateBodePhaseGainAT, so -1
                    ' afterwards means that value was not found.
                    Pid2ZeroAT()
                    ATCrossoverFreq = -1
                    ATPhaseMargin = -1
                    ATGainMargin = -1
                    CalculateBodePhaseGainAT()
                    If (ATCrossoverFreq = -1) Then
                        txtFcoAT.Text = "---"
                    Else
                        ' Unlike the main crossover display, this value is not passed through Abs,
                        ' so its sign is kept.
                        txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
                    End If
                    If (ATPhaseMargin = -1) Then
                        txtPMAT.Text = "N/A"
                    Else
                        txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
                    End If
                    If (ATGainMargin = -1) Then
                        txtGMAT.Text = "N/A"
                    Else
                        txtGMAT.Text = Format(ATGainMargin, "##0.0")
                    End If

                Catch ex As Exception
                    ' Any failure in the auto-tune chain, including non-numeric text in the L or C
                    ' boxes, replaces all four results with placeholders.
                    txtFoAT.Text = "---"
                    txtFcoAT.Text = "---"
                    txtPMAT.Text = "N/A"
                    txtGMAT.Text = "N/A"
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Recomputes Kp, stores the new register value, optionally writes it to the device, and
    ''' refreshes the Bode results whenever the Kp input changes after load.
    ''' </summary>
    Private Sub nudKp_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudKp.ValueChanged
        ' An orange btnBodePlot marks an update in progress. A change that arrives while it is
        ' orange is ignored, and the colour returns to white only at the end of this block.
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKp()
            lblKp.Text = Format(20 * Log10(Kp), "##0.0") + " dB"
            If (_loopNumber = 0) Then
                ' The rounded control value goes into the register cache for the loop's own Kp
                ' register.
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0.L0_KP, Convert.ToInt32(nudKp.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0.L1_KP, Convert.ToInt32(nudKp.Value))
            End If
            CalculateGainZeroPole()
            If chkTuningOn.Checked Then
                ' A live register write happens only when tuning is switched on and the device's
                ' i2cOK equals 2. The checkbox turns orange for the duration of the write.
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadieR0.L0_KP.Address)
                    Else
                        i2cWriteRegister(AcadieR0.L1_KP.Address)
                    End If

                    chkTuningOn.ForeColor = Color.Black
                End If
            End If
            ' The markers are reset before recalculating, so a margin that is no longer found
            ' shows "N/A" rather than the previous number.
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If (bodeCrossoverFreq = -1) Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If

            If (bodePhaseMargin = -1) Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If (bodeGainMargin = -1) Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
            btnBodePlot.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Converts the Kp control value into Kp through ModifyKp, which also takes the phase count,
    ''' and then splits the result into a six-character pattern.
    ''' </summary>
    Private Sub CalculateKp()
        Dim idx As Integer = ModifyKp(Convert.ToInt32(nudKp.Value), numberOfPhases)
        ' idx 0 -> 63
        Dim kpBin As String = Int2Bin(idx, 6)
        ' The first four characters of the pattern give the exponent part de, and the last two
        ' give the mantissa part nu. With four and two digits, de spans 0–15 and nu spans 0–3.
        Dim de As Single = Bin2Int(kpBin.Substring(0, 4), False)
        Dim nu As Single = Bin2Int(kpBin.Substring(4, 2), False)

        ' Kp = (4 + nu)·2^(de − 11). For the pattern "100101", de = 9 and nu = 1, so Kp = 5·2^−2 =
        ' 1.25. The range runs from 4·2^−11 up to 7·2^4 = 112, so Kp is always positive and its
        ' logarithm is defined.
        Kp = (4 + nu) * Pow(2, de - 11)

    End Sub


End Class
