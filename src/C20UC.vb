''' <summary>
''' Shows and edits PMBus command 20h (VOUT_MODE) for the selected device and loop, mapping five
''' linear-mode byte codes to one radio button each, from 18h for exponent -8 down to 14h for -12.
''' The read and write buttons reach the device through pmbReadByte and pmbWriteByte. They find the
''' address through the shared Device, SelectedDeviceIndex and SelectedLoopIndex, and show a tick or
''' cross image for the result. UpdateUC pushes a value in from outside without bus traffic.
''' CustomizeUC fits the help text and the visible exponent choices to the selected device's family.
''' </summary>
Public Class C20UC

    ''' <summary>
    ''' Only the first byte of the array is read, so it must hold at least one element. A byte
    ''' outside 14h–18h leaves the current radio selection as it was. Both status images are cleared
    ''' so that no earlier read or write result stays beside the new value.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Select Case value(0)
                Case &H18 : radMinus8.Checked = True
                Case &H17 : radMinus9.Checked = True
                Case &H16 : radMinus10.Checked = True
                Case &H15 : radMinus11.Checked = True
                Case &H14 : radMinus12.Checked = True
            End Select

            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        ' Doubling shifts the stored address left by one bit, so 40h becomes 80h. CByte throws an
        ' overflow exception if the stored address is above 127.
        Dim Address As Byte = CByte(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2)
        Dim Result As Byte

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Reads one byte from command code 20h. Success is judged afterwards by the shared
        ' UsbError value, not by the byte returned.
        Result = pmbReadByte(Address, &H20)
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            ' Uses the same mapping as UpdateUC. Any other returned code leaves the radios
            ' unchanged while the success image is still shown.
            Select Case Result
                Case &H18 : radMinus8.Checked = True
                Case &H17 : radMinus9.Checked = True
                Case &H16 : radMinus10.Checked = True
                Case &H15 : radMinus11.Checked = True
                Case &H14 : radMinus12.Checked = True
            End Select
        Else
            picRead.Image = My.Resources.Close
        End If

    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        Dim Address As Byte = CByte(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2)
        Dim WordToWrite As Byte
        Dim Result As Integer

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' The first checked button in the order -8, -9, -10, -11 decides the byte. If none of them
        ' is checked, the Else branch sends 14h (exponent -12), whether or not that button is
        ' visible.
        If radMinus8.Checked Then
            WordToWrite = &H18
        ElseIf radMinus9.Checked Then
            WordToWrite = &H17
        ElseIf radMinus10.Checked Then
            WordToWrite = &H16
        ElseIf radMinus11.Checked Then
            WordToWrite = &H15
        Else
            WordToWrite = &H14
        End If

        Result = pmbWriteByte(Address, &H20, WordToWrite)
        ' Unlike the read path, success here comes from the return value of pmbWriteByte, with
        ' zero taken as success.
        If Result = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If

    End Sub

    Private Sub C20UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' Clears and rebuilds the help box, then sets which exponent buttons are offered for the
    ''' selected family. Visible is changed only for the families listed below. Comanche and any
    ''' unlisted family keep whatever visibility the buttons already had.
    ''' </summary>
    Public Sub CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, "The VOUT_MODE command sets or reads which of the three formats (LINEAR, " &
                          "VID, DIRECT) the device uses for output voltage related data. " &
                          "The data byte for the VOUT_MODE command is one byte that consists of a three bit Mode and a five bit Parameter." & vbNewLine & vbNewLine)
        AppendRegularText(txtHelp, "The three bit Mode sets whether the device uses the Linear, VID or Direct modes for output voltage related commands. " &
                          "The five bit Parameter provides more information about the selected mode, such as which manufacturer’s VID codes are being used. " &
                          "Sending the VOUT_MODE command with the address set for writing sets the Mode and Parameter into the PMBus device, if it accepts changes to these values." & vbNewLine & vbNewLine)

        'set visible options depending on device type
        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter"
                AppendRegularText(txtHelp, "Baxter only supports a 16 Bit Linear format VOUT_MODE command " &
                                  "with an exponent of -8 (18h) or -9 (17h). " &
                                  "The default value upon startup is -9." & vbNewLine & vbNewLine)
                radMinus10.Visible = False
                radMinus11.Visible = False
                radMinus12.Visible = False
            Case "Comanche"
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                radMinus10.Visible = False
                radMinus11.Visible = False
            Case "Salem"
                AppendRegularText(txtHelp, "Salem only supports a 16 Bit Linear format VOUT_MODE command " &
                                  "with an exponent of -8 (18h) or -9 (17h). " &
                                  "The default value upon startup is -9." & vbNewLine & vbNewLine)
                radMinus10.Visible = False
                radMinus11.Visible = False
                radMinus12.Visible = False
            Case "Rocky", "RockyR2"
                AppendRegularText(txtHelp, "Rocky only supports a 16 Bit Linear format VOUT_MODE command " &
                                  "with an exponent of -8 (18h), -9 (17h) or -12 (14h). " &
                                  "The default value upon startup is -8." & vbNewLine & vbNewLine)
                ' -12 is explicitly made visible again here, so buttons hidden by an earlier
                ' Baxter or Salem customization come back. -10 and -11 stay hidden.
                radMinus10.Visible = False
                radMinus11.Visible = False
                radMinus12.Visible = True
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                AppendRegularText(txtHelp, "Acadia only supports a 16 Bit Linear format VOUT_MODE command " &
                                  "with an exponent of -8 (18h), -9 (17h) or -12 (14h). " &
                                  "The default value upon startup is -8." & vbNewLine & vbNewLine)
                radMinus10.Visible = False
                radMinus11.Visible = False
                radMinus12.Visible = True

        End Select

        AppendRegularText(txtHelp, "The setting of VOUT_MODE determines the mode and exponent of the following commands:" & vbNewLine)
        AppendRegularText(txtHelp, "   • VOUT_COMMAND" & vbNewLine)
        AppendRegularText(txtHelp, "   • VOUT_TRIM" & vbNewLine)
        AppendRegularText(txtHelp, "   • VOUT_MAX" & vbNewLine)
        AppendRegularText(txtHelp, "   • VOUT_MARGIN_HIGH" & vbNewLine)
        AppendRegularText(txtHelp, "   • VOUT_MARGIN_LOW" & vbNewLine)
        AppendRegularText(txtHelp, "   • VOUT_OV_WARN_LIMIT" & vbNewLine)
        AppendRegularText(txtHelp, "   • VOUT_UV_WARN_LIMIT" & vbNewLine)
        AppendRegularText(txtHelp, "   • READ_VOUT" & vbNewLine)
        AppendRegularText(txtHelp, "   • POWER_GOOD_ON" & vbNewLine)
        AppendRegularText(txtHelp, "   • POWER_GOOD_OFF" & vbNewLine)

        ' The help box is set read-only only after all text has been appended.
        txtHelp.ReadOnly = True
    End Sub


End Class
