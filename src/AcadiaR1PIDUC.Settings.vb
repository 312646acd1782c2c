' A Windows Forms user control for tuning one PID control loop, loop 0 or loop 1, chosen by the
' number passed to the constructor. The constructor loads the loop's register values and stored
' per-loop board settings into the controls, turns the raw register codes into displayed gains,
' frequencies and loadline values, then computes the Bode data and fills the crossover,
' phase-margin and gain-margin boxes. Crossover, phase margin and gain margin use -1 as a "not
' found" marker, and it is reset before each calculation. Clicking a tab recalculates and repaints
' the matching plot. Changing Kp updates the stored register, can write it to the device over I2C,
' and refreshes the Bode results.
Partial Public Class AcadiaR1PIDUC
    Inherits System.Windows.Forms.UserControl

#Region "private variables"
    ''' <summary>
    ''' The order of steps matters here: InitializeComponent must come first because every later
    ''' step touches controls, and _loopNumber must be set before RestoreSettings, since it picks
    ''' which register set and which LoopNumber entry are read.
    ''' </summary>
    Sub New(ByVal loopNo As Integer)

        ' This call is needed by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _loopNumber = loopNo
        Call InitializeMosfet()

        Call RestoreSettings()
        Call CalculateBodePhaseGain()
        ' The -1 markers are reset right before the recalculation, so any value the calculation
        ' does not set stays -1 and is shown as "---" or "N/A" below.
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        Call CalculateBodePhaseGain()
        Call CalculateGainZeroPole()
        picBodePlot.Invalidate()

        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' The frequency is shown in kHz as a magnitude, so 45000 or -45000 both display as
            ' "45.0".
            txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
        End If
        If bodePhaseMargin = -1 Then
            txtPhaseMargin.Text = "N/A"
        Else
            txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
        End If
        If bodeGainMargin = -1 Then
            txtGainMargin.Text = "N/A"
        Else
            txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
        End If

        ' The auto-tune tab is always removed from the tab control, then put back through hideTabs
        ' only for the three listed user levels.
        hideTabs.Add(tabPIDAutoTune)

        tbcPID.TabPages.Remove(tabPIDAutoTune)
        If Board.UserLevel = "FAE" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then tbcPID.TabPages.AddRange(hideTabs.ToArray())

    End Sub

    ''' <summary>
    ''' Set only by the Load event, which fires after construction. The value-change and auto-tune
    ''' handlers check it, so the SetValue calls made while restoring settings in the constructor do
    ''' not trigger register writes or I2C traffic.
    ''' </summary>
    Private formLoaded As Boolean = False
    Private Sub PIDForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles MyBase.Load
        formLoaded = True
    End Sub

    ''' <summary>
    ''' VB array bounds are upper bounds, so each of these plot arrays holds 271 points, indexed 0
    ''' to 270.
    ''' </summary>
    Private bodePhase(270) As Single
    Private bodeGain(270) As Single
    ''' <summary>
    ''' Combo box indices below this count are labelled as MOSFETs, and indices at or above it are
    ''' labelled "PowIRstage".
    ''' </summary>
    Private mosfetCount As Integer = 7

    Public powIRstages As New ArrayList
    ''' <summary>
    ''' Holds 51 entries, indexed 0 to 50.
    ''' </summary>
    Private hsMosfet(50) As stMosfet
    Private lsMosfet(50) As stMosfet
    Private hideTabs As New List(Of TabPage)

    Private ZoutPhase(270) As Single
    Private ZoutGain(270) As Single
    Private ZoutOL(270) As Single
    Private ATbodePhase(270) As Single
    Private ATbodeGain(270) As Single
    ''' <summary>
    ''' Auto-tune results use the same -1 "not found" marker as the main Bode results.
    ''' </summary>
    Private ATCrossoverFreq As Single = -1
    Private ATPhaseMargin As Single = -1
    Private ATGainMargin As Single = -1
    Private ZoutOLAT(270) As Single
    Private ZoutPhaseAT(270) As Single
    Private ZoutGainAT(270) As Single
    Private ContinueAutoTune As Boolean = True
#End Region

