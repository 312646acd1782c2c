''' <summary>
''' Edits the on/off configuration byte (command 2) of the selected device loop through two combo
''' boxes, one for the start mode and one for the stop mode. The field bitString is the shared
''' state: UpdateUC and the Read button fill it from a byte, and setComboBox turns it into combo
''' selections. The Write button goes the other way, having setBitString rebuild the string from the
''' combos before converting it to a byte. Values outside the declared patterns are matched only by
''' their fourth character or their first seven characters, if at all. CustomizeUC fills the help
''' box with bit descriptions for the current device family.
''' </summary>
Public Class C02UC


    ''' <summary>
    ''' Holds the last value read, loaded or built, as an eight-character string of "0" and "1". It
    ''' keeps that value until setBitString or a read replaces it, so a write with an unmatched
    ''' combo selection sends whatever is held here.
    ''' </summary>
    Dim bitString As String = "00000000"

    ''' <summary>
    ''' There are seven patterns, one per mode and stop pair, with no stop variant for
    ''' start-when-power-present. Each Hard pattern ends in "1" and its Soft twin in "0", and
    ''' setComboBox relies on that. All seven carry "1" as their seventh character.
    ''' </summary>
    Dim powerStart As String = "00000010"
    Dim operationOnlySoft As String = "00011010"
    Dim operationOnlyHard As String = "00011011"
    Dim enOnlySoft As String = "00010110"
    Dim enOnlyHard As String = "00010111"
    Dim enOpSoft As String = "00011110"
    Dim enOpHard As String = "00011111"

    ''' <summary>
    ''' These are compared with cboOnOffConfigSetting.SelectedIndex, so they must follow the order
    ''' of that box's items.
    ''' </summary>
    Dim startPowerOn As Integer = 0
    Dim opOnly As Integer = 1
    Dim enOnly As Integer = 2
    Dim enOp As Integer = 3

    ''' <summary>
    ''' Hard Stop is item 0 and Soft Stop item 1. Because UpdateUC re-adds Soft Stop at the end of
    ''' the list, index 1 holds only while Hard Stop is the sole other item.
    ''' </summary>
    Dim softStop As Integer = 1
    Dim hardStop As Integer = 0


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub cboOnOffConfigSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOnOffConfigSetting.SelectedIndexChanged

        ' Stop mode is selectable for every mode but start when power present, as setBitString
        ' needs it for them. When it has no selection yet it defaults to Hard Stop, so a later
        ' Write can pick a pattern.
        If ((cboOnOffConfigSetting.SelectedIndex = opOnly) Or (cboOnOffConfigSetting.SelectedIndex = enOnly) Or (cboOnOffConfigSetting.SelectedIndex = enOp)) Then
            cboStopMode.Enabled = True
            If (cboStopMode.SelectedIndex = -1) Then
                cboStopMode.SelectedIndex = hardStop
            End If
        Else
            ' Disabling leaves the old stop selection in place. This is harmless because
            ' setBitString ignores the stop mode for start when power present.
            cboStopMode.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Only the first byte of the array is used, so the array must hold at least one element. The
    ''' value is shown but not written to the device until Write is clicked.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            bitString = Byte2Bin(value(0))

            If Device(SelectedDeviceIndex).Family = "RockyR2" Then
                ' On RockyR2, loop 4 offers Hard Stop only, and every other loop gets Soft Stop
                ' back. For other families the list is left as it is.
                If SelectedLoopIndex = 4 And cboStopMode.Items.Contains("Soft Stop") = True Then
                    cboStopMode.Items.Remove("Soft Stop")
                ElseIf SelectedLoopIndex <> 4 And cboStopMode.Items.Contains("Soft Stop") = False Then
                    cboStopMode.Items.Add("Soft Stop")
                End If
            End If

            ' This must run after the item list is adjusted, so that a value asking for Soft Stop
            ' finds out whether the box offers it.
            setComboBox()

            ' Clears both status icons so that a result from an earlier read or write isn't shown
            ' against newly loaded data.
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set

    End Property
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim sa, reg As Byte
        Dim readValue As Byte
        ' Doubling shifts the 7-bit bus address left by one to form the address byte with the
        ' read/write bit at 0. For example, an address of 0x40 gives 0x80.
        sa = (Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress) * 2
        ' Command code 0x02 is the PMBus ON_OFF_CONFIG command that the help text describes.
        reg = 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        readValue = pmbReadByte(sa, reg)

        ' The read value is applied only when UsbError is 0 after the call. Otherwise bitString
        ' and both combos keep their previous state and only the failure icon changes.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            bitString = Byte2Bin(readValue)
            setComboBox()

        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim sa, reg, writeByte As Byte
        Dim status As Integer


        sa = (Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress) * 2
        reg = 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' This must run before Bin2Byte so that the byte reflects the current combos. For example,
        ' operation only with Soft Stop gives "00011010". If no case matches, such as when no stop
        ' mode is selected, the previous bitString is written unchanged.
        setBitString()
        writeByte = Bin2Byte(bitString)
        status = pmbWriteByte(sa, reg, writeByte)

        ' A status of 0 counts as success, and any other value shows the failure icon.
        If status = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub
    ''' <summary>
    ''' Maps the two selections to one pattern through nested Select blocks. For start when power
    ''' present, the stop mode is ignored. A selection that fits no case leaves bitString untouched.
    ''' </summary>
    Private Sub setBitString()
        Select Case cboOnOffConfigSetting.SelectedIndex
            Case startPowerOn
                bitString = powerStart
            Case opOnly
                Select Case cboStopMode.SelectedIndex
                    Case hardStop
                        bitString = operationOnlyHard
                    Case softStop
                        bitString = operationOnlySoft
                End Select
            Case enOnly
                Select Case cboStopMode.SelectedIndex
                    Case hardStop
                        bitString = enOnlyHard
                    Case softStop
                        bitString = enOnlySoft
                End Select
            Case enOp
                Select Case cboStopMode.SelectedIndex
                    Case hardStop
                        bitString = enOpHard
                    Case softStop
                        bitString = enOpSoft
                End Select
        End Select
    End Sub
    Private Sub setComboBox()
        ' Where the box offers Hard Stop only (the RockyR2 LDO), a soft stop value shows as hard stop
        ' with a warning, as C02MUC does, so the next write sends the hard stop code.
        If Not cboStopMode.Items.Contains("Soft Stop") And (bitString = enOpSoft Or bitString = enOnlySoft Or bitString = operationOnlySoft) Then
            MsgBox("The setting Soft Stop is not supported in the LDO. Please write a valid setting to the device.")
            ' Setting the last character to "1" turns each Soft pattern into its Hard twin. For
            ' example, enOpSoft "00011110" becomes enOpHard "00011111".
            bitString = bitString.Substring(0, 7) & "1"
        End If
        ' Only the enable patterns are handled here. Power start and operation only are matched by
        ' the two checks that follow.
        Select Case bitString
            Case enOpHard
                ' Changing this index raises the SelectedIndexChanged handler, which enables the
                ' stop box and may default it to Hard Stop. The next line then sets the stop mode
                ' explicitly.
                cboOnOffConfigSetting.SelectedIndex = enOp
                cboStopMode.SelectedIndex = hardStop
            Case enOpSoft
                cboOnOffConfigSetting.SelectedIndex = enOp
                cboStopMode.SelectedIndex = softStop
            Case enOnlyHard
                cboOnOffConfigSetting.SelectedIndex = enOnly
                cboStopMode.SelectedIndex = hardStop
            Case enOnlySoft
                cboOnOffConfigSetting.SelectedIndex = enOnly
                cboStopMode.SelectedIndex = softStop
        End Select

        ' The fourth character is "0" only in powerStart among the seven patterns, so any value
        ' with "0" there is shown as start when power present. This overrides whatever the Select
        ' above chose, and the handler then disables the stop box.
        If bitString.Substring(3, 1) = "0" Then
            cboOnOffConfigSetting.SelectedIndex = startPowerOn
        End If

        ' This matches both operationOnly patterns, which differ only in the last character, so
        ' the stop mode is taken from that character. A value that matches none of the checks
        ' leaves both combos as they were.
        If bitString.Substring(0, 7) = "0001101" Then
            cboOnOffConfigSetting.SelectedIndex = opOnly
            cboStopMode.SelectedIndex = If(bitString.Substring(7) = "1", hardStop, softStop)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the help box for the current device family. A family not listed below leaves the
    ''' box empty after the clear.
    ''' </summary>
    Public Sub CustomizeUC()
        txtHelp.Clear()

        Select Case Device(SelectedDeviceIndex).Family
            ' This variant notes that enable pin polarity is not supported but still lists both
            ' polarity values.
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Baxter", "Salem"
                AppendBoldText(txtHelp, "[7:5]")
                AppendRegularText(txtHelp, " - Reserved" + vbNewLine)

                AppendBoldText(txtHelp, "[4]")
                AppendRegularText(txtHelp, " - Sets the default to either operate any time power is present or for the on/off to be controlled by Enable pin and serial bus commands" + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Power conversion will start anytime PVin and Vcc are up without needing the Enable pin to be active and without being commanded to do so by the Operation command. " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Power conversion does not start until commanded by the Enable pin and OPERATION command (as programmed in bits [3:0])." + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[3]")
                AppendRegularText(txtHelp, " - Controls how the unit responds to commands received via the serial bus " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : The device ignores the on/off portion (bit[7]) of the OPERATION command from serial bus " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 To start, the device requires that that the on/off portion (bit[7]) of the OPERATION command is instructing the unit to run. Depending on bit [2], the device may also require the Enable pin to be asserted for the unit to start power conversion : " + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[2]")
                AppendRegularText(txtHelp, " - Controls how the unit responds to the Enable pin " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Device ignores the Enable pin (on/off controlled only the OPERATION command) " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Device requires the Enable pin to be asserted to start power conversion. Depending on bit [3], the OPERATION command may also be required to instruct the device to start before the output is energized. " + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[1]")
                AppendRegularText(txtHelp, " - Polarity of the Enable pin. Not supported in this device." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Active low (Pull pin low to start the unit). " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Active high (Pull high to start the unit) " + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[0]")
                AppendRegularText(txtHelp, " - Enable pin action when commanding the unit to turn off " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Use the programmed turn off delay TOFF_DELAY and fall time TOFF_FALL " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Turn off the output and stop transferring energy to the output as fast as possible. " + vbNewLine + vbNewLine)

            ' This variant lists only the active-high value for bit [1] and gives no note on
            ' whether the bit can be changed.
            Case "ManhattanSVID", "ManhattanSVIDR1"
                AppendBoldText(txtHelp, "[7:5]")
                AppendRegularText(txtHelp, " - Reserved" + vbNewLine)

                AppendBoldText(txtHelp, "[4]")
                AppendRegularText(txtHelp, " - Sets the default to either operate any time power is present or for the on/off to be controlled by Enable pin and serial bus commands" + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Power conversion will start anytime PVin and Vcc are up without needing the Enable pin to be active and without being commanded to do so by the Operation command. " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Power conversion does not start until commanded by the Enable pin and OPERATION command (as programmed in bits [3:0])." + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[3]")
                AppendRegularText(txtHelp, " - Controls how the unit responds to commands received via the serial bus " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : The device ignores the on/off portion (bit[7]) of the OPERATION command from serial bus " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 To start, the device requires that that the on/off portion (bit[7]) of the OPERATION command is instructing the unit to run. Depending on bit [2], the device may also require the Enable pin to be asserted for the unit to start power conversion : " + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[2]")
                AppendRegularText(txtHelp, " - Controls how the unit responds to the Enable pin " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Device ignores the Enable pin (on/off controlled only the OPERATION command) " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Device requires the Enable pin to be asserted to start power conversion. Depending on bit [3], the OPERATION command may also be required to instruct the device to start before the output is energized. " + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[1]")
                AppendRegularText(txtHelp, " - Polarity of the Enable pin." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Active high (Pull high to start the unit) " + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[0]")
                AppendRegularText(txtHelp, " - Enable pin action when commanding the unit to turn off " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Use the programmed turn off delay TOFF_DELAY and fall time TOFF_FALL " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Turn off the output and stop transferring energy to the output as fast as possible. " + vbNewLine + vbNewLine)

            ' This variant adds a bold note that bit [1] must stay 1.
            Case "Rocky", "RockyR2"
                AppendBoldText(txtHelp, "[7:5]")
                AppendRegularText(txtHelp, " - Reserved" + vbNewLine)

                AppendBoldText(txtHelp, "[4]")
                AppendRegularText(txtHelp, " - Sets the default to either operate any time power is present or for the on/off to be controlled by Enable pin and serial bus commands" + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Power conversion will start anytime PVin and Vcc are up without needing the Enable pin to be active and without being commanded to do so by the Operation command. " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Power conversion does not start until commanded by the Enable pin and OPERATION command (as programmed in bits [3:0])." + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[3]")
                AppendRegularText(txtHelp, " - Controls how the unit responds to commands received via the serial bus " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : The device ignores the on/off portion (bit[7]) of the OPERATION command from serial bus " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 To start, the device requires that that the on/off portion (bit[7]) of the OPERATION command is instructing the unit to run. Depending on bit [2], the device may also require the Enable pin to be asserted for the unit to start power conversion : " + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[2]")
                AppendRegularText(txtHelp, " - Controls how the unit responds to the Enable pin " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Device ignores the Enable pin (on/off controlled only the OPERATION command) " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Device requires the Enable pin to be asserted to start power conversion. Depending on bit [3], the OPERATION command may also be required to instruct the device to start before the output is energized. " + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[1]")
                AppendRegularText(txtHelp, " - Polarity of the Enable pin.  " + vbNewLine)
                AppendBoldText(txtHelp, "This bit can not be changed in Rocky. Must be set to 1." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Active low (Pull pin low to start the unit). " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Active high (Pull high to start the unit) " + vbNewLine + vbNewLine)

                AppendBoldText(txtHelp, "[0]")
                AppendRegularText(txtHelp, " - Enable pin action when commanding the unit to turn off " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "0 : Use the programmed turn off delay TOFF_DELAY and fall time TOFF_FALL " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "1 : Turn off the output and stop transferring energy to the output as fast as possible. " + vbNewLine + vbNewLine)

        End Select

        ' Set after filling, so the user can read and scroll the text but not edit it.
        txtHelp.ReadOnly = True
    End Sub
End Class
