' A settings form that selects the device mode (Intel, MPOL, AMD or PMBus), the VR mode and the
' VID step size for each of two loops on the selected device, and then writes those choices to
' device registers. On load it reads the DeviceMode and VRMode strings from
' GlobalVariables.Device(SelectedDeviceIndex) and the two VID step registers, and checks the
' matching radios. Every radio change goes through one handler, which relabels, hides, enables and
' forces controls so the choices stay consistent. Apply and OK pass the radio state through
' SaveSettings, which sets register values and the global strings, then UpdateRegister performs
' the i2c block write and reports the result.
Imports System.Windows.Forms.DataVisualization


Public Class SalemDeviceMode

    ''' <summary>
    ''' Holds the four VR mode radios in the order the index constants below expect. It is built in
    ''' Load, so the handler must not run before that list exists.
    ''' </summary>
    Private lstRadVRMode As List(Of RadioButton)
    ''' <summary>
    ''' These are indexes into lstRadVRMode. The list order in Load must match them.
    ''' </summary>
    Private Const CONST_RADVR120 As Integer = 0
    Private Const CONST_RADVR125 As Integer = 1
    Private Const CONST_RADVR130 As Integer = 2
    Private Const CONST_RADIMVP8 As Integer = 3
    ''' <summary>
    ''' Uses the same index as VR12.0, because AMD mode relabels and keeps only the first VR radio.
    ''' </summary>
    Private Const CONST_RADSVI20 As Integer = 0

    ''' <summary>
    ''' Holds the step radios for loop 1 and loop 2. Position 0 is the small step and position 1 is
    ''' the 10mV step.
    ''' </summary>
    Private lstRadVIDStep1 As List(Of RadioButton)
    Private lstRadVIDStep2 As List(Of RadioButton)
    ''' <summary>
    ''' These indexes are also register values. SaveSettings writes 0 for position 0 and 1 for
    ''' position 1, and Load maps register 0 back to position 0 and any nonzero value to position 1.
    ''' Changing a constant breaks that round trip.
    ''' </summary>
    Private Const CONST_5MV As Integer = 0
    ''' <summary>
    ''' 6.25mV shares position 0 with 5mV. AMD mode relabels that radio instead of using a separate
    ''' one.
    ''' </summary>
    Private Const CONST_6_25MV As Integer = 0
    Private Const CONST_10MV As Integer = 1

    ''' <summary>
    ''' The handler writes these labels. The Intel and MPOL branches restore them after the AMD
    ''' branch has overwritten the first VR radio and the first step radios.
    ''' </summary>
    Private Const CONST_INTEL_VR120_TEXT As String = "VR12.0 (5mV)"
    Private Const CONST_INTEL_VR125_TEXT As String = "VR12.5 (10mV)"
    Private Const CONST_INTEL_VR130_TEXT As String = "VR13.0 (10/5mV)"
    Private Const CONST_INTEL_IMVP8_TEXT As String = "IMVP8 (10/5mV)"
    Private Const CONST_AMD_SVI20_TEXT As String = "SVI2.0 (6.25mV)"
    Private Const CONST_5MV_TEXT As String = "5mV"
    Private Const CONST_10MV_TEXT As String = "10mV"
    Private Const CONST_625MV_TEXT As String = "6.25mV"


    ''' <summary>
    ''' Restores the form from the stored mode strings and the VID step registers. Every Checked
    ''' assignment below re-enters the handler, so the order of the assignments decides what is
    ''' finally shown.
    ''' </summary>
    Private Sub DeviceModeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The handler is attached before the lists are built. That works only because nothing
            ' sets Checked until after the three lists exist, and any new Checked assignment must
            ' also come after them.
            Call AddHandlers()
            lstRadVRMode = New List(Of RadioButton) From {radVRMode1, radVRMode2, radVRMode3, radVRMode4}
            lstRadVIDStep1 = New List(Of RadioButton) From {radLoop1VIDStep1, radLoop1VIDStep2}
            lstRadVIDStep2 = New List(Of RadioButton) From {radLoop2VIDStep1, radLoop2VIDStep2}

            ' For part IR35203 the Intel radio is preselected and AMD is hidden. The Select below
            ' still checks whichever mode DeviceMode names.
            If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR35203" Then
                radIntel.Checked = True
                radAMD.Visible = False
            End If


            ' Each case checks the mode radio first, so the handler relabels the controls before
            ' the VR and step radios are set. The cases differ in whether VR mode or step is set
            ' first, and that changes the step that ends up displayed.
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).DeviceMode
                Case "Intel"
                    radIntel.Checked = True

                    ' In the Intel case the VR mode is set before the steps. For example, with
                    ' VRMode "VR12.0" and loop 1 register 1, checking VR12.0 makes the handler
                    ' force 5mV on both loops. The register then checks loop 1 10mV, and because
                    ' the sender is a step radio the handler leaves it, so 10mV shows.
                    If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.0" Then
                        lstRadVRMode(CONST_RADVR120).Checked = True
                    ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.5" Then
                        lstRadVRMode(CONST_RADVR125).Checked = True
                    ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR13.0" Then
                        lstRadVRMode(CONST_RADVR130).Checked = True
                    ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "IMVP8" Then
                        lstRadVRMode(CONST_RADIMVP8).Checked = True
                    End If

                    ' A register value of 0 selects the first step radio, and any other value
                    ' selects the second.
                    Dim intLoop1VIDStep As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_VID_STEP)
                    Dim intLoop2VIDStep As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_VID_STEP)

                    If intLoop1VIDStep = 0 Then
                        radLoop1VIDStep1.Checked = True
                    Else
                        radLoop1VIDStep2.Checked = True
                    End If

                    If intLoop2VIDStep = 0 Then
                        radLoop2VIDStep1.Checked = True
                    Else
                        radLoop2VIDStep2.Checked = True
                    End If

                ' In the MPOL case the steps are set first and the VR mode last. For example, with
                ' VR12.5 and both registers 0, the steps first show 5mV. Checking VR12.5 then
                ' makes the MPOL branch force loop 1 to 10mV and copy it to loop 2, so both show
                ' 10mV whatever the registers hold.
                Case "MPOL"
                    radMPOL.Checked = True

                    Dim intLoop1VIDStep As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_VID_STEP)
                    Dim intLoop2VIDStep As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_VID_STEP)

                    If intLoop1VIDStep = 0 Then
                        radLoop1VIDStep1.Checked = True
                    Else
                        radLoop1VIDStep2.Checked = True
                    End If

                    If intLoop2VIDStep = 0 Then
                        radLoop2VIDStep1.Checked = True
                    Else
                        radLoop2VIDStep2.Checked = True
                    End If

                    ' A VRMode string that matches none of these leaves the VR radios as they
                    ' were, and the handler then takes no VR-specific branch.
                    If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.0" Then
                        lstRadVRMode(CONST_RADVR120).Checked = True
                    ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.5" Then
                        lstRadVRMode(CONST_RADVR125).Checked = True
                    ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR13.0" Then
                        lstRadVRMode(CONST_RADVR130).Checked = True
                    ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "IMVP8" Then
                        lstRadVRMode(CONST_RADIMVP8).Checked = True
                    End If
                ' Checking radAMD makes the handler select the single SVI2.0 radio and 6.25mV on
                ' both loops. These two lines therefore find the radios already checked, raise no
                ' event, and no register is read.
                Case "AMD"
                    radAMD.Checked = True
                    radLoop1VIDStep1.Checked = True
                    radLoop2VIDStep1.Checked = True
                ' Only the steps are restored from the registers. The VR mode radios are not
                ' touched, and the handler disables their group.
                Case "PMBus"
                    radPMBus.Checked = True

                    Dim intLoop1VIDStep As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_VID_STEP)
                    Dim intLoop2VIDStep As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_VID_STEP)

                    If intLoop1VIDStep = 0 Then
                        radLoop1VIDStep1.Checked = True
                    Else
                        radLoop1VIDStep2.Checked = True
                    End If

                    If intLoop2VIDStep = 0 Then
                        radLoop2VIDStep1.Checked = True
                    Else
                        radLoop2VIDStep2.Checked = True
                    End If

                ' Any other DeviceMode, including an empty one, is treated as Intel. Here the
                ' steps are read before the VR mode, so for VR12.0 or VR12.5 the handler's forced
                ' step overrides the register values, unlike the "Intel" case.
                Case Else
                    radIntel.Checked = True

                    Dim intLoop1VIDStep As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_VID_STEP)
                    Dim intLoop2VIDStep As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_VID_STEP)

                    If intLoop1VIDStep = 0 Then
                        radLoop1VIDStep1.Checked = True
                    Else
                        radLoop1VIDStep2.Checked = True
                    End If

                    If intLoop2VIDStep = 0 Then
                        radLoop2VIDStep1.Checked = True
                    Else
                        radLoop2VIDStep2.Checked = True
                    End If

                    If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.0" Then
                        lstRadVRMode(CONST_RADVR120).Checked = True
                    ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.5" Then
                        lstRadVRMode(CONST_RADVR125).Checked = True
                    ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR13.0" Then
                        lstRadVRMode(CONST_RADVR130).Checked = True
                    ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "IMVP8" Then
                        lstRadVRMode(CONST_RADIMVP8).Checked = True
                    End If
            End Select
        Catch ex As Exception
            ' Any exception, such as a bad device index or a failed register read, is shown in a
            ' message and ends the rest of the restore. The form still opens with whatever radios
            ' had been set.
            MsgBox(ex)
        End Try
    End Sub