#Region "Restore settings"
    ''' <summary>
    ''' Reloads every loop control from the register copies and from the selected device's stored
    ''' loop settings. The two branches mirror each other, using either the L0_ registers with
    ''' LoopNumber(0) or the L1_ registers with LoopNumber(1). Any other loop number changes
    ''' nothing. If any step throws, both MOSFET combos go back to index 0 and a message is shown,
    ''' and the values assigned before the failure stay in place.
    ''' </summary>
    Private Sub RestoreSettings()
        ' Runs before the loop's phase count is read below, which then feeds the Kp decoding.
        Call UpdatePhaseCount(SelectedDeviceIndex)

        Try
            If _loopNumber = 0 Then
                SetValue(nudKp, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KP))
                SetValue(nudKi, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KI))
                SetValue(nudKd, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KD))
                SetValue(nudKpole1, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KPOLE1))
                SetValue(nudKpole2, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KPOLE2))

                Fsw = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_CMD_FREQUENCY_SWITCH)
                ' Turns the droop register into milliohms; a raw value of 128 gives 128 * 5 / 256
                ' = 2.5 mΩ.
                loadline = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_CMD_VOUT_DROOP) * 5 / 256

                loadlineEn = True

                lblFsw.Text = "Fsw : " & Format(Fsw, "#000") & " KHz"

                ' numberOfPhases must be set before CalculateKp, which passes it to ModifyKp.
                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).NumberOfPhases
                lblNumberOfPhases.Text = "No. of Phases : " & numberOfPhases.ToString & "Φ"

                lblInductor.Text = "L : " & Device(SelectedDeviceIndex).LoopNumber(0).nudInductor.ToString & " nH"
                lblDCR.Text = "DCR : " & Device(SelectedDeviceIndex).LoopNumber(0).nudDCR.ToString & " mΩ"
                ' The bandwidth register counts in 30 kHz steps starting at 30, so raw 0 gives 30
                ' kHz and raw 3 gives 120 kHz.
                loadlineBW = (GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_LOADLINE_BW) + 1) * 30
                lblLLBW.Text = "Loadline BW : " & Format(loadlineBW, "000") & " KHz"
                If loadlineEn = True Then
                    lblLoadline.Text = "Loadline : " & Format(loadline, "#0.000") & " mΩ"
                Else
                    lblLoadline.Text = "Loadline : Disable"
                End If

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

                ' The saved combo index also decides the label, so the label matches the kind of
                ' part that index stands for.
                Dim restoreIndex As Integer = 0

                restoreIndex = Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet
                cboHsMosfet.SelectedIndex = restoreIndex
                If restoreIndex < mosfetCount Then
                    lblHsMosfet.Text = "HS MOSFET"
                Else
                    lblHsMosfet.Text = "PowIRstage"
                End If

                restoreIndex = Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet
                cboLsMosfet.SelectedIndex = restoreIndex
                If restoreIndex < mosfetCount Then
                    lblLsMosfet.Text = "LS MOSFET"
                Else
                    lblLsMosfet.Text = "PowIRstage"
                End If

                ' The K values are decoded only after their spin boxes have been restored, because
                ' the Calculate methods read those boxes. Gains are shown as 20·log10, so a Kp of
                ' 10 displays as "20.0 dB".
                CalculateKp()
                lblKp.Text = Format(20 * Math.Log10(Kp), "##0.0") & " dB"

                CalculateKi()
                lblKi.Text = Format(20 * Math.Log10(ki), "##0.0") & " dB"

                CalculateKd()
                lblKd.Text = Format(20 * Math.Log10(Kd), "##0.0") & " dB"
                CalculateKpole1()
                ' lpf1 and lpf2 are in Hz and displayed in kHz.
                lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"
                CalculateKpole2()
                lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"

                ' Stored values are in nH and mΩ and are converted to henries and ohms for the
                ' model; 150 nH becomes 1.5e-7 H and 0.5 mΩ becomes 0.0005 Ω.
                L = Device(SelectedDeviceIndex).LoopNumber(0).nudInductor * 0.000000001
                DCR = Device(SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001

            ElseIf _loopNumber = 1 Then
                ' Mirror of the loop 0 branch, using the L1_ register set and LoopNumber(1).
                SetValue(nudKp, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KP))
                SetValue(nudKi, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KI))
                SetValue(nudKd, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KD))
                SetValue(nudKpole1, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KPOLE1))
                SetValue(nudKpole2, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KPOLE2))

                Fsw = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_CMD_FREQUENCY_SWITCH)
                loadline = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_CMD_VOUT_DROOP) * 5 / 256

                loadlineEn = True
                lblFsw.Text = "Fsw : " & Format(Fsw, "#000") & " KHz"

                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).NumberOfPhases
                lblNumberOfPhases.Text = "No. of Phases : " & numberOfPhases.ToString & "Φ"

                lblInductor.Text = "L : " & Device(SelectedDeviceIndex).LoopNumber(1).nudInductor.ToString & " nH"
                lblDCR.Text = "DCR : " & Device(SelectedDeviceIndex).LoopNumber(1).nudDCR.ToString & " mΩ"
                loadlineBW = (GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_LOADLINE_BW) + 1) * 30
                lblLLBW.Text = "Loadline BW : " & Format(loadlineBW, "000") & " KHz"
                If loadlineEn = True Then
                    lblLoadline.Text = "Loadline : " & Format(loadline, "#0.000") & " mΩ"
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

                Dim restoreIndex As Integer = 0

                restoreIndex = Device(SelectedDeviceIndex).LoopNumber(1).cboHsMosfet
                cboHsMosfet.SelectedIndex = restoreIndex
                If restoreIndex < mosfetCount Then
                    lblHsMosfet.Text = "HS MOSFET"
                Else
                    lblHsMosfet.Text = "PowIRstage"
                End If

                restoreIndex = Device(SelectedDeviceIndex).LoopNumber(1).cboLsMosfet
                cboLsMosfet.SelectedIndex = restoreIndex
                If restoreIndex < mosfetCount Then
                    lblLsMosfet.Text = "LS MOSFET"
                Else
                    lblLsMosfet.Text = "PowIRstage"
                End If


                CalculateKp()
                lblKp.Text = Format(20 * Math.Log10(Kp), "##0.0") & " dB"

                CalculateKi()
                lblKi.Text = Format(20 * Math.Log10(ki), "##0.0") & " dB"

                CalculateKd()
                lblKd.Text = Format(20 * Math.Log10(Kd), "##0.0") & " dB"
                CalculateKpole1()
                lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"
                CalculateKpole2()
                lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"

                L = Device(SelectedDeviceIndex).LoopNumber(1).nudInductor * 0.000000001
                DCR = Device(SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001

            End If
        Catch ex As Exception
            ' Both combos are forced to a valid index so the MOSFET selections have a defined
            ' value after a partial restore.
            cboHsMosfet.SelectedIndex = 0
            cboLsMosfet.SelectedIndex = 0
            System.Windows.Forms.MessageBox.Show("Loop settings could not be fully restored: " & ex.Message)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Re-reads all loop settings so the controls match the current register copies.
    ''' </summary>
    Private Sub btnSyncReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyncReg.Click
        Call RestoreSettings()
    End Sub

