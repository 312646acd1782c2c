' Loads the PID compensator settings of one control loop, 0 or 1, from device registers and stored
' per-loop values into the controls. It derives the gains shown beside them and redraws a Bode
' plot with crossover, phase-margin and gain-margin readouts. The constructor sets the loop
' number, restores settings and runs the first Bode pass. After that, tab clicks recompute the
' plots, and Kp edits write the register and, with tuning on, send it over I2C. Shared state
' includes the formLoaded gate set in Load, the -1 "not found" sentinels for crossover and
' margins, and btnBodePlot's orange colour used as a busy flag.
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Public Class EvsanorPIDUC
    Inherits System.Windows.Forms.UserControl

#Region " Variables "
    ''' <summary>
    ''' Stays False until Load runs. During the constructor, the SetValue calls in RestoreSettings
    ''' raise ValueChanged, and this flag makes the Kp handler ignore them, so restoring values
    ''' never writes registers back.
    ''' </summary>
    Dim formLoaded As Boolean = False
    ''' <summary>
    ''' The upper bound is 270, so each plot array holds 271 samples.
    ''' </summary>
    Dim bodePhase(270) As Single
    Dim bodeGain(270) As Single
    ''' <summary>
    ''' Combo indexes below this count are labelled as discrete MOSFETs, and indexes at or above it
    ''' are labelled PowIRstage.
    ''' </summary>
    Dim mosfetCount As Integer = 7
    Dim powIRstages As ArrayList = New ArrayList
    ''' <summary>
    ''' Upper bound 50, so each table has 51 entries.
    ''' </summary>
    Dim hsMosfet(50) As stMosfet
    Dim lsMosfet(50) As stMosfet


    ''' <summary>
    ''' Holds tab pages taken out of tbcPID so they can be added back later according to
    ''' Board.UserLevel.
    ''' </summary>
    Dim hideTabs As List(Of TabPage) = New List(Of TabPage)

    Dim ZoutPhase(270) As Single
    Dim ZoutGain(270) As Single
    Dim ZoutOL(270) As Single

    'AT plot
    Dim ATbodePhase(270) As Single
    Dim ATbodeGain(270) As Single
    ''' <summary>
    ''' -1 means "not found". The auto-tune tab handler resets these before recalculating and shows
    ''' "---" or "N/A" while they remain -1.
    ''' </summary>
    Dim ATCrossoverFreq As Single = -1
    Dim ATPhaseMargin As Single = -1
    Dim ATGainMargin As Single = -1

    Dim ZoutOLAT(270) As Single
    Dim ZoutPhaseAT(270) As Single
    Dim ZoutGainAT(270) As Single

    Dim ContinueAutoTune As Boolean = True
#End Region
    ''' <summary>
    ''' The order matters: _loopNumber must be set before RestoreSettings, because it selects the L0
    ''' or L1 register set and the per-loop stored values.
    ''' </summary>
    Sub New(ByVal loopNo As Integer)

        ' This call is required by the designer.
        InitializeComponent()


        _loopNumber = loopNo
        InitializeMosfet()
        RestoreSettings()

        ' The sentinels are reset to -1 before the second pass, so the readouts below show "---"
        ' or "N/A" unless that pass sets a real value.
        CalculateBodePhaseGain()
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()

        picBodePlot.Invalidate()

        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' Converts Hz to kHz as a positive value with one decimal, for example 45300 becomes
            ' "45.3".
            txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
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
        ' The auto-tune tab is hidden from the start but kept in hideTabs, and shown again for the
        ' designer user levels.
        hideTabs.Add(tabPIDAutoTune)

        ' Removing the page from tbcPID hides it, and the copy in hideTabs is what the next line
        ' re-adds.
        tbcPID.TabPages.Remove(tabPIDAutoTune)
        If Board.UserLevel = "FAE" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then tbcPID.TabPages.AddRange(hideTabs.ToArray())

    End Sub

    ''' <summary>
    ''' Opens the formLoaded gate, so ValueChanged and tab handlers start acting only after the
    ''' control is loaded.
    ''' </summary>
    Private Sub PIDForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        formLoaded = True
    End Sub

    ''' <summary>
    ''' Fills the controls for loop 0 or loop 1 only; any other loop number leaves them unchanged.
    ''' Both branches follow the same steps with the L0 or L1 register names and LoopNumber index.
    ''' </summary>
    Private Sub RestoreSettings()

        ' The phase count is refreshed first, before any value that depends on it is read.
        UpdatePhaseCount(SelectedDeviceIndex)

        Try


            Dim indexPowIRs As Integer

            If _loopNumber = 0 Then
                SetValue(nudKp, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KP))
                SetValue(nudKi, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KI))
                SetValue(nudKd, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KD))
                SetValue(nudKpole1, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KPOLE1))
                SetValue(nudKpole2, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KPOLE2))

                Fsw = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_CMD_FREQUENCY_SWITCH)
                ' The droop register is scaled by 5/256, so a raw value of 256 gives 5.000, shown
                ' as mΩ.
                loadline = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_DROOP) * 5 / 256
                loadlineEn = True

                lblFsw.Text = "Fsw : " & Format(Fsw, "#000") & " KHz"

                ' Indexes by _loopNumber, while the surrounding lines use the literal 0; in this
                ' branch both select loop 0.
                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).NumberOfPhases
                lblNumberOfPhases.Text = "No. of Phases : " & numberOfPhases.ToString & "Φ"


                lblInductor.Text = "L : " & Device(SelectedDeviceIndex).LoopNumber(0).nudInductor.ToString & " nH"
                lblDCR.Text = "DCR : " & Device(SelectedDeviceIndex).LoopNumber(0).nudDCR.ToString & " mΩ"
                AvpBW = Device(SelectedDeviceIndex).LoopNumber(0).AVPBW
                lblAvpBW.Text = "AVP BW : " & Format(AvpBW, "000") & " KHz"

                If loadlineEn = True Then lblLoadline.Text = "Loadline : " & Format(loadline, "#0.000") & " mΩ" Else lblLoadline.Text = "Loadline : Disable"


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

                ' The stored combo index both selects the high-side part and decides its label
                ' through mosfetCount.
                indexPowIRs = Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet

                cboHsMosfet.SelectedIndex = indexPowIRs
                If indexPowIRs < mosfetCount Then lblHsMosfet.Text = "HS MOSFET" Else lblHsMosfet.Text = "PowIRstage"

                indexPowIRs = Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet

                cboLsMosfet.SelectedIndex = indexPowIRs
                If indexPowIRs < mosfetCount Then lblLsMosfet.Text = "LS MOSFET" Else lblLsMosfet.Text = "PowIRstage"


                ' Each Calculate call must run before its label, because the label reads the field
                ' that the call sets. Gains are shown as 20*log10, so Kp = 2 gives "6.0 dB".
                CalculateKp()
                lblKp.Text = Format(20 * Log10(Kp), "##0.0") & " dB"
                CalculateKi()
                lblKi.Text = Format(20 * Log10(ki), "##0.0") & " dB"
                CalculateKd()
                lblKd.Text = Format(20 * Log10(Kd), "##0.0") & " dB"
                CalculateKpole1()
                ' The pole frequency is converted from Hz to kHz, so 250000 becomes "250.0 KHz".
                lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"
                CalculateKpole2()
                lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"
                ' Converts stored units to SI for later calculations: nH to H and mΩ to Ω. For
                ' example, 150 nH gives 1.5e-7 H.
                L = Device(SelectedDeviceIndex).LoopNumber(0).nudInductor * 1 * 10 ^ (-9)
                DCR = Device(SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001

            ElseIf _loopNumber = 1 Then

                SetValue(nudKp, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KP))
                SetValue(nudKi, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KI))
                SetValue(nudKd, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KD))
                SetValue(nudKpole1, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KPOLE1))
                SetValue(nudKpole2, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KPOLE2))

                Fsw = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_CMD_FREQUENCY_SWITCH)
                loadline = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_DROOP) * 5 / 256
                loadlineEn = True

                lblFsw.Text = "Fsw : " & Format(Fsw, "#000") & " KHz"

                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).NumberOfPhases
                lblNumberOfPhases.Text = "No. of Phases : " & numberOfPhases.ToString & "Φ"


                lblInductor.Text = "L : " & Device(SelectedDeviceIndex).LoopNumber(1).nudInductor.ToString & " nH"
                lblDCR.Text = "DCR : " & Device(SelectedDeviceIndex).LoopNumber(1).nudDCR.ToString & " mΩ"
                AvpBW = Device(SelectedDeviceIndex).LoopNumber(1).AVPBW
                lblAvpBW.Text = "AVP BW : " & AvpBW.ToString & " KHz"

                If loadlineEn = True Then lblLoadline.Text = "Loadline : " & Format(loadline, "#0.000") & " mΩ" Else lblLoadline.Text = "Loadline : Disable"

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

                indexPowIRs = Device(SelectedDeviceIndex).LoopNumber(1).cboHsMosfet

                cboHsMosfet.SelectedIndex = indexPowIRs
                If indexPowIRs < mosfetCount Then lblHsMosfet.Text = "HS MOSFET" Else lblHsMosfet.Text = "PowIRstage"

                indexPowIRs = Device(SelectedDeviceIndex).LoopNumber(1).cboLsMosfet

                cboLsMosfet.SelectedIndex = indexPowIRs
                If indexPowIRs < mosfetCount Then lblLsMosfet.Text = "LS MOSFET" Else lblLsMosfet.Text = "PowIRstage"

                CalculateKp()
                lblKp.Text = Format(20 * Log10(Kp), "##0.0") & " dB"
                CalculateKi()
                lblKi.Text = Format(20 * Log10(ki), "##0.0") & " dB"
                CalculateKd()
                lblKd.Text = Format(20 * Log10(Kd), "##0.0") & " dB"
                CalculateKpole1()
                lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"
                CalculateKpole2()
                lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"
                L = Device(SelectedDeviceIndex).LoopNumber(1).nudInductor * 1 * 10 ^ (-9)
                DCR = Device(SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001

            End If




        Catch ex As Exception
            ' Any exception falls back to the first entry of both MOSFET combos. Controls set
            ' before the failure keep their new values.
            cboHsMosfet.SelectedIndex = 0
            cboLsMosfet.SelectedIndex = 0

        End Try
    End Sub

    ''' <summary>
    ''' Re-reads every register and stored value, overwriting unsaved edits in the controls.
    ''' </summary>
    Private Sub btnSyncReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSyncReg.Click

        RestoreSettings()

    End Sub

    ''' <summary>
    ''' Dispatches on the selected tab's Name string, so renaming a tab page stops its
    ''' recalculation.
    ''' </summary>
    Private Sub tbcPID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcPID.Click


        Dim tc As TabControl = CType(sender, TabControl)


            Select Case tc.SelectedTab.Name

                Case "tabBodePlot"
                    CalculateBodePhaseGain()
                    picBodePlot.Invalidate()

                Case "tabZoutPlot"
                    ' Recomputes the data without invalidating picBodePlot, since that picture is
                    ' not on this tab.
                    CalculateBodePhaseGain()

                Case "tabPIDAutoTune"

                    ' Skipped before Load, because the text boxes read here may not hold usable
                    ' values yet.
                    If formLoaded = True Then

                        Try

                        CalculateKpAT()
                        CalculateKiAT()
                        CalculateKdAT()
                        CalculateKpole1AT()
                        CalculateKpole2AT()

                        ' Total output capacitance is the sum of Cap×Quantity over the four banks,
                        ' for example 2×470 + 4×22 = 1028. The empty format string gives general
                        ' formatting.
                        txtCoutAT.Text = Format(nudBank1Cap.Value * nudBank1Quantity.Value + nudBank2Cap.Value * nudBank2Quantity.Value + nudBank3Cap.Value * nudBank3Quantity.Value + nudBank4Cap.Value * nudBank4Quantity.Value, "")
                        ' LC resonance 1/(2π√(LC)), with Lout in nH and Cout in µF. For example,
                        ' 100 nH and 1000 µF give LC = 1e-10, √ = 1e-5, and about 15915.5 Hz.
                        txtFoAT.Text = Format(1 / (2 * PI * (Sqrt(CDbl(txtLoutAT.Text) * 1 * 10 ^ (-9) * CDbl(txtCoutAT.Text) * 1 * 10 ^ (-6)))), "##0.0")

                        Pid2ZeroAT()




                        ' The sentinels are reset so that only values set by
                        ' CalculateBodePhaseGainAT in this pass are displayed.
                        ATCrossoverFreq = -1
                        ATPhaseMargin = -1
                        ATGainMargin = -1

                        CalculateBodePhaseGainAT()


                        If ATCrossoverFreq = -1 Then
                            txtFcoAT.Text = "---"
                        Else
                            ' Shown in kHz, so 38000 becomes "38.0".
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


            End Select


    End Sub

