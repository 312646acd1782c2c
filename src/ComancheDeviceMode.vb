''' <summary>
''' Lets the user choose the controller's personality family (Intel, MPOL, AMD CPU or GPU) and one
''' of two interface modes, shown by radDeviceMode1 and radDeviceMode2, then turns that choice into
''' register values. On Shown it reads DEVICE_PERSONALITIES, APPLICATION_MODE, VR125_MODE_NVM and
''' SVI2_MODE for the selected device and checks the matching radio buttons. The CheckedChanged
''' handler wired at Load then relabels the two mode buttons for the chosen family. Apply and OK
''' both run SaveSettings, which makes the UpdateRegisterValue calls and records AMDMode and VRMode
''' on the selected Device entry, and then UpdateRegister, which sends over i2c and reports the
''' result on the main form's status strip.
''' </summary>
Public Class ComancheDeviceMode

#Region "Module Variables"

    ''' <summary>
    ''' INTEL and AMD are the DEVICE_PERSONALITIES values. Shown maps 0 back to the Intel and MPOL
    ''' buttons and 1 to the AMD and GPU buttons.
    ''' </summary>
    Private Const INTEL As Integer = 0
    Private Const AMD As Integer = 1
    ''' <summary>
    ''' MPOL and GPU share the APPLICATION_MODE value 1, and CPU is 0. The family is told apart only
    ''' by DEVICE_PERSONALITIES: MPOL is personality 0 with app mode 1, and GPU is personality 1
    ''' with app mode 1.
    ''' </summary>
    Private Const MPOL As Integer = 1
    Private Const GPU As Integer = 1
    Private Const CPU As Integer = 0
    Private Const VR12 As Integer = 0
    Private Const VR125 As Integer = 1

    ''' <summary>
    ''' Values written to SVI2_MODE. For the AMD and GPU families, Shown reads 0 back as
    ''' radDeviceMode1 and 1 as radDeviceMode2.
    ''' </summary>
    Private Const SVI1 As Integer = 0
    Private Const SVI2 As Integer = 1

#End Region

#Region "Form Control Procedures"

    ''' <summary>
    ''' Load runs before Shown, so the handlers are attached by the time Shown sets the radio
    ''' buttons from the stored registers, and the mode labels follow that choice.
    ''' </summary>
    Private Sub DeviceModeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandlers()

    End Sub

    ''' <summary>
    ''' All four family buttons share one handler. It reads the current checked state rather than
    ''' the sender, so it behaves the same whether it fires for the button being checked or the one
    ''' being cleared.
    ''' </summary>
    Public Sub AddHandlers()

        'Mode Control
        AddHandler radIntel.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radAMD.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radGPU.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radMPOL.CheckedChanged, AddressOf radDeviceMode_CheckedChanged

    End Sub

    Private Sub radDeviceMode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Intel and MPOL share the VR12 labels. The step sizes in the text are for display only
        ' and are not used elsewhere in this class.
        If radIntel.Checked Then
            radDeviceMode1.Text = "VR12 (5mV)"
            radDeviceMode2.Text = "VR12.5 (10mV)"

        ElseIf radMPOL.Checked Then

            radDeviceMode1.Text = "VR12 (5mV)"
            radDeviceMode2.Text = "VR12.5 (10mV)"

        ElseIf radAMD.Checked Then

            ' Only this branch sets the two mode buttons to visible; the other branches leave
            ' Visible as it is.
            radDeviceMode1.Text = "SVI1 (6.25mV)"
            radDeviceMode2.Text = "SVI2 (6.25mV)"
            radDeviceMode1.Visible = True
            radDeviceMode2.Visible = True

        ElseIf radGPU.Checked Then

            ' GPU gets the same labels as AMD CPU. If no family button is checked, the labels keep
            ' their previous text.
            radDeviceMode1.Text = "SVI1 (6.25mV)"
            radDeviceMode2.Text = "SVI2 (6.25mV)"

        End If

    End Sub

    ''' <summary>
    ''' Apply writes the settings and sends them but keeps the form open; OK does the same and then
    ''' closes.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        SaveSettings()
        UpdateRegister()
        Close()

    End Sub

    ''' <summary>
    ''' Turns the radio choice into register writes. Each family branch first sets
    ''' DEVICE_PERSONALITIES and APPLICATION_MODE, then the mode branch sets SVI2_MODE,
    ''' INTERFACE_MODE, the pull-up and pad bits, the VR12.5 group and the DVID delays. Where a
    ''' register is written twice, such as SVI2_MODE or PAD_OUTPUT_MODE, the later call in the mode
    ''' branch gives the final value. If no family button is checked nothing is written, and if
    ''' neither mode button is checked only the family-level writes happen.
    ''' </summary>
    Private Sub SaveSettings()
        If radIntel.Checked Then

            'Update Register
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.DEVICE_PERSONALITIES, INTEL)
            ' Example for Intel with mode 2: DEVICE_PERSONALITIES=0, APPLICATION_MODE=0, SVI2_MODE
            ' ends at 1 and VR125_MODE_NVM at 1. On the next Shown, personality 0 with app mode 0
            ' selects radIntel, and VR125_MODE_NVM 1 selects radDeviceMode2.
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.APPLICATION_MODE, CPU)
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI1)
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0)

            ' Mode 1 clears every VR12.5 bit and both SVI pull-up bits and sets INTERFACE_MODE to
            ' 1. Mode 2 below sets INTERFACE_MODE to 0 and turns on the pull-ups, pad output,
            ' VR125 NVM mode and the startup alert.
            If radDeviceMode1.Checked Then
                ' AMDMode and VRMode are both recorded on the selected device whichever family is
                ' chosen, so an Intel mode 1 choice still stores AMDMode "SVI1".
                Device(SelectedDeviceIndex).AMDMode = "SVI1"
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 1)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 0)

                Device(SelectedDeviceIndex).VRMode = "VR12.0"

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_DISABLE_SECOND_LOOP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_VBOOT_VALUE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_TRANSLATE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_LOOP_2_ADDR_ACTIVE, 0)
                ' VR125_MODE_NVM is the register Shown reads to pick the mode button for Intel and
                ' MPOL, so its value here decides which button comes back checked.
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_MODE_NVM, 0)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_2_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0)

            ElseIf radDeviceMode2.Checked Then

                Device(SelectedDeviceIndex).AMDMode = "SVI2"
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI2)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 0)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 1)

                Device(SelectedDeviceIndex).VRMode = "VR12.5"

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_DISABLE_SECOND_LOOP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_VBOOT_VALUE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_TRANSLATE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_LOOP_2_ADDR_ACTIVE, 0)
                ' Setting VR125_MODE_NVM to 1 is what makes Shown restore radDeviceMode2 for the
                ' Intel and MPOL families.
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_MODE_NVM, 1)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 1)
                ' In the Intel and MPOL mode 2 branches DECAY_ALERT_MODE is set to 1, while the
                ' AMD and GPU mode 2 branches set it to 0. The other mode 2 values written are the
                ' same across the families.
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_2_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0)

            End If

        ElseIf radMPOL.Checked Then
            'Update Register
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.DEVICE_PERSONALITIES, INTEL)
            ' MPOL uses personality INTEL with APPLICATION_MODE 1; the mode writes that follow
            ' match the Intel branch.
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.APPLICATION_MODE, MPOL)
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI1)
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0)

            If radDeviceMode1.Checked Then
                Device(SelectedDeviceIndex).AMDMode = "SVI1"
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 1)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 0)

                Device(SelectedDeviceIndex).VRMode = "VR12.0"

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_DISABLE_SECOND_LOOP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_VBOOT_VALUE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_TRANSLATE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_LOOP_2_ADDR_ACTIVE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_MODE_NVM, 0)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_2_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0)

            ElseIf radDeviceMode2.Checked Then

                Device(SelectedDeviceIndex).AMDMode = "SVI2"
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI2)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 0)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 1)

                Device(SelectedDeviceIndex).VRMode = "VR12.5"

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_DISABLE_SECOND_LOOP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_VBOOT_VALUE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_TRANSLATE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_LOOP_2_ADDR_ACTIVE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_MODE_NVM, 1)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_2_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0)
            End If

        ElseIf radAMD.Checked Then
            'Update Register
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.DEVICE_PERSONALITIES, AMD)
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.APPLICATION_MODE, CPU)
            ' For AMD CPU, SVI2_MODE is first set from the mode buttons and then written again
            ' with the same value inside the mode branch below.
            If radDeviceMode1.Checked Then
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI1)
            Else
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI2)
            End If

            Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0)

            If radDeviceMode1.Checked Then
                Device(SelectedDeviceIndex).AMDMode = "SVI1"
                ' SVI2_MODE is the register Shown reads for the AMD and GPU families, so this
                ' write and the SVI2 write below decide which mode button comes back checked.
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 1)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 0)

                Device(SelectedDeviceIndex).VRMode = "VR12.0"

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_DISABLE_SECOND_LOOP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_VBOOT_VALUE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_TRANSLATE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_LOOP_2_ADDR_ACTIVE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_MODE_NVM, 0)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_2_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0)

            ElseIf radDeviceMode2.Checked Then

                Device(SelectedDeviceIndex).AMDMode = "SVI2"
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI2)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 0)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 1)

                Device(SelectedDeviceIndex).VRMode = "VR12.5"

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_DISABLE_SECOND_LOOP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_VBOOT_VALUE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_TRANSLATE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_LOOP_2_ADDR_ACTIVE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_MODE_NVM, 1)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_2_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0)

            End If

        ElseIf radGPU.Checked Then
            'Update Register
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.DEVICE_PERSONALITIES, AMD)
            ' GPU is personality AMD with APPLICATION_MODE 1.
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.APPLICATION_MODE, GPU)
            ' CPU has the value 0 here, the same as SVI1. The SVI2_MODE write in whichever mode
            ' branch runs replaces it, so it stays 0 only if neither mode button is checked.
            Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, CPU)

            If radDeviceMode1.Checked Then
                Device(SelectedDeviceIndex).AMDMode = "SVI1"
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 1)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 0)

                Device(SelectedDeviceIndex).VRMode = "VR12.0"

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_DISABLE_SECOND_LOOP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_VBOOT_VALUE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_TRANSLATE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_LOOP_2_ADDR_ACTIVE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_MODE_NVM, 0)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_2_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0)
            ElseIf radDeviceMode2.Checked Then

                Device(SelectedDeviceIndex).AMDMode = "SVI2"
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SVI2_MODE, SVI2)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.INTERFACE_MODE, 0)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.PAD_OUTPUT_MODE, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_C_D_PULLUP, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.ENAB_SVI_T_PULLUP, 1)

                Device(SelectedDeviceIndex).VRMode = "VR12.5"

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.SECOND_ENABLE_PIN_SELECT, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_DISABLE_SECOND_LOOP, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_VBOOT_VALUE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_TRANSLATE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_LOOP_2_ADDR_ACTIVE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_MODE_NVM, 1)

                Call UpdateRegisterValue(ComancheRegisterList.Comanche.VR125_ALERT_ON_STARTUP, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DECAY_ALERT_MODE, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.DISABLE_PS_IN_DVID, 1)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_1_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_2_DVID_DELAY, 0)
                Call UpdateRegisterValue(ComancheRegisterList.Comanche.GPU_MAIN_VID_VALUE_1, 0)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sends the register values to the device and reports the outcome on the main form. It does
    ''' nothing when the selected device's i2cOK flag is 0.
    ''' </summary>
    Private Sub UpdateRegister()

        Dim intError As Integer

        ' With i2cOK at 0, the values and strings set by SaveSettings are still kept, but nothing
        ' is sent and the status text is left unchanged.
        If Device(SelectedDeviceIndex).i2cOK = 0 Then Exit Sub

        ' The orange back colour marks a send in progress. A call that finds it orange returns
        ' without sending, and the colour is set back to white once the return code has been
        ' handled.
        If Me.tssMessage.BackColor <> Color.Orange Then
            Me.tssMessage.BackColor = Color.Orange

            'blast it to DUT
            intError = i2cWriteBlockRegister(0, 256)
            ' Return code 0 shows Ready in black. -1 shows a USB cable message in red, and any
            ' other value shows, in red, a message about the device 3.3V supply and the i2c
            ' connection or address.
            If intError = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = System.Drawing.Color.Black

            ElseIf intError = -1 Then
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = System.Drawing.Color.Red

            Else
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                MainForm.tssMessage.ForeColor = System.Drawing.Color.Red

            End If

            ' The colour is reset after any return code so the next Apply or OK is not held back
            ' by the orange marker.
            Me.tssMessage.BackColor = System.Drawing.Color.White

        End If

    End Sub

    ''' <summary>
    ''' Restores the radio buttons from the selected device's stored registers. Checking a button
    ''' fires the shared CheckedChanged handler, so the mode labels follow.
    ''' </summary>
    Private Sub ComancheDeviceMode_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Get the mode
        Dim device_personalities As Integer = GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.DEVICE_PERSONALITIES)
        Dim app_mode As Integer = GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.APPLICATION_MODE)
        Dim vr125_mode_nvm As Integer = GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.VR125_MODE_NVM)
        Dim svi2_mode As Integer = GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.SVI2_MODE)

        ' Only 0 and 1 are handled at each level. Any other register value leaves the
        ' corresponding buttons as they were.
        Select Case device_personalities

            Case 0

                Select Case app_mode
                    Case 0
                        radIntel.Checked = True
                    Case 1
                        radMPOL.Checked = True
                End Select

                ' For personality 0, the mode button comes from VR125_MODE_NVM, which matches what
                ' SaveSettings writes for Intel and MPOL.
                Select Case vr125_mode_nvm
                    Case 0
                        radDeviceMode1.Checked = True
                    Case 1
                        radDeviceMode2.Checked = True
                End Select

            Case 1

                Select Case app_mode
                    Case 0
                        radAMD.Checked = True
                    Case 1
                        radGPU.Checked = True
                End Select

                ' For personality 1, the mode button comes from SVI2_MODE instead. For example,
                ' AMD with APPLICATION_MODE 0 and SVI2_MODE 1 checks radAMD and radDeviceMode2.
                Select Case svi2_mode
                    Case 0
                        radDeviceMode1.Checked = True
                    Case 1
                        radDeviceMode2.Checked = True
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Closes without saving. Register writes already made by an earlier Apply stay in place.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()

    End Sub
#End Region

End Class
