''' <summary>
''' Lets the user read and write one PMBus word, the input-voltage-low warning threshold, for the
''' selected device and loop, and shows it in a spin box. CustomizeUC sets the spin box range, step
''' and help text by device family. The read handler and UpdateUC decode the word: the top 5 bits
''' are the exponent and the low 11 bits the mantissa. The write handler encodes the spin box value
''' with a fixed exponent chosen by the same family and loop rules. The picRead and picWrite icons
''' show the outcome of the last transfer, and any new action clears them.
''' </summary>
Public Class C58UC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &H58

#Region " Properties "

    ''Customize the user control depending on the selected architecture and device.
    Public Overridable Sub CustomizeUC()
        Dim stemp As String
        ' The help box is cleared first so repeated calls replace the text instead of adding to
        ' it; families that match no case leave the box empty and the spin box settings unchanged.
        txtHelp.Clear()
        stemp = Device(SelectedDeviceIndex).Family
        Select Case stemp
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky"
                nudVinUVWarnLimit.DecimalPlaces = 4
                ' 63.9375 is the largest 11-bit mantissa, 1023, times 2^-4 (0.0625).
                nudVinUVWarnLimit.Maximum = 63.9375
                nudVinUVWarnLimit.Increment = 0.0625
                AppendRegularText(txtHelp, "The VIN_UV_WARN_LIMIT command sets the threshold for the input voltage low warning. " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "This alarm is masked until the input exceeds the value set by the VIN_ON command and the unit has been enabled. This command has two data bytes formatted in the 11 Bit Linear Data format. Acadia supports only an exponent of -4." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "The range is 0 to 63.9375V and the resolution is 0.0625V.")
            Case "RockyR2"
                nudVinUVWarnLimit.DecimalPlaces = 4
                ' On RockyR2, loop indexes 4 and up use exponent -7, so 1023 × 0.0078125 =
                ' 7.9921875, shown as 7.9922; lower loops keep the -4 range. btnWrite_Click makes
                ' the same split and must stay in step with this.
                If SelectedLoopIndex < 4 Then
                    nudVinUVWarnLimit.Maximum = 63.9375
                    nudVinUVWarnLimit.Increment = 0.0625
                Else
                    nudVinUVWarnLimit.Maximum = 7.9922
                    nudVinUVWarnLimit.Increment = 0.0078125
                End If
                AppendRegularText(txtHelp, "The VIN_UV_WARN_LIMIT command sets the threshold for the input voltage low warning. " + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "This alarm is masked until the input exceeds the value set by the VIN_ON command and the unit has been enabled. This command has two data bytes formatted in the 11 Bit Linear Data format. Rocky supports only an exponent of -4." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "The range is 0 to 63.9375V and the resolution is 0.0625V.")
                AppendRegularText(txtHelp, "LDO has the range 0 - 7.9922V, with resolution 7.8125 mV.")
            Case "Baxter", "Salem"
                nudVinUVWarnLimit.DecimalPlaces = 3
                nudVinUVWarnLimit.Maximum = 63.9375
                nudVinUVWarnLimit.Increment = 0.0625
                AppendRegularText(txtHelp, "The VIN_UV_WARN_LIMIT command sets the threshold for the input voltage low warning" + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "This alarm is masked until the input exceeds the value set by the VIN_ON command and the unit has been enabled. This command has two data bytes formatted in the 11 Bit Linear Data format. Baxter supports only an exponent of -4." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "The range is 0 to 63.9375V and the resolution is 0.0625V. In response to the VIN_UV_WARN_LIMIT being exceeded, the device:" + vbNewLine + vbNewLine)
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The VIN_UV_WARN_LIMIT command sets the value of the input voltage that causes an input voltage low warning." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "This alarm is masked until the input exceeds the value set by the VIN_ON command and the unit has been enabled. This command has two data bytes formatted in the Linear Data format. Manhattan supports a resolution of 0.5V for this command, implying that the data word must have an exponent of -1." + vbNewLine + vbNewLine)
                AppendRegularText(txtHelp, "Thresholds from 0 V to 33 V are supported with 0.5V resolution. Any attempt to set an exponent other than -1 or to set a negative threshold will be rejected and result in an invalid data CML fault as follows:" + vbNewLine + vbNewLine)

                nudVinUVWarnLimit.DecimalPlaces = 1
                ' With exponent -1, the 33 V maximum encodes as mantissa 66.
                nudVinUVWarnLimit.Maximum = 33
                nudVinUVWarnLimit.Increment = 0.5
        End Select
        txtHelp.ReadOnly = True
    End Sub