#Region "Kp"
    Private Sub nudKp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKp.ValueChanged
        ' Orange means a recalculation is running. It is set here and cleared to white at the end,
        ' so a ValueChanged raised while busy is ignored rather than nesting another update.
        If formLoaded = True And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKp()
            lblKp.Text = Format(20 * Log10(Kp), "##0.0") & " dB"
            ' Loop 0 writes L0_KP, and every other loop number writes L1_KP.
            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KP, nudKp.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KP, nudKp.Value)
            End If

            ' Hardware is written only when tuning is on and i2cOK is 2. The checkbox text turns
            ' orange while the write is in progress.
            If chkTuningOn.Checked = True Then

                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadiaR1RegisterList.AcadiaR1.L0_KP.Address)
                    Else
                        i2cWriteRegister(AcadiaR1RegisterList.AcadiaR1.L1_KP.Address)
                    End If

                    chkTuningOn.ForeColor = Color.Black
                End If
            End If

            ' Cleared so that stale values from the previous gain are not displayed if the new
            ' calculation finds no crossover or margin.
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()

            picBodePlot.Invalidate()

            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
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
    ''' Converts the Kp control value and phase count into a 6-bit code. The first four characters
    ''' of its binary string are read as the exponent Kpa and the last two as Kpb, and the gain is
    ''' (4+Kpb)·2^(Kpa−9). For example, "100101" gives Kpa = 9, Kpb = 1 and Kp = 5, shown as 14.0
    ''' dB. Kp spans 4·2^−9 ≈ 0.0078 up to 7·2^6 = 448.
    ''' </summary>
    Private Sub CalculateKp()

        Dim Kpa, Kpb, m As Single
        Dim Kp_Bin As String
        Dim Kp_Reg As Integer

        Kp_Reg = ModifyKp(nudKp.Value, numberOfPhases)
        Kp_Bin = Int2Bin(Kp_Reg, 6)
        Kpa = Bin2Int(Kp_Bin.Substring(0, 4), False)
        Kpb = Bin2Int(Kp_Bin.Substring(4, 2), False)
        m = 4 + Kpb
        Kp = m * 2 ^ (Kpa - 9)

    End Sub
#End Region

End Class
