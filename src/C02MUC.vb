''' <summary>
''' Reads, edits and writes the single byte at PMBus command code 0x02 of the selected device loop,
''' shown as an on/off setting combo and a stop mode combo. The byte is held in bitString as eight
''' binary digits. setComboBox turns it into combo selections after a read or an UpdateUC push, and
''' setBitString turns the selections back into digits before btnWrite_Click converts and sends
''' them. Setting the on/off combo's index fires its SelectedIndexChanged handler, which enables or
''' disables the stop mode combo. CustomizeUC fills the help box for the device family.
''' </summary>
Public Class C02MUC

    ''' <summary>
    ''' Digits run most significant bit first, so character 3 is bit 4, which the Substring checks
    ''' in setComboBox rely on.
    ''' </summary>
    Dim bitString As String = "00000000"
    ''' <summary>
    ''' Every pattern keeps bit 1 set. Bit 4 clear means start when power is present. The others set
    ''' bit 4 plus bit 3 (OPERATION command), bit 2 (Enable pin) or both, and bit 0 picks hard stop
    ''' (1) or soft stop (0).
    ''' </summary>
    Dim powerStart As String = "00000010"
    Dim operationOnlySoft As String = "00011010"
    Dim operationOnlyHard As String = "00011011"
    Dim enOnlySoft As String = "00010110"
    Dim enOnlyHard As String = "00010111"
    Dim enOpSoft As String = "00011110"
    Dim enOpHard As String = "00011111"
    ''' <summary>
    ''' These values equal the item indices of cboOnOffConfigSetting, and both conversion methods
    ''' compare and assign SelectedIndex with them directly.
    ''' </summary>
    Dim startPowerOn As Integer = 0
    Dim opOnly As Integer = 1
    Dim enOnly As Integer = 2
    Dim enOp As Integer = 3
    Dim softStop As Integer = 1
    Dim hardStop As Integer = 0

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub cboOnOffConfigSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOnOffConfigSetting.SelectedIndexChanged
        ' Every setting but start when power present enables the stop mode box, as setBitString
        ' needs it for them. The box has one item, so index 0 is hard stop.
        If cboOnOffConfigSetting.SelectedIndex = 1 Or cboOnOffConfigSetting.SelectedIndex = 2 Or cboOnOffConfigSetting.SelectedIndex = 3 Then
            cboStopMode.Enabled = True

            ' Picking hard stop when nothing is chosen keeps setBitString from finding no stop
            ' mode match for the Enable pin settings.
            If cboStopMode.SelectedIndex = -1 Then
                cboStopMode.SelectedIndex = 0
            End If
        Else
            cboStopMode.Enabled = False
        End If
    End Sub

    Public WriteOnly Property UpdateUC() As Byte()

        Set(value As Byte())
            ' Only the first byte of the array is used, so it must hold at least one. The status
            ' icons are cleared because the shown value did not come from a button read or write.
            Me.bitString = Byte2Bin(value(0))
            setComboBox()
            Me.picRead.Image = Nothing
            Me.picWrite.Image = Nothing

        End Set

    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ' Doubling shifts the loop's PMBus address left one bit, and the product must fit in a
        ' Byte.
        Dim deviceAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim tempByte As Byte
        picRead.Image = Nothing
        picWrite.Image = Nothing
        ' Success is judged by UsbError after the call, not by the returned byte. On failure,
        ' bitString and the combos keep their previous contents.
        tempByte = PmbReadByte(deviceAddress, &H2)
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            bitString = Byte2Bin(tempByte)
            setComboBox()
        Else

            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim deviceAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim bitStringInHex As Byte
        Dim usbCommandResult As Integer
        picRead.Image = Nothing
        picWrite.Image = Nothing
        ' The current combo selections are turned into bitString first, so the byte sent comes
        ' from the boxes rather than from the last read.
        setBitString()
        bitStringInHex = Bin2Byte(Me.bitString)
        usbCommandResult = PmbWriteByte(deviceAddress, &H2, bitStringInHex)

        ' A zero result counts as success. Only the icon reports it, and nothing is read back to
        ' confirm.
        If usbCommandResult = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub
    ''' <summary>
    ''' If no stop mode is selected (index -1) for an Enable pin setting, no inner case matches and
    ''' bitString keeps its last read or written value. Operation only then uses hard stop.
    ''' </summary>
    Private Sub setBitString()
        ' With no setting chosen (index -1), no case matches and bitString is left unchanged.
        Select Case cboOnOffConfigSetting.SelectedIndex
            Case startPowerOn
                Me.bitString = Me.powerStart
            Case opOnly
                Select Case cboStopMode.SelectedIndex
                    Case hardStop
                        Me.bitString = Me.operationOnlyHard
                    Case softStop
                        Me.bitString = Me.operationOnlySoft
                    Case Else
                        Me.bitString = Me.operationOnlyHard
                End Select
            Case enOnly
                Select Case cboStopMode.SelectedIndex
                    Case hardStop
                        Me.bitString = Me.enOnlyHard
                    Case softStop
                        Me.bitString = Me.enOnlySoft
                End Select
            Case enOp
                Select Case cboStopMode.SelectedIndex
                    Case hardStop
                        Me.bitString = Me.enOpHard
                    Case softStop
                        Me.bitString = Me.enOpSoft
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' The exact Enable pin matches run first, then two separate Ifs run for every string. Soft
    ''' stop patterns still put hard stop in the box after a warning, so a later write sends the
    ''' hard stop value, e.g. 0x1E read becomes 0x1F written.
    ''' </summary>
    Private Sub setComboBox()
        Select Case Me.bitString
            Case Me.enOpHard
                ' Assigning the setting index first lets its change handler enable the stop mode
                ' box before the stop mode index is set.
                cboOnOffConfigSetting.SelectedIndex = enOp
                cboStopMode.SelectedIndex = hardStop
            Case Me.enOpSoft
                cboOnOffConfigSetting.SelectedIndex = enOp
                MsgBox("The setting Soft Stop is not supported in Manhattan. Please write a valid setting to the device.")
                cboStopMode.SelectedIndex = hardStop
            Case Me.enOnlyHard
                cboOnOffConfigSetting.SelectedIndex = enOnly
                cboStopMode.SelectedIndex = hardStop
            Case Me.enOnlySoft
                cboOnOffConfigSetting.SelectedIndex = enOnly
                MsgBox("The setting Soft Stop is not supported in Manhattan. Please write a valid setting to the device.")
                cboStopMode.SelectedIndex = hardStop

        End Select
        ' When bit 4 is clear, the setting is start when power present whatever the other bits
        ' hold, e.g. 0x02 ("00000010") or 0x06. The change handler then disables the stop mode
        ' box.
        If Me.bitString.Substring(3, 1) = "0" Then
            cboOnOffConfigSetting.SelectedIndex = startPowerOn
        End If
        ' Both 0x1A ("00011010") and 0x1B ("00011011") map to operation only; a soft stop is
        ' warned of as above. A string that matches nothing here leaves the boxes as they were.
        If Me.bitString.Substring(0, 7) = "0001101" Then
            ' The stop mode box is not set here. The change handler picks hard stop only if the
            ' box had no selection, so an earlier choice stays.
            cboOnOffConfigSetting.SelectedIndex = opOnly
            If Me.bitString = Me.operationOnlySoft Then MsgBox("The setting Soft Stop is not supported in Manhattan. Please write a valid setting to the device.")
        End If
    End Sub

    Public Sub CustomizeUC()
        txtHelp.Clear()

        ' Only the "Manhattan" family gets help text. For any other family the box stays empty
        ' after Clear, and it is made read-only either way.
        Select Case Device(SelectedDeviceIndex).Family

            Case "Manhattan"
                AppendBoldText(txtHelp, "[7:5]")
                AppendRegularText(txtHelp, " - Reserved" & vbCrLf)
                AppendBoldText(txtHelp, "[4]")
                AppendRegularText(txtHelp, " - Sets the default to either operate any time power is present or for the on/off to be controlled by Enable pin and serial bus commands" & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "0 : Power conversion will start anytime PVin and Vcc are up without needing the Enable pin to be active and without being commanded to do so by the Operation command. " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "1 : Power conversion does not start until commanded by the Enable pin and OPERATION command (as programmed in bits [3:0])." & vbCrLf & vbCrLf)
                AppendBoldText(txtHelp, "[3]")
                AppendRegularText(txtHelp, " - Controls how the unit responds to commands received via the serial bus " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "0 : The device ignores the on/off portion (bit[7]) of the OPERATION command from serial bus " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "1 To start, the device requires that that the on/off portion (bit[7]) of the OPERATION command is instructing the unit to run. Depending on bit [2], the device may also require the Enable pin to be asserted for the unit to start power conversion : " & vbCrLf & vbCrLf)
                AppendBoldText(txtHelp, "[2]")
                AppendRegularText(txtHelp, " - Controls how the unit responds to the Enable pin " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "0 : Device ignores the Enable pin (on/off controlled only the OPERATION command) " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "1 : Device requires the Enable pin to be asserted to start power conversion. Depending on bit [3], the OPERATION command may also be required to instruct the device to start before the output is energized. " & vbCrLf & vbCrLf)
                AppendBoldText(txtHelp, "[1]")
                AppendRegularText(txtHelp, " - Polarity of the Enable pin." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "1 : Active high (Pull high to start the unit) " & vbCrLf & vbCrLf)
                AppendBoldText(txtHelp, "[0]")
                AppendRegularText(txtHelp, " - Enable pin action when commanding the unit to turn off " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "0 : Not supported in Manhattan " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "1 : Turn off the output and stop transferring energy to the output as fast as possible. " & vbCrLf & vbCrLf)

        End Select

        txtHelp.ReadOnly = True
    End Sub
End Class