#Region "Event Handlers"
    ''' <summary>
    ''' Routes all twelve radios to the one handler. Call it only once, because each call adds
    ''' another subscription and the handler would then run again for every change.
    ''' </summary>
    Public Sub AddHandlers()
        AddHandler radIntel.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radMPOL.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radAMD.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radPMBus.CheckedChanged, AddressOf radDeviceMode_CheckedChanged

        AddHandler radVRMode1.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radVRMode2.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radVRMode3.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radVRMode4.CheckedChanged, AddressOf radDeviceMode_CheckedChanged

        AddHandler radLoop1VIDStep1.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radLoop1VIDStep2.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radLoop2VIDStep1.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radLoop2VIDStep2.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
    End Sub

    ''' <summary>
    ''' One handler serves all twelve radios. It rebuilds the whole state from the current checks
    ''' and uses the sender only to keep a clicked VID step. It also runs for the radio being
    ''' unchecked, so one click calls it twice. Setting Checked inside re-enters it, and this
    ''' settles because checking an already-checked radio raises no event.
    ''' </summary>
    Private Sub radDeviceMode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Restores the labels and the visibility that the AMD branch changed, so switching from
        ' AMD to Intel shows four VR radios and both step sizes.
        If radIntel.Checked = True Then
            lstRadVRMode(CONST_RADVR120).Text = CONST_INTEL_VR120_TEXT
            lstRadVRMode(CONST_RADVR125).Text = CONST_INTEL_VR125_TEXT
            lstRadVRMode(CONST_RADVR130).Text = CONST_INTEL_VR130_TEXT
            lstRadVRMode(CONST_RADIMVP8).Text = CONST_INTEL_IMVP8_TEXT
            lstRadVRMode(CONST_RADVR125).Visible = True
            lstRadVRMode(CONST_RADVR130).Visible = True
            lstRadVRMode(CONST_RADIMVP8).Visible = True

            lstRadVIDStep1(CONST_5MV).Text = CONST_5MV_TEXT
            lstRadVIDStep1(CONST_10MV).Text = CONST_10MV_TEXT

            lstRadVIDStep2(CONST_5MV).Text = CONST_5MV_TEXT
            lstRadVIDStep2(CONST_10MV).Text = CONST_10MV_TEXT
            lstRadVIDStep1(CONST_10MV).Visible = True
            lstRadVIDStep2(CONST_10MV).Visible = True
            grpVRSVIMode.Enabled = True
            ' VR12.0 forces 5mV and VR12.5 forces 10mV on both loops, except when a step radio
            ' raised the event. The groups stay enabled, so the user can still change the step afterwards.
            Dim blnStepClick As Boolean = lstRadVIDStep1.Contains(TryCast(sender, RadioButton)) OrElse lstRadVIDStep2.Contains(TryCast(sender, RadioButton))
            If lstRadVRMode(CONST_RADVR120).Checked = True Then 'VR12.0
                If Not blnStepClick Then lstRadVIDStep1(CONST_5MV).Checked = True
                grpLoop1VIDStep.Enabled = True
                If Not blnStepClick Then lstRadVIDStep2(CONST_5MV).Checked = True
                grpLoop2VIDStep.Enabled = True

            ElseIf lstRadVRMode(CONST_RADVR125).Checked = True Then 'VR12.5
                If Not blnStepClick Then lstRadVIDStep1(CONST_10MV).Checked = True
                grpLoop1VIDStep.Enabled = True
                If Not blnStepClick Then lstRadVIDStep2(CONST_10MV).Checked = True
                grpLoop2VIDStep.Enabled = True

            ElseIf lstRadVRMode(CONST_RADVR130).Checked = True Then 'VR13.0
                grpLoop1VIDStep.Enabled = True
                grpLoop2VIDStep.Enabled = True

            ElseIf lstRadVRMode(CONST_RADIMVP8).Checked = True Then 'IMVP8
                grpLoop1VIDStep.Enabled = True
                grpLoop2VIDStep.Enabled = True
            End If

        ElseIf radMPOL.Checked = True Then
            ' Uses the same labels as Intel, but forces loop 1 with no exception for step clicks.
            ' For example, under VR12.0, clicking loop 1 10mV re-enters this branch, which checks
            ' 5mV again, so loop 1 stays pinned for VR12.0 and VR12.5.
            lstRadVRMode(CONST_RADVR120).Text = CONST_INTEL_VR120_TEXT
            lstRadVRMode(CONST_RADVR125).Text = CONST_INTEL_VR125_TEXT
            lstRadVRMode(CONST_RADVR130).Text = CONST_INTEL_VR130_TEXT
            lstRadVRMode(CONST_RADIMVP8).Text = CONST_INTEL_IMVP8_TEXT
            lstRadVRMode(CONST_RADVR125).Visible = True
            lstRadVRMode(CONST_RADVR130).Visible = True
            lstRadVRMode(CONST_RADIMVP8).Visible = True

            lstRadVIDStep1(CONST_5MV).Text = CONST_5MV_TEXT
            lstRadVIDStep1(CONST_10MV).Text = CONST_10MV_TEXT

            lstRadVIDStep2(CONST_5MV).Text = CONST_5MV_TEXT
            lstRadVIDStep2(CONST_10MV).Text = CONST_10MV_TEXT
            lstRadVIDStep1(CONST_10MV).Visible = True
            lstRadVIDStep2(CONST_10MV).Visible = True

            If lstRadVRMode(CONST_RADVR120).Checked = True Then 'VR12.0
                lstRadVIDStep1(CONST_5MV).Checked = True
                grpLoop1VIDStep.Enabled = True
            ElseIf lstRadVRMode(CONST_RADVR125).Checked = True Then 'VR12.5
                lstRadVIDStep1(CONST_10MV).Checked = True
                grpLoop1VIDStep.Enabled = True
            ElseIf lstRadVRMode(CONST_RADVR130).Checked = True Then 'VR13.0
                grpLoop1VIDStep.Enabled = True
            ElseIf lstRadVRMode(CONST_RADIMVP8).Checked = True Then 'IMVP8
                grpLoop1VIDStep.Enabled = True
            End If
            ' Loop 2 is disabled and mirrors loop 1. The Else branch covers the case where no loop
            ' 1 radio is checked and defaults loop 2 to 5mV. Each change to loop 1 re-enters the
            ' handler and copies the step again.
            grpLoop2VIDStep.Enabled = False
            If lstRadVIDStep1(CONST_5MV).Checked = True Then
                lstRadVIDStep2(CONST_5MV).Checked = True
            ElseIf lstRadVIDStep1(CONST_10MV).Checked = True Then
                lstRadVIDStep2(CONST_10MV).Checked = True
            Else
                lstRadVIDStep2(CONST_5MV).Checked = True
            End If

            grpVRSVIMode.Enabled = True

            'Device Mode = MPOL
            ' VR mode = (1) VR12.0, VR12.5, VR13.0 and IMVP
            'Enable VID Step Size selection so that user can change VID step size in Loop 1
            'Disable, VID Step Size in Loop 2. It follows Loop 1 automatically.

        ElseIf radAMD.Checked = True Then
            ' Only the first VR radio is shown, relabeled SVI2.0, and checked. Checking it
            ' re-enters the handler, which runs this branch again and finds nothing left to
            ' change.
            lstRadVRMode(CONST_RADVR120).Text = CONST_AMD_SVI20_TEXT
            lstRadVRMode(CONST_RADVR125).Visible = False
            lstRadVRMode(CONST_RADVR130).Visible = False
            lstRadVRMode(CONST_RADIMVP8).Visible = False
            lstRadVRMode(CONST_RADVR120).Checked = True

            ' 6.25mV sits at position 0, so SaveSettings writes 0 to both step registers. The 10mV
            ' radios are hidden and both groups are disabled, so the user cannot pick another
            ' step.
            lstRadVIDStep1(CONST_5MV).Text = CONST_625MV_TEXT
            lstRadVIDStep2(CONST_5MV).Text = CONST_625MV_TEXT

            lstRadVIDStep1(CONST_5MV).Checked = True
            lstRadVIDStep1(CONST_10MV).Visible = False
            grpLoop1VIDStep.Enabled = False

            lstRadVIDStep2(CONST_5MV).Checked = True
            lstRadVIDStep2(CONST_10MV).Visible = False
            grpLoop2VIDStep.Enabled = False

            grpVRSVIMode.Enabled = True

        ElseIf radPMBus.Checked = True Then
            ' Restores the step labels, disables the VR mode group and lets each loop choose its
            ' step independently. The VR radio texts and visibility stay as the previous branch
            ' set them.
            lstRadVIDStep1(CONST_5MV).Text = CONST_5MV_TEXT
            lstRadVIDStep1(CONST_10MV).Text = CONST_10MV_TEXT
            lstRadVIDStep2(CONST_5MV).Text = CONST_5MV_TEXT
            lstRadVIDStep2(CONST_10MV).Text = CONST_10MV_TEXT
            lstRadVIDStep1(CONST_10MV).Visible = True
            lstRadVIDStep2(CONST_10MV).Visible = True
            grpVRSVIMode.Enabled = False
            grpLoop1VIDStep.Enabled = True
            grpLoop2VIDStep.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The calls run in a fixed order. SaveSettings sets the register values and the DeviceMode and
    ''' VRMode strings, UpdateRegister then sends the block write, and the two UtilityModule calls
    ''' run after the strings are updated.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Call SaveSettings()
        Call UpdateRegister()
        Call UtilityModule.UpdateDeviceMode(GlobalVariables.SelectedDeviceIndex)
        Call UtilityModule.UpdateVRMode(GlobalVariables.SelectedDeviceIndex)
    End Sub

    ''' <summary>
    ''' Does the same as Apply and then closes. The form closes even when the write fails, because
    ''' UpdateRegister only reports the failure in the status text.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call SaveSettings()
        Call UpdateRegister()
        Call UtilityModule.UpdateDeviceMode(GlobalVariables.SelectedDeviceIndex)
        Call UtilityModule.UpdateVRMode(GlobalVariables.SelectedDeviceIndex)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps the radio state to register values: first the two step registers, then the device mode,
    ''' then for Intel and MPOL the VR mode, and finally the part-specific bits. For example, Intel
    ''' with VR13.0 and loop 1 at 10mV writes LOOP_1_VID_STEP 1, then the Intel set, then the VR13.0
    ''' set. AMD and PMBus call no VR routine, so VRMode keeps its previous string.
    ''' </summary>
    Private Sub SaveSettings()
        ' If neither step radio of a loop is checked, that loop's register is not written.
        If radLoop1VIDStep1.Checked = True Then
            UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_VID_STEP, CONST_5MV)
        ElseIf radLoop1VIDStep2.Checked = True Then
            UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_VID_STEP, CONST_10MV)
        End If

        If radLoop2VIDStep1.Checked = True Then
            UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_VID_STEP, CONST_5MV)
        ElseIf radLoop2VIDStep2.Checked = True Then
            UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_VID_STEP, CONST_10MV)
        End If

        ' Intel and MPOL differ only in which device routine they call. The VR routine runs
        ' afterwards and also sets the two SVI pullup registers.
        If radIntel.Checked = True Then
            Call SaveSettingsIntel()
            If lstRadVRMode(CONST_RADVR120).Checked = True Then 'VR12.0
                Call SaveSettingsVR120()
            ElseIf lstRadVRMode(CONST_RADVR125).Checked = True Then 'VR12.5
                Call SaveSettingsVR125()
            ElseIf lstRadVRMode(CONST_RADVR130).Checked = True Then 'VR13.0
                Call SaveSettingsVR130()
            ElseIf lstRadVRMode(CONST_RADIMVP8).Checked = True Then
                Call SaveSettingsIMVP8()
            End If
        ElseIf radMPOL.Checked = True Then
            Call SaveSettingsMPOL()
            If lstRadVRMode(CONST_RADVR120).Checked = True Then 'VR12.0
                Call SaveSettingsVR120()
            ElseIf lstRadVRMode(CONST_RADVR125).Checked = True Then 'VR12.5
                Call SaveSettingsVR125()
            ElseIf lstRadVRMode(CONST_RADVR130).Checked = True Then 'VR13.0
                Call SaveSettingsVR130()
            ElseIf lstRadVRMode(CONST_RADIMVP8).Checked = True Then
                Call SaveSettingsIMVP8()
            End If
        ElseIf radAMD.Checked = True Then
            Call SaveSettingsAMD()
        ElseIf radPMBus.Checked = True Then
            Call SaveSettingsPMBus()
        End If
        ' Runs for every mode. Only part ASP1405I gets 1 in both of these registers, and every
        ' other part gets 0.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "ASP1405I" Then
            UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.BRIVERIA_MODE, 1)
            UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENABLE_PIN_VBOOT, 1)
        Else
            UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.BRIVERIA_MODE, 0)
            UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENABLE_PIN_VBOOT, 0)
        End If

    End Sub

    ''' <summary>
    ''' Stores "Intel" and clears the interface registers. The only difference from MPOL is
    ''' APPLICATION_MODE, which is 0 here and 1 for MPOL.
    ''' </summary>
    Private Sub SaveSettingsIntel()
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).DeviceMode = "Intel"
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DEVICE_PERSONALITIES, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.APPLICATION_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.SVID_PMBUS_VOUT_SEL, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.SVI2_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.INTERFACE_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PAD_OUTPUT_MODE, 0)
    End Sub

    Private Sub SaveSettingsMPOL()
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).DeviceMode = "MPOL"
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DEVICE_PERSONALITIES, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.APPLICATION_MODE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.SVID_PMBUS_VOUT_SEL, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.SVI2_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.INTERFACE_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PAD_OUTPUT_MODE, 0)
    End Sub

    ''' <summary>
    ''' Sets the personality and SVI2 mode to 1, together with pad output, ack support and both SVI
    ''' pullups. SVID_PMBUS_VOUT_SEL is not written and keeps its prior value.
    ''' </summary>
    Private Sub SaveSettingsAMD()
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).DeviceMode = "AMD"
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DEVICE_PERSONALITIES, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.APPLICATION_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.SVI2_MODE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.INTERFACE_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PAD_OUTPUT_MODE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ACK_SUPPORT, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENAB_SVI_T_PULLUP, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENAB_SVI_C_D_PULLUP, 1)
    End Sub

    ''' <summary>
    ''' PMBus is stored as DeviceMode "Intel", so the next Load takes the Intel case and checks the
    ''' Intel radio. It differs from Intel only in SVID_PMBUS_VOUT_SEL = 1, which is written twice.
    ''' </summary>
    Private Sub SaveSettingsPMBus()
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).DeviceMode = "Intel"
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DEVICE_PERSONALITIES, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.APPLICATION_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.SVID_PMBUS_VOUT_SEL, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.SVI2_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.INTERFACE_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PAD_OUTPUT_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.SVID_PMBUS_VOUT_SEL, 1)
    End Sub

    ''' <summary>
    ''' Clears every VR mode flag, both pullups and all PS and alert options.
    ''' VR125_LOOP_2_ADDR_ACTIVE is the only register set to 1, and VR125_MODE_NVM is written twice
    ''' with 0.
    ''' </summary>
    Private Sub SaveSettingsVR120()
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.0"
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_MODE_NVM, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR126_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR13_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.IMVP8_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENAB_SVI_C_D_PULLUP, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENAB_SVI_T_PULLUP, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_DISABLE_SECOND_LOOP, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_VBOOT_VALUE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_TRANSLATE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_LOOP_2_ADDR_ACTIVE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_MODE_NVM, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS4_DVID_OR_DECAY, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS4_ENABLE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ALERT_ON_0V, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_ALERT_ON_STARTUP, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS3_ISENSE_SHUTDOWN_DISABLE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DECAY_ALERT_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DISABLE_PS_IN_DVID, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_DVID_DELAY, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_DVID_DELAY, 0)
    End Sub

    ''' <summary>
    ''' Differs from VR12.0 by setting VR125_MODE_NVM, both SVI pullups, VR125_ALERT_ON_STARTUP,
    ''' PS3_ISENSE_SHUTDOWN_DISABLE and DISABLE_PS_IN_DVID to 1.
    ''' </summary>
    Private Sub SaveSettingsVR125()
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.5"
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_MODE_NVM, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR126_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR13_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.IMVP8_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENAB_SVI_C_D_PULLUP, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENAB_SVI_T_PULLUP, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_DISABLE_SECOND_LOOP, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_VBOOT_VALUE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_TRANSLATE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_LOOP_2_ADDR_ACTIVE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS4_DVID_OR_DECAY, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS4_ENABLE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ALERT_ON_0V, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_ALERT_ON_STARTUP, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DECAY_ALERT_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DISABLE_PS_IN_DVID, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_DVID_DELAY, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_DVID_DELAY, 0)
    End Sub

    ''' <summary>
    ''' Uses the VR12.5 values plus VR13_MODE, PS4_DVID_OR_DECAY, PS4_ENABLE and DECAY_ALERT_MODE
    ''' set to 1.
    ''' </summary>
    Private Sub SaveSettingsVR130()
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR13.0"
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_MODE_NVM, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR126_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR13_MODE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.IMVP8_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENAB_SVI_C_D_PULLUP, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENAB_SVI_T_PULLUP, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_DISABLE_SECOND_LOOP, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_VBOOT_VALUE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_TRANSLATE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_LOOP_2_ADDR_ACTIVE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS4_DVID_OR_DECAY, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS4_ENABLE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ALERT_ON_0V, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_ALERT_ON_STARTUP, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DECAY_ALERT_MODE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DISABLE_PS_IN_DVID, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_DVID_DELAY, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_DVID_DELAY, 0)
    End Sub

    ''' <summary>
    ''' Uses the VR13.0 values except VR13_MODE 0 and IMVP8_MODE 1. All four VR routines write the
    ''' same set of registers, so switching VR mode overwrites every flag the previous mode set.
    ''' </summary>
    Private Sub SaveSettingsIMVP8()
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "IMVP8"
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_MODE_NVM, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR126_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR13_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.IMVP8_MODE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENAB_SVI_C_D_PULLUP, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ENAB_SVI_T_PULLUP, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_DISABLE_SECOND_LOOP, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_VBOOT_VALUE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_TRANSLATE, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_LOOP_2_ADDR_ACTIVE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS4_DVID_OR_DECAY, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS4_ENABLE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.ALERT_ON_0V, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.VR125_ALERT_ON_STARTUP, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DECAY_ALERT_MODE, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.DISABLE_PS_IN_DVID, 1)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_DVID_DELAY, 0)
        UsbCommandModule.UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_DVID_DELAY, 0)
    End Sub

    ''' <summary>
    ''' Sends registers only when i2cOK is nonzero; otherwise nothing is written and no status is
    ''' shown. This form's status strip turns orange during the write, and a call that finds it
    ''' already orange returns at once, so overlapping calls do not start a second write.
    ''' </summary>
    Private Sub UpdateRegister()
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK <> 0 Then
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                Dim value As Integer
                ' A result of 0 shows "Ready" in black and -1 shows the USB message. Any other
                ' value shows the 3.3V/i2c message, on MainForm's status strip rather than this
                ' form's.
                value = UsbCommandModule.i2cWriteBlockRegister(0, &H100)
                If value = 0 Then
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                ElseIf value = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If
                ' Turning the strip white again lets the next call perform a write.
                tssMessage.BackColor = Color.White
            End If
        End If
    End Sub

#End Region
End Class
