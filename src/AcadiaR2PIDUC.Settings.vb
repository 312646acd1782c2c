' Builds the PID settings panel for one of two control loops: it fills the MOSFET choices, reads
' the loop's registers and stored per-device values into the controls, then computes Bode data and
' margins and shows them. The constructor's order matters: InitializeMosfet runs before
' RestoreSettings so the combo boxes have items when their SelectedIndex is set, and
' RestoreSettings runs before the Bode calculation so that calculation works on freshly read
' values. RestoreSettings also stores class-level values such as Fsw, loadline, L and DCR. The
' sync button reruns RestoreSettings alone, without redoing the Bode calculation, margins or
' warning check.
Imports System.Runtime.InteropServices

Partial Public Class AcadiaR2PIDUC
    Inherits System.Windows.Forms.UserControl

#Region "Design Form Variables"
    ''' <summary>
    ''' Stays False for the whole constructor and becomes True only in the Load handler, so it tells
    ''' construction apart from the time after the control has loaded.
    ''' </summary>
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' VB array bounds are upper limits, so each of these two arrays holds 271 points, indices 0 to
    ''' 270.
    ''' </summary>
    Private bodePhase(270) As Single
    Private bodeGain(270) As Single

#End Region


#Region "Design Form Functions"


    ''' <param name="loopNo">
    ''' 0 to start as Loop 1 (Vin Vout) 
    ''' 1 to start as Loop 2 (Va Vb) 
    ''' </param>
    Public Sub New(ByVal loopNo As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _loopNumber = loopNo

        '1. Initialize Mosfet combo box
        InitializeMosfet()
        '2. Read latest setting from IC
        RestoreSettings()
        ' After this first pass, the three results are reset to -1, the sentinel the text-box code
        ' below tests for "no value", and the calculation is repeated.
        CalculateBodePhaseGain()

        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()
        CalculateGainZeroPole()
        ' Queues a repaint so the plot is drawn from the data just computed rather than from what
        ' it showed before.
        picBodePlot.Invalidate() 'explicitly call invalidate

        'text box
        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' Frequency is in Hz and is shown in kHz with one decimal, as a magnitude: for example
            ' 45300 or -45300 becomes "45.3".
            txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
        End If

        If bodePhaseMargin = -1 Then
            txtPhaseMargin.Text = "N/A"
        Else
            ' The margin is shown rounded to one decimal, for example 62.37 becomes "62.4".
            txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
        End If

        If bodeGainMargin = -1 Then
            txtGainMargin.Text = "N/A"
        Else
            txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
        End If

        ' The auto-tune tab is always taken off the tab control and is added back only for the
        ' three user levels tested below; other levels never see it.
        hideTabs.Add(tabPIDAutoTune)

        tbcPID.TabPages.Remove(tabPIDAutoTune)
        ' Or here is the non-short-circuit operator, so all three comparisons are evaluated; the
        ' result is the same as with OrElse.
        If Board.UserLevel = "FAE" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then tbcPID.TabPages.AddRange(hideTabs.ToArray())

        '3. Check Soft warning
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Marks that the control has finished loading.
    ''' </summary>
    Private Sub PIDForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        formLoaded = True
    End Sub


    ''' <summary>
    ''' Loads one loop's settings: the PID coefficient boxes and Fsw, droop and loadline bandwidth
    ''' come from device registers, while inductor, DCR, pole/zero, capacitor bank, PCB, Vin/Vout
    ''' and MOSFET choices come from the values stored in Device(SelectedDeviceIndex). A _loopNumber
    ''' other than 0 or 1 changes nothing inside the Try block.
    ''' </summary>
    Private Sub RestoreSettings()

        'CHANGES for IR3553
        'Without a preceding device_read command, we've observed that the PM read out can be mixed up with NPH read-back
        'from the handshake delay issue. As such we prefix every GUI Register Sync button with a device_list update followed
        'by a delay of about 2-3seconds - this is a temporary work-around to get the PM-NPH disagreement resolved.
        UpdatePhaseCount(SelectedDeviceIndex)

        ' Any exception stops the read partway: controls already set keep their new values and the
        ' rest keep their old ones, then the Catch block runs.
        Try
            ' The loop 0 branch uses L0_ registers and LoopNumber(0); the loop 1 branch below
            ' repeats the same steps with L1_ registers and LoopNumber(1), so a change to one
            ' branch usually needs the same change in the other.
            If _loopNumber = 0 Then
                'Read for register value and translate into nudbox
                SetValue(nudKp, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_KP))
                SetValue(nudKi, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_KI))
                SetValue(nudKd, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_KD))
                SetValue(nudKpole1, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_KPOLE1))
                SetValue(nudKpole2, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_KPOLE2))

                ' Fsw is the raw register word, shown in the label below as kHz.
                Fsw = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_CMD_FREQUENCY_SWITCH)
                ' The droop word is scaled by 5/256 to get the loadline in mΩ: for example 128
                ' gives 128 * 5 / 256 = 2.5.
                loadline = (GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_CMD_VOUT_DROOP) * 5) / 256
                ' Set True here, so the loadline label below shows the computed value.
                loadlineEn = True

                lblFsw.Text = "Fsw : " + Format(Fsw, "#000") + " KHz" '(size 16 comma 0 etc)
                ' The phase count is taken from the Device entry at _loopNumber, which is 0 in
                ' this branch.
                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).NumberOfPhases
                lblNumberOfPhases.Text = "No. of Phases : " + numberOfPhases.ToString + "Φ"

                '-Inductor was changed to nH scale
                lblInductor.Text = "L : " + Device(SelectedDeviceIndex).LoopNumber(0).nudInductor.ToString + " nH"

                lblDCR.Text = "DCR : " + Device(SelectedDeviceIndex).LoopNumber(0).nudDCR.ToString + " mΩ"

                ' The register holds a step count starting at zero, so the bandwidth is (word + 1)
                ' * 30 kHz: 0 gives 30 and 3 gives 120. The "000" format pads to three digits, so
                ' 30 is shown as "030".
                loadlineBW = (GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_LOADLINE_BW) + 1) * 30
                lblLLBW.Text = "Loadline BW : " + Format(loadlineBW, "000") + " KHz"

                If loadlineEn = True Then
                    lblLoadline.Text = "Loadline : " + Format(loadline, "#0.000") + " mΩ"
                Else
                    lblLoadline.Text = "Loadline : Disable"
                End If

                ' From here on, values come from the per-device store rather than from registers.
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

                Dim savedMosfet As Integer

                ' Combo indices below mosfetCount are discrete MOSFETs and indices at or above it
                ' are power stages, which sets the label text. An index outside the combo's item
                ' range makes the SelectedIndex assignment throw, which sends control to the Catch
                ' block.
                savedMosfet = Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet
                cboHsMosfet.SelectedIndex = savedMosfet
                If savedMosfet < mosfetCount Then
                    lblHsMosfet.Text = "HS MOSFET"
                Else
                    lblHsMosfet.Text = "PowIRstage"
                End If

                savedMosfet = Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet
                cboLsMosfet.SelectedIndex = savedMosfet
                If savedMosfet < mosfetCount Then
                    lblLsMosfet.Text = "LS MOSFET"
                Else
                    lblLsMosfet.Text = "PowIRstage"
                End If

                ' Each Calculate call sets the value its label shows; gains are shown in dB as 20
                ' * log10, so a Kp of 10 is shown as "20.0 dB".
                CalculateKp()
                lblKp.Text = Format(20 * Math.Log10(Kp), "##0.0") + " dB"

                CalculateKi()
                lblKi.Text = Format(20 * Math.Log10(ki), "##0.0") + " dB"

                CalculateKd()
                lblKd.Text = Format(20 * Math.Log10(Kd), "##0.0") + " dB"

                CalculateKpole1()
                ' The pole frequency is in Hz and is shown in kHz, for example 12000 becomes "12.0
                ' KHz".
                lblKpole1.Text = Format((lpf1 / 1000), "###0.0") + " KHz"

                CalculateKpole2()
                lblKpole2.Text = Format((lpf2 / 1000), "###0.0") + " KHz"

                '-Inductor was changed to nH scale
                L = Device(SelectedDeviceIndex).LoopNumber(0).nudInductor * 0.000000001
                ' The stored inductance in nH and DCR in mΩ are converted to henries and ohms: 150
                ' nH becomes 1.5e-7 H and 0.5 mΩ becomes 0.0005 Ω.
                DCR = Device(SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001


            ElseIf _loopNumber = 1 Then
                'Read for register value and translate into nudbox
                SetValue(nudKp, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_KP))
                ' These are the same steps as loop 0, reading the L1_ registers.
                SetValue(nudKi, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_KI))
                SetValue(nudKd, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_KD))
                SetValue(nudKpole1, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_KPOLE1))
                SetValue(nudKpole2, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_KPOLE2))

                Fsw = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_CMD_FREQUENCY_SWITCH)
                ' The scaling is the same as loop 0: droop word * 5 / 256 gives mΩ.
                loadline = (GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_CMD_VOUT_DROOP) * 5) / 256
                loadlineEn = True

                lblFsw.Text = "Fsw : " + Format(Fsw, "#000") + " KHz" '(size 16 comma 0 etc)
                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).NumberOfPhases
                lblNumberOfPhases.Text = "No. of Phases : " + numberOfPhases.ToString + "Φ"

                '-Inductor was changed to nH scale
                lblInductor.Text = "L : " + Device(SelectedDeviceIndex).LoopNumber(1).nudInductor.ToString + " nH"
                lblDCR.Text = "DCR : " + Device(SelectedDeviceIndex).LoopNumber(1).nudDCR.ToString + " mΩ"

                ' Loop 1's bandwidth uses the same (word + 1) * 30 kHz rule.
                loadlineBW = (GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_LOADLINE_BW) + 1) * 30
                lblLLBW.Text = "Loadline BW : " + Format(loadlineBW, "000") + " KHz"

                If loadlineEn = True Then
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

                Dim savedMosfet As Integer

                ' Loop 1's stored MOSFET indices are split at mosfetCount in the same way as loop
                ' 0.
                savedMosfet = Device(SelectedDeviceIndex).LoopNumber(1).cboHsMosfet
                cboHsMosfet.SelectedIndex = savedMosfet
                If savedMosfet < mosfetCount Then
                    lblHsMosfet.Text = "HS MOSFET"
                Else
                    lblHsMosfet.Text = "PowIRstage"   'hs 4 to 11 ls 12 13
                End If

                savedMosfet = Device(SelectedDeviceIndex).LoopNumber(1).cboLsMosfet
                cboLsMosfet.SelectedIndex = savedMosfet
                If savedMosfet < mosfetCount Then
                    lblLsMosfet.Text = "LS MOSFET"
                Else
                    lblLsMosfet.Text = "PowIRstage"
                End If

                ' The gain labels use the same dB conversion as the loop 0 branch.
                CalculateKp()
                lblKp.Text = Format(20 * Math.Log10(Kp), "##0.0") + " dB"

                CalculateKi()
                lblKi.Text = Format(20 * Math.Log10(ki), "##0.0") + " dB"

                CalculateKd()
                lblKd.Text = Format(20 * Math.Log10(Kd), "##0.0") + " dB"

                CalculateKpole1()
                lblKpole1.Text = Format((lpf1 / 1000), "###0.0") + " KHz"

                CalculateKpole2()
                lblKpole2.Text = Format((lpf2 / 1000), "###0.0") + " KHz"


                '-Inductor was changed to nH scale
                L = Device(SelectedDeviceIndex).LoopNumber(1).nudInductor * 0.000000001
                DCR = Device(SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001

            End If
        Catch ex As Exception
            ' Both MOSFET combos fall back to their first item, so they never keep a partly
            ' restored selection after a failure.
            cboHsMosfet.SelectedIndex = 0
            cboLsMosfet.SelectedIndex = 0
            ' The exception is not rethrown: the user gets a warning that includes its message,
            ' and construction or the sync action carries on.
            System.Windows.Forms.MessageBox.Show("Reading the loop settings from the device did not complete. Some values shown may be out of date." + vbCrLf + ex.Message, "PID", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Rereads the registers and stored values into the controls. The Bode plot, the margin boxes
    ''' and the warnings are not recomputed here.
    ''' </summary>
    Private Sub btnSyncReg_Click(sender As Object, e As EventArgs) Handles btnSyncReg.Click
        RestoreSettings()
    End Sub
#End Region

End Class
