''' <summary>
''' Lets the user view and set per-loop gamer settings and voltage ceilings on the selected device.
''' On load it reads both loops' Vmax codes into their controls. It then picks the voltage step size
''' and control limits from the device's AMD mode, and the ValueChanged handlers use these to turn
''' codes into volt labels. Each Gamer button packs its loop's mode, type, load-line scale and 9-bit
''' voltage code into two bytes and sends them to PMBus command 210 at that loop's address. The Vmax
''' button writes 0 to the Vmax lock register and then writes the staged Vmax limits.
''' </summary>
Public Class ComancheGamer
    Dim resolution As Single

    ''' <summary>
    ''' resolution holds 0 until this handler sets it, and every voltage label is multiplied by it.
    ''' </summary>
    Private Sub GamerFrom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both codes come from the selected device's registers, so the controls open on the
        ' device's current limits rather than a default.
        Dim vmax_loop1 As Integer = GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_VMAX)
        Dim vmax_loop2 As Integer = GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_2_VMAX)

        SetValue(nudLoop1Vmax, vmax_loop1)
        SetValue(nudLoop2Vmax, vmax_loop2)

        'resolution
        If Device(SelectedDeviceIndex).AMDMode = "SVI1" Or Device(SelectedDeviceIndex).AMDMode = "SVI2" Then
            ' Resolution is set before Maximum is lowered to 367. Lowering Maximum can clamp the
            ' 459 default and raise ValueChanged, which then reads resolution.
            resolution = 0.00625
            ' (367 + 1) * 0.00625 = 2.300V, the same ceiling as (459 + 1) * 0.005 in the other
            ' mode.
            nudGamer1Voltage.Maximum = 367
            nudGamer2Voltage.Maximum = 367
            ' Vmax code 15 shows 0.80625 + 0.1125 * 15 = 2.494V here, or 0.645 + 0.12 * 15 =
            ' 2.445V in the other mode.
            lblLoop1Vmax.Text = (0.80625 + 0.1125 * vmax_loop1).ToString("0.000") & "V"
            lblLoop2Vmax.Text = (0.80625 + 0.1125 * vmax_loop2).ToString("0.000") & "V"
        Else
            ' Set ahead of the Maximum changes, as in the SVI branch, so a value clamped by the
            ' new Maximum is relabelled with this step.
            resolution = 0.005
            nudGamer1Voltage.Maximum = 459
            nudGamer2Voltage.Maximum = 459
            ' Same formula the Vmax ValueChanged handlers use outside the SVI modes.
            lblLoop1Vmax.Text = (0.645 + 0.12 * vmax_loop1).ToString("0.000") & "V"
            lblLoop2Vmax.Text = (0.645 + 0.12 * vmax_loop2).ToString("0.000") & "V"
        End If
    End Sub

    Private Sub nudGamer1Mode_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGamer1Mode.ValueChanged
        ' Any nonzero value counts as On; only 0 shows Off.
        If nudGamer1Mode.Value = 0 Then
            lblGamer1Mode.Text = "Off"
        Else
            lblGamer1Mode.Text = "On"
        End If
    End Sub

    Private Sub nudGamer1Type_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGamer1Type.ValueChanged
        ' 0 shows VID Override and every other value VID Follow; the same value goes into the type
        ' bit when sending.
        If nudGamer1Type.Value = 0 Then
            lblGamer1Type.Text = "VID Override"
        Else
            lblGamer1Type.Text = "VID Follow"
        End If
    End Sub

    Private Sub nudGamer1LLscale_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGamer1LLscale.ValueChanged
        ' The control is capped at 3, so every value has a label. Code 3 means 0%.
        Select Case nudGamer1LLscale.Value
            Case 0
                lblGamer1LLScale.Text = "100% Scale"
            Case 1
                lblGamer1LLScale.Text = "80% Scale"
            Case 2
                lblGamer1LLScale.Text = "60% Scale"
            Case 3
                lblGamer1LLScale.Text = "0% Scale"
        End Select
    End Sub

    Private Sub nudGamer1Voltage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGamer1Voltage.ValueChanged
        ' Code 0 already means one step, so 459 gives 460 * 0.005 = 2.300V.
        lblGamer1Voltage.Text = Format((Convert.ToSingle(nudGamer1Voltage.Value + 1) * resolution), "0.000") & "V"
    End Sub

    ''' <summary>
    ''' Reads the four loop 1 controls at click time and sends them to loop 1's PMBus address.
    ''' </summary>
    Private Sub btnGamer1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGamer1.Click
        Dim status As Integer
        'i2c
        Dim PMBx As Byte = Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2 'Loop 1 address
        ' The high byte is "001", then mode (1 bit), type (1 bit), LL scale (2 bits) and bit 8 of
        ' the voltage code. Voltage 300 gives 0010xxx1 here and low byte 44.
        Dim highByte As Byte = Bin2Byte("001" & Int2Bin(nudGamer1Mode.Value, 1) & Int2Bin(nudGamer1Type.Value, 1) & Int2Bin(nudGamer1LLscale.Value, 2) & Int2Bin(Math.Floor(nudGamer1Voltage.Value / 256), 1))
        ' Mod 256 keeps the low eight bits of the code, because the ninth bit already went into
        ' the high byte, so 459 splits into 1 and 203.
        Dim lowByte As Byte = Bin2Byte(Int2Bin(nudGamer1Voltage.Value Mod 256, 8))

        ' Both writes go to command 210 at loop 1's address, with the high byte passed ahead of
        ' the low byte.
        status = pmbWriteWord(PMBx, 210, highByte, lowByte)
        ' The settings word is always followed by a 0,0 write to the same command, in this order.
        status = pmbWriteWord(PMBx, 210, 0, 0)
    End Sub

    ''' <summary>
    ''' Loop 2's mode label follows the loop 1 rule: 0 is Off and any other value is On.
    ''' </summary>
    Private Sub nudGamer2Mode_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGamer2Mode.ValueChanged
        If nudGamer2Mode.Value = 0 Then
            lblGamer2Mode.Text = "Off"
        Else
            lblGamer2Mode.Text = "On"
        End If
    End Sub

    Private Sub nudGamer2Type_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGamer2Type.ValueChanged
        If nudGamer2Type.Value = 0 Then
            lblGamer2Type.Text = "VID Override"
        Else
            lblGamer2Type.Text = "VID Follow"
        End If
    End Sub

    ''' <summary>
    ''' Same code-to-scale labels as loop 1, from 100% at code 0 down to 0% at code 3.
    ''' </summary>
    Private Sub nudGamer2LLscale_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGamer2LLscale.ValueChanged
        Select Case nudGamer2LLscale.Value
            Case 0
                lblGamer2LLScale.Text = "100% Scale"
            Case 1
                lblGamer2LLScale.Text = "80% Scale"
            Case 2
                lblGamer2LLScale.Text = "60% Scale"
            Case 3
                lblGamer2LLScale.Text = "0% Scale"
        End Select
    End Sub

    ''' <summary>
    ''' Same formula as loop 1, so code 299 shows 300 * 0.00625 = 1.875V in the SVI modes or 300 *
    ''' 0.005 = 1.500V otherwise.
    ''' </summary>
    Private Sub nudGamer2Voltage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGamer2Voltage.ValueChanged
        lblGamer2Voltage.Text = Format((Convert.ToSingle(nudGamer2Voltage.Value + 1) * resolution), "0.000") & "V"
    End Sub

    ''' <summary>
    ''' Mirrors the loop 1 button but takes loop 2's controls and the address from LoopNumber(1).
    ''' </summary>
    Private Sub btnGamer2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGamer2.Click
        Dim status As Integer
        'i2c
        Dim PMBx As Byte = Device(SelectedDeviceIndex).LoopNumber(1).PMBusAddress * 2 'Loop 2 address
        ' Same bit layout as loop 1, so voltage 459 sets the last high bit and leaves 203 for the
        ' low byte.
        Dim highByte As Byte = Bin2Byte("001" & Int2Bin(nudGamer2Mode.Value, 1) & Int2Bin(nudGamer2Type.Value, 1) & Int2Bin(nudGamer2LLscale.Value, 2) & Int2Bin(Math.Floor(nudGamer2Voltage.Value / 256), 1))
        Dim lowByte As Byte = Bin2Byte(Int2Bin(nudGamer2Voltage.Value Mod 256, 8))

        status = pmbWriteWord(PMBx, 210, highByte, lowByte)
        ' The trailing 0,0 write follows the settings word here, as it does for loop 1.
        status = pmbWriteWord(PMBx, 210, 0, 0)
    End Sub

    ''' <summary>
    ''' Writes the lock register before the limits, so the limit write comes after the lock is set
    ''' to 0.
    ''' </summary>
    Private Sub btnVoutMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoutMax.Click
        'Set Vmax_unlock to 0
        UpdateRegisterValue(ComancheRegisterList.Comanche.VMAX_LOCK, 0)
        ' The lock register is written before either limit.
        Dim status As Integer = i2cWriteRegister(ComancheRegisterList.Comanche.VMAX_LOCK.Address)

        ' Both loops' fields are staged before the single write below.
        UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_1_VMAX, nudLoop1Vmax.Value)
        UpdateRegisterValue(ComancheRegisterList.Comanche.LOOP_2_VMAX, nudLoop2Vmax.Value)

        status = i2cWriteRegister(ComancheRegisterList.Comanche.LOOP_1_VMAX.Address)
    End Sub

    Private Sub nudLoop1Vmax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1Vmax.ValueChanged
        ' These formulas must match the ones in the form's Load handler.
        If Device(SelectedDeviceIndex).AMDMode = "SVI1" Or Device(SelectedDeviceIndex).AMDMode = "SVI2" Then
            ' Code 8 gives 0.80625 + 0.9 = 1.706V in the SVI modes, or 0.645 + 0.96 = 1.605V
            ' otherwise.
            lblLoop1Vmax.Text = (0.80625 + 0.1125 * Convert.ToDouble(nudLoop1Vmax.Value)).ToString("0.000") & "V"
        Else
            lblLoop1Vmax.Text = (0.645 + 0.12 * Convert.ToDouble(nudLoop1Vmax.Value)).ToString("0.000") & "V"
        End If
    End Sub

    ''' <summary>
    ''' Checks the AMD mode on every change and uses the same two formulas as loop 1 and the Load
    ''' handler.
    ''' </summary>
    Private Sub nudLoop2Vmax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2Vmax.ValueChanged
        If Device(SelectedDeviceIndex).AMDMode = "SVI1" Or Device(SelectedDeviceIndex).AMDMode = "SVI2" Then
            lblLoop2Vmax.Text = (0.80625 + 0.1125 * Convert.ToDouble(nudLoop2Vmax.Value)).ToString("0.000") & "V"
        Else
            lblLoop2Vmax.Text = (0.645 + 0.12 * Convert.ToDouble(nudLoop2Vmax.Value)).ToString("0.000") & "V"
        End If
    End Sub
End Class
