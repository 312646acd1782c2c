' Hosts the PID compensation settings for one control loop, either loop 0 or loop 1, as chosen by
' the constructor argument. The constructor loads register values and stored loop settings into
' the controls through RestoreSettings, computes the Bode results, and shows the auto-tune tab
' only for some user levels. The tab-click, Kp-change and sync-button handlers recompute the
' plots. They reuse shared fields for this: Kp, Fsw, the margin values, and the bode and Zout
' arrays. The margin fields use -1 as a "no measurement found" sentinel, so every caller resets
' them to -1 just before CalculateBodePhaseGain and reads them right after. The formLoaded flag
' holds back register writes and recalculation while the control is still being built.
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports ElviNex.GlobalVariables
Imports ElviNex.AcadiaRegisterList

Partial Public Class AcadiaPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The order of steps matters here. _loopNumber must be set before RestoreSettings, which picks
    ''' the L0 or L1 registers from it. InitializeMosfet runs before RestoreSettings, which sets
    ''' SelectedIndex on the MOSFET combo boxes and compares the stored indices with mosfetCount.
    ''' </summary>
    Public Sub New(ByVal loopNo As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        ' Also decides, in nudKp_ValueChanged, whether Kp is written to the L1 register or the L0
        ' register.
        _loopNumber = loopNo
        InitializeMosfet()
        RestoreSettings()
        

        '-----------DUMMY to set the field when program running----------------
        CalculateBodePhaseGain()
        ' These lines clear whatever the first call produced, so the second call starts from the
        ' -1 state. A margin the second call leaves at -1 is shown as "---" or "N/A" below.
        bodeCrossoverFreq = -1                                              ' initialize flag meaning no measurement found
        bodePhaseMargin = -1                                                ' initialize flag meaning no measurement found
        bodeGainMargin = -1                                                 ' initialize flag meaning no measurement found
        CalculateBodePhaseGain()
        CalculateGainZeroPole()
        ' Invalidate only queues a repaint. The plot is drawn later, when the picture box handles
        ' its paint.
        picBodePlot.Invalidate()
        ' -1 is the sentinel for "not found", so a computed value of exactly -1 is shown as "---"
        ' or "N/A" too. The crossover is shown as a magnitude in kHz, the margins with their sign.
        If bodeCrossoverFreq = -1 Then txtCrossOverFreq.Text = "---" _
        Else txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
        If bodePhaseMargin = -1 Then txtPhaseMargin.Text = "N/A" _
        Else txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
        If bodeGainMargin = -1 Then txtGainMargin.Text = "N/A" _
        Else txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
        ' The auto-tune tab is kept in hideTabs after removal, so the same TabPage instance is
        ' added back for the designer user levels.
        hideTabs.Add(tabPIDAutoTune)
        ' The tab is removed for every user level first. AddRange then appends it after the
        ' existing pages, so for the designer levels it shows as the last tab, not at its designer
        ' position.
        tbcPID.TabPages.Remove(tabPIDAutoTune)
        ' Any user level other than these three never sees the auto-tune tab, so tbcPID_Click
        ' cannot select it for them.
        If Board.UserLevel = "FAE" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then tbcPID.TabPages.AddRange(hideTabs.ToArray())

    End Sub

    ''' <summary>
    ''' Stays False until the Load event. Handlers check it so that values set during construction
    ''' do not trigger recalculation, register updates or I2C writes.
    ''' </summary>
    Property formLoaded As Boolean = False
    ''' <summary>
    ''' VB arrays take an upper bound, so 270 gives 271 entries, indexed 0 to 270.
    ''' </summary>
    Dim bodePhase(270) As Single                                   ' stores the bode plot phase for each frequency from 1kHz to 1000kHz
    Dim bodeGain(270) As Single                                     ' stores the bode plot gain for each frequency from 1kHz to 1000kHz 

    ''' <summary>
    ''' Number of mosfets in the current combobox selection
    ''' </summary>
    ''' <remarks></remarks>
    Property mosfetCount As Integer = 7

    ''' <summary>
    ''' Arraylist that stores powirstage objects
    ''' </summary>
    ''' <remarks></remarks>
    Property powIRstages As New ArrayList
    ''' <summary>
    ''' An upper bound of 50 gives 51 slots per array, for high-side and low-side device data.
    ''' </summary>
    Property hsMosfet As stMosfet() = New stMosfet(50) {}
    Property lsMosfet As stMosfet() = New stMosfet(50) {}
    ''' <summary>
    ''' Keeps the TabPage objects taken out of tbcPID, so the same instances can be added back
    ''' later.
    ''' </summary>
    Dim hideTabs As New List(Of TabPage)
    ''' <summary>
    ''' Setting formLoaded here allows the value-changed and tab-click handlers to act from now on.
    ''' </summary>
    Private Sub PIDForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        formLoaded = True
    End Sub

    ''' <summary>
    ''' Copies the selected device's PID registers and stored loop settings into the controls and
    ''' labels, then recomputes the coefficients. The two branches are the same apart from the L0_
    ''' or L1_ registers and the LoopNumber index. A _loopNumber other than 0 or 1 leaves the
    ''' controls as they were. It runs from the constructor and from btnSyncReg.
    ''' </summary>
    Private Sub RestoreSettings()
        ' Holds the stored high-side combo index first and is then reused for the low-side index.
        Dim x As New Integer
        'Load Selected Devices e.g SelectedDeviceIndex
        UpdatePhaseCount(SelectedDeviceIndex)

        Try

            If _loopNumber = 0 Then

                SetValue(nudKp, GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KP))
                SetValue(nudKi, GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KI))
                SetValue(nudKd, GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KD))
                SetValue(nudKpole1, GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KPOLE1))
                SetValue(nudKpole2, GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KPOLE2))

                ' Fsw is shown directly in KHz, so a register value of 600 reads "Fsw : 600 KHz".
                Fsw = GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_CMD_FREQUENCY_SWITCH)
                ' The droop register is scaled by 5/256. For example, 128 gives 128·5/256 = 2.5,
                ' shown as "2.500 mΩ".
                loadline = GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_CMD_VOUT_DROOP) * 5 / 256
                loadlineEn = True
                lblFsw.Text = "Fsw : " & Format(Fsw, "#000") & " KHz"
                'ALL IS REPRESENTED IN L0 LOOP
                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).NumberOfPhases
                lblNumberOfPhases.Text = "No. of Phases : " & numberOfPhases.ToString & "Φ"
                lblInductor.Text = "L : " & Device(SelectedDeviceIndex).LoopNumber(0).nudInductor.ToString & " nH"
                lblDCR.Text = "DCR : " & Device(SelectedDeviceIndex).LoopNumber(0).nudDCR.ToString & " mΩ"
                ' The bandwidth code is offset by one and multiplied by 30. A register value of 0
                ' gives 30 KHz, and 3 gives (3+1)·30 = 120 KHz.
                loadlineBW = (GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_LOADLINE_BW) + 1) * 30
                lblLLBW.Text = "Loadline BW : " & Format(loadlineBW, "000") & " KHz"

                If loadlineEn = True Then
                    lblLoadline.Text = "Loadline : " & Format(loadline, "#0.000") & " mΩ"
                Else
                    lblLoadline.Text = "Loadline : Disable"
                End If

                ' The pole, zero and capacitor-bank values come from the stored loop settings, not
                ' from registers.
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

                x = Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet
                cboHsMosfet.SelectedIndex = x
                ' Indices below mosfetCount count as discrete MOSFETs, and higher ones as
                ' PowIRstage entries. With the default of 7, index 6 is labelled "HS MOSFET" and
                ' index 7 "PowIRstage".
                If x < mosfetCount Then
                    lblHsMosfet.Text = "HS MOSFET"
                Else
                    lblHsMosfet.Text = "PowIRstage"
                End If
                x = Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet
                cboLsMosfet.SelectedIndex = x
                If x < mosfetCount Then
                    lblLsMosfet.Text = "LS MOSFET"
                Else
                    lblLsMosfet.Text = "PowIRstage"
                End If

                ' Each Calculate call sets a shared field that the next line reads. The gains are
                ' shown as 20·log10, so Kp = 10 gives "20.0 dB" and a gain of 1 gives "0.0 dB".
                CalculateKp()
                lblKp.Text = Format(20 * Log10(Kp), "##0.0") & " dB"

                CalculateKi()
                lblKi.Text = Format(20 * Log10(ki), "##0.0") & " dB"


                CalculateKd()
                lblKd.Text = Format(20 * Log10(Kd), "##0.0") & " dB"

                CalculateKpole1()
                ' lpf1 and lpf2 are held in Hz and shown in kHz. For example, 25000 gives "25.0
                ' KHz".
                lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"
                CalculateKpole2()
                lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"

                ' The stored inductance is in nH and the DCR in mΩ, and these convert them to
                ' henries and ohms. For example, 150 nH becomes 1.5E-7 H and 0.5 mΩ becomes 0.0005
                ' Ω.
                L = Device(SelectedDeviceIndex).LoopNumber(0).nudInductor * 0.000000001
                DCR = Device(SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001

            ElseIf _loopNumber = 1 Then

                ' Same sequence as loop 0, but using the L1_ registers and the LoopNumber(1)
                ' settings.
                SetValue(nudKp, GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KP))
                SetValue(nudKi, GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KI))
                SetValue(nudKd, GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KD))
                SetValue(nudKpole1, GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KPOLE1))
                SetValue(nudKpole2, GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KPOLE2))

                Fsw = GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_CMD_FREQUENCY_SWITCH)
                loadline = GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_CMD_VOUT_DROOP) * 5 / 256
                loadlineEn = True
                lblFsw.Text = "Fsw : " & Format(Fsw, "#000") & " KHz"
                numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).NumberOfPhases
                lblNumberOfPhases.Text = "No. of Phases : " & numberOfPhases.ToString & "Φ"
                lblInductor.Text = "L : " & Device(SelectedDeviceIndex).LoopNumber(1).nudInductor.ToString & " nH"
                lblDCR.Text = "DCR : " & Device(SelectedDeviceIndex).LoopNumber(1).nudDCR.ToString & " mΩ"
                loadlineBW = (GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_LOADLINE_BW) + 1) * 30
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

                x = Device(SelectedDeviceIndex).LoopNumber(1).cboHsMosfet
                cboHsMosfet.SelectedIndex = x
                If x < mosfetCount Then
                    lblHsMosfet.Text = "HS MOSFET"
                Else
                    lblHsMosfet.Text = "PowIRstage"
                End If
                x = Device(SelectedDeviceIndex).LoopNumber(1).cboLsMosfet
                cboLsMosfet.SelectedIndex = x
                If x < mosfetCount Then
                    lblLsMosfet.Text = "LS MOSFET"
                Else
                    lblLsMosfet.Text = "PowIRstage"
                End If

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

                L = Device(SelectedDeviceIndex).LoopNumber(1).nudInductor * 0.000000001
                DCR = Device(SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001

            End If


        Catch ex As Exception

            ' If any read or assignment above throws, only the MOSFET combo boxes are reset.
            ' Controls already filled before the exception keep their new values.
            cboHsMosfet.SelectedIndex = 0
            cboLsMosfet.SelectedIndex = 0

        End Try
    End Sub
   
    ' -----Voltage Output Impedance-------
    Dim ZoutPhase(270) As Single                                   ' stores the Zout phase for each frequency from 1kHz to 1000kHz
    ''' <summary>
    ''' Same 271-entry layout as the bode arrays.
    ''' </summary>
    Dim ZoutGain(270) As Single                                     ' stores the Zout gain for each frequency from 1kHz to 1000kHz
    Dim ZoutOL(270) As Single
    ''' <summary>
    ''' The AT arrays and margins hold the auto-tune results separately, so the Bode values shown on
    ''' the main tab are not overwritten.
    ''' </summary>
    Dim ATbodePhase(270) As Single
    Dim ATbodeGain(270) As Single
    ''' <summary>
    ''' -1 means "not found". tbcPID_Click resets these fields to -1 before every auto-tune
    ''' calculation.
    ''' </summary>
    Dim ATCrossoverFreq As Single = -1                              ' stores the Bode plot Crossover frequency
    Dim ATPhaseMargin As Single = -1                                ' stores the Bode plot Phase Margin in degrees
    Dim ATGainMargin As Single = -1                                 ' stores the Bode plot Phase Margin in dB
    Dim ZoutOLAT(270) As Single
    Dim ZoutPhaseAT(270) As Single
    Dim ZoutGainAT(270) As Single

    Private ContinueAutoTune As Boolean = True

    ''' <summary>
    ''' Reloads everything from the registers on request, repeating the constructor's
    ''' RestoreSettings step.
    ''' </summary>
    Private Sub btnSyncReg_Click(sender As Object, e As EventArgs) Handles btnSyncReg.Click
        RestoreSettings()
    End Sub

    ''' <summary>
    ''' Acts on the tab that is selected after the click. Bode and Zout only recalculate and
    ''' repaint. The auto-tune tab recomputes its coefficients and margins, and only after the form
    ''' has loaded.
    ''' </summary>
    Private Sub tbcPID_Click(sender As Object, e As EventArgs) Handles tbcPID.Click
        Dim tabCtrl As TabControl

        tabCtrl = CType(sender, TabControl)

        Select Case tabCtrl.SelectedTab.Name
            Case "tabBodePlot"
                CalculateBodePhaseGain()
                picBodePlot.Invalidate()
            Case "tabZoutPlot"
                ' The Zout tab runs the same CalculateBodePhaseGain before it repaints its own
                ' picture box.
                CalculateBodePhaseGain()
                picZoutPlot.Invalidate()
            Case "tabPIDAutoTune"
                ' Without this check, a click before Load would run the auto-tune calculations
                ' while the control is still being set up.
                If formLoaded Then
                    ' Non-numeric text in the Lout or Cout box makes CDbl throw. The Catch then
                    ' marks the auto-tune results as unavailable.
                    Try


                        ' Order matters. The coefficients come first, then Cout and Fo, then
                        ' Pid2ZeroAT, and only after that the AT Bode pass that fills the margins.
                        CalculateKpAT()
                        CalculateKiAT()
                        CalculateKdAT()
                        CalculateKpole1AT()
                        CalculateKpole2AT()
                        ' Total capacitance is the sum of the four banks, each cap times quantity.
                        ' For example, 100×4 + 22×10 + 0 + 0 = 620. The empty format string gives
                        ' the plain number, which the next line reads back with CDbl.
                        txtCoutAT.Text = Format(nudBank1Cap.Value * nudBank1Quantity.Value + nudBank2Cap.Value * nudBank2Quantity.Value + nudBank3Cap.Value * nudBank3Quantity.Value + nudBank4Cap.Value * nudBank4Quantity.Value, "")
                        ' Lout is read in nH and Cout in µF, and the result is shown in Hz. For
                        ' example, 100 nH and 1000 µF give 1/(2π·√1E-10), which is about 15915.5.
                        txtFoAT.Text = Format(1 / (2 * PI * Sqrt(CDbl(txtLoutAT.Text) * 0.000000001 * CDbl(txtCoutAT.Text) * 0.000001)), "##0.0")
                        Pid2ZeroAT()

                        ' Cleared before each pass, so results from an earlier click cannot remain
                        ' on screen when none is found.
                        ATCrossoverFreq = -1                                                ' initialize flag meaning no measurement found
                        ATPhaseMargin = -1                                                  ' initialize flag meaning no measurement found
                        ATGainMargin = -1                                                   ' initialize flag meaning no measurement found
                        CalculateBodePhaseGainAT()
                        ' Unlike the main crossover display, no Abs is applied here, so the value
                        ' is shown with its sign, in kHz.
                        If ATCrossoverFreq = -1 Then txtFcoAT.Text = "---" Else txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
                        If ATPhaseMargin = -1 Then txtPMAT.Text = "N/A" Else txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
                        If ATGainMargin = -1 Then txtGMAT.Text = "N/A" Else txtGMAT.Text = Format(ATGainMargin, "##0.0")

                    Catch ex As Exception
                        txtFoAT.Text = "---"
                        txtFcoAT.Text = "---"
                        txtPMAT.Text = "N/A"
                        txtGMAT.Text = "N/A"
                    End Try

                End If

        End Select
    End Sub

    ''' <summary>
    ''' Recomputes the Bode results and refreshes the three margin boxes, using the same
    ''' reset-then-calculate sequence as the constructor. It does nothing before Load.
    ''' </summary>
    Private Sub radKpole0_CheckedChanged(sender As System.Object, e As System.EventArgs)

        If formLoaded Then
            If chkTuningOn.Checked Then
                If _loopNumber = 1 Then
                Else

                End If
            End If
            bodeCrossoverFreq = -1                                 ' initialize flag meaning no measurement found
            bodePhaseMargin = -1                                   ' initialize flag meaning no measurement found
            bodeGainMargin = -1                                    ' initialize flag meaning no measurement found
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1 Then txtCrossOverFreq.Text = "---" Else txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            If bodePhaseMargin = -1 Then txtPhaseMargin.Text = "N/A" Else txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            If bodeGainMargin = -1 Then txtGainMargin.Text = "N/A" Else txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
        End If
    End Sub

    ''' <summary>
    ''' Orange on btnBodePlot works as a busy flag. While it is orange, further ValueChanged events
    ''' are ignored, so changes made during the update do not start another update. It goes back to
    ''' White at the end.
    ''' </summary>
    Private Sub nudKp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudKp.ValueChanged
        If formLoaded = True And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKp()
            lblKp.Text = Format(20 * Log10(Kp), "##0.0") & " dB"
            ' Only loop 1 writes L1_KP. Every other loop number writes L0_KP. The value is rounded
            ' to an Int32 before it is stored.
            If _loopNumber = 1 Then UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KP, Convert.ToInt32(nudKp.Value)) Else UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KP, Convert.ToInt32(nudKp.Value))

            CalculateGainZeroPole()
            ' With tuning on, the new Kp is also sent to the device, but only when the device's
            ' i2cOK equals 2. Otherwise only the register list is updated.
            If chkTuningOn.Checked Then

                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then

                    ' The checkbox text turns orange while the I2C write is running and black once
                    ' it returns.
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 1 Then i2cWriteRegister(Acadia.L1_KP.Address) Else i2cWriteRegister(Acadia.L0_KP.Address)
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If
            ' The margins are recomputed from the new Kp with the same reset-then-calculate order,
            ' so a margin that is no longer found shows as "---" or "N/A".
            bodeCrossoverFreq = -1                                 ' initialize flag meaning no measurement found
            bodePhaseMargin = -1                                   ' initialize flag meaning no measurement found
            bodeGainMargin = -1                                    ' initialize flag meaning no measurement found
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1 Then txtCrossOverFreq.Text = "---" Else txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            If bodePhaseMargin = -1 Then txtPhaseMargin.Text = "N/A" Else txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            If bodeGainMargin = -1 Then txtGainMargin.Text = "N/A" Else txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            btnBodePlot.BackColor = Color.White
        End If
    End Sub

End Class