#End Region

#Region "Ins & Outs"

    ''Send read command to the device
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        'Buffer space for return values
        Dim idata(1) As Byte
        Dim data As Byte
        ' The PMBus address is doubled, which shifts it left one bit before it is passed to the
        ' read.
        data = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        idata = pmbReadWord(data, CommandCode)

        ' The read's result is judged by UsbError, checked right after the call.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            '' For all devices high values correspond to high thresholds, regardless sign
            Dim sExp, SVal As String, iVout As Single
            ' The high byte comes first, so the string is 16 bits with the 5 exponent bits at the
            ' front.
            SVal = Byte2Bin(idata(1)) & Byte2Bin(idata(0))
            sExp = SVal.Substring(0, 5)
            SVal = SVal.Substring(5)
            iVout = Bin2Int(SVal, False) * (2 ^ Sbin2Sng(sExp))
            ' Decoded values above the spin box maximum are clamped before SetValue is called.
            If iVout > nudVinUVWarnLimit.Maximum Then
                iVout = nudVinUVWarnLimit.Maximum
            End If

            SetValue(nudVinUVWarnLimit, iVout)
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    ''Send write command to the device
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim data As Byte, Udata As Integer, sExp, iExp As Single, ByteL, ByteH As Byte
        data = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing
        ' The exponent must match the range CustomizeUC gave the spin box; families not listed
        ' there fall to -4.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                sExp = -1
            Case "RockyR2"
                If SelectedLoopIndex < 4 Then
                    sExp = -4
                Else
                    sExp = -7
                End If
            Case Else
                sExp = -4
        End Select
        ' Example: 12.5 V with exponent -4 gives 12.5 / 0.0625 = 200, which becomes the mantissa.
        iExp = Math.Round(nudVinUVWarnLimit.Value / (2 ^ sExp))
        ByteL = iExp Mod 256
        ' (32 + sExp) is the 5-bit two's-complement exponent, and × 8 moves it to the top of the
        ' byte. For -4 this is 28 × 8 = 224. iExp \ 256 adds the mantissa's top 3 bits, so 200
        ' gives ByteH 224 and ByteL 200.
        ByteH = (32 + sExp) * 8 + CByte(iExp \ 256)
        Udata = pmbWriteWord(data, CommandCode, ByteL, ByteH)
        ' A zero return from pmbWriteWord is shown as success.
        If Udata = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C58UC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''Update the screen with the parameters in the XML file
    Public WriteOnly Property UpdateUC() As Byte()
        Set(value As Byte())
            ' value holds the low byte at index 0 and the high byte at index 1, the same layout
            ' the read returns. The exponent field is decoded with Bin2Int's True argument and the
            ' mantissa with False.
            Dim iExp As Single, iVal As Single
            Dim ByteH As String = Byte2Bin(value(1))
            Dim ByteL As String = Byte2Bin(value(0))
            Dim SVal As String = ByteH & ByteL
            iVal = Bin2Int(SVal.Substring(5), False)
            iExp = Bin2Int(SVal.Substring(0, 5), True)
            Dim iVinUVWarnLimit As Single
            iVinUVWarnLimit = iVal * (2 ^ iExp)
            ' Values above the spin box maximum are clamped, as in the read.
            If iVinUVWarnLimit > nudVinUVWarnLimit.Maximum Then
                iVinUVWarnLimit = nudVinUVWarnLimit.Maximum
            End If
            SetValue(nudVinUVWarnLimit, iVinUVWarnLimit)
            ' Both status icons are cleared because the value came from a file, not from a
            ' transfer.
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

#End Region

#Region "Constructor"
    ''' <summary>
    ''' InitializeComponent has to run before any control is touched, including from CustomizeUC.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

    Private Sub nudVinUVWarnLimit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVinUVWarnLimit.LostFocus
        ' Controls(1) is the spin box's edit part. If the user empties the text and leaves the
        ' box, the value is set to 0 so the box is not left blank.
        If nudVinUVWarnLimit.Controls(1).Text = "" Then SetValue(nudVinUVWarnLimit, 0)
    End Sub
End Class