#Region "Draw gain phase bode plot"

    ''' <summary>
    ''' Recomputes only what the clicked tab shows. The auto-tune case runs only after Load has
    ''' fired. Any exception in it, such as non-numeric text in txtLoutAT, is swallowed, so the
    ''' auto-tune boxes keep the values they had before that step.
    ''' </summary>
    Private Sub tbcPID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcPID.Click
        Dim tab As TabControl = CType(sender, TabControl)
        Select Case tab.SelectedTab.Name
            Case "tabBodePlot"
                Call CalculateBodePhaseGain()
                picBodePlot.Invalidate()
            Case "tabZoutPlot"
                Call CalculateBodePhaseGain()
                picZoutPlot.Invalidate()
            Case "tabPIDAutoTune"
                If formLoaded Then
                    Try
                        ' The auto-tune K values are calculated before Pid2ZeroAT and the
                        ' auto-tune Bode step, which come later in this sequence.
                        CalculateKpAT()
                        CalculateKiAT()
                        CalculateKdAT()
                        CalculateKpole1AT()
                        CalculateKpole2AT()
                        ' Total output capacitance is the sum of capacitance × quantity over the
                        ' four banks; for example 470 × 2 + 22 × 10 = 1160.
                        txtCoutAT.Text = Format((nudBank1Cap.Value * nudBank1Quantity.Value) + (nudBank2Cap.Value * nudBank2Quantity.Value) + (nudBank3Cap.Value * nudBank3Quantity.Value) + (nudBank4Cap.Value * nudBank4Quantity.Value), "")
                        ' The LC resonant frequency is 1/(2π√(LC)), with Lout in nH and Cout in
                        ' µF. For 100 nH and 1000 µF, LC = 1e-10, √(LC) = 1e-5, and fo ≈ 15915.5
                        ' Hz, shown as "15915.5".
                        txtFoAT.Text = Format(1 / (2 * Math.PI * Math.Sqrt(CDbl(txtLoutAT.Text) * 0.000000001 * CDbl(txtCoutAT.Text) * 0.000001)), "##0.0")
                        Call Pid2ZeroAT()
                        ' The -1 markers are reset so results not found by this run show as "---"
                        ' or "N/A".
                        ATCrossoverFreq = -1
                        ATPhaseMargin = -1
                        ATGainMargin = -1
                        CalculateBodePhaseGainAT()
                        If ATCrossoverFreq = -1 Then
                            txtFcoAT.Text = "---"
                        Else
                            ' Unlike the main crossover display, no absolute value is taken here.
                            txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
                        End If
                        If ATPhaseMargin = -1 Then
                            txtPMAT.Text = "N/A"
                        Else
                            txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
                        End If
                        If ATGainMargin = -1 Then
                            txtGMAT.Text = "N/A"
                        Else
                            txtGMAT.Text = Format(ATGainMargin, "##0.0")
                        End If

                    Catch ex As Exception

                    End Try
                End If
            Case Else

        End Select
    End Sub


#End Region

#Region "calculate for PID gain and poles/zeros"
    ''' <summary>
    ''' Runs only after Load, and only while the Bode button is not orange. The handler turns the
    ''' button orange on entry and white again at the end, so the button colour also blocks re-entry
    ''' while a recalculation is running.
    ''' </summary>
    Private Sub nudKp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKp.ValueChanged
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            Call CalculateKp()
            lblKp.Text = Format(20 * Math.Log10(Kp), "##0.0") & " dB"

            If _loopNumber = 0 Then
                ' The stored register copy is updated before CalculateGainZeroPole and any I2C
                ' write, so both work from the new Kp.
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KP, Convert.ToInt32(nudKp.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KP, Convert.ToInt32(nudKp.Value))
            End If

            Call CalculateGainZeroPole()

            ' The device is written only when live tuning is checked and the device's i2cOK equals
            ' 2. The checkbox text turns orange for the duration of the write.
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadiaR1.L0_KP.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_KP.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If

            ' The -1 markers are reset so values the calculation does not set show as "---" or
            ' "N/A".
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            Call CalculateBodePhaseGain()
            picBodePlot.Invalidate()

            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
            btnBodePlot.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Decodes the register code returned by ModifyKp as a 6-character binary string. The first
    ''' four characters act as an exponent and the last two as a mantissa added to 4, giving Kp = (4
    ''' + low) × 2^(high − 11).
    ''' </summary>
    Private Sub CalculateKp()
        'modifykp function returns integers that need to be decoded according to the datasheet
        Dim tempVar As Integer = ModifyKp(Convert.ToInt32(nudKp.Value), numberOfPhases)
        Dim Kprbin8 As String = Int2Bin(tempVar, 6)
        Dim Kprbin8varh As Single = Bin2Int(Kprbin8.Substring(0, 4), False)
        Dim Kprbin8varl As Single = Bin2Int(Kprbin8.Substring(4, 2), False)
        ' For the string "101101", high is "1011" = 11 and low is "01" = 1, so Kp = (4 + 1) × 2^0
        ' = 5. With high = 0 and low = 0, Kp = 4 × 2^-11 ≈ 0.00195.
        Kp = (4 + Kprbin8varl) * (2 ^ (Kprbin8varh - 11))
    End Sub

#End Region


End Class
