' Shows the duty cycle of the selected loop's power converter, read with PMBus command 0x94, as a
' percentage with two decimals. UpdateUC takes bytes read elsewhere. btnRead_Click reads them
' itself and sets picRead to Ok or Close. Both paths decode only the low byte. The Load handler is
' empty, so help text appears only once CustomizeUC is called, and that text depends on the device
' family.
Imports ElviNex.UsbCommandModule

Public Class C94UC
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value() As Byte)
            ' Only the low byte is used: dividing by 400, then the % format's multiply by 100,
            ' gives 0.25% per count, so a byte of 200 shows as 50.00%.
            lblVout.Text = Format(value(0) / 400.0F, "#0.00%")
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim readBackData(1) As Byte
        Dim m_bt_PMBusAddress As Byte
        m_bt_PMBusAddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        readBackData = pmbReadWord(m_bt_PMBusAddress, &H94)
        If UsbError Then                                       'check usb once completed
            GoTo return1                                    'return error
        End If

        picRead.Image = My.Resources.Ok
        lblVout.Text = Format(readBackData(0) / 400.0F, "#0.00%")

        ' Leaves before the error block so a good read keeps the Ok icon.
        Exit Sub
        'error code block
return1:
        picRead.Image = My.Resources.Close
    End Sub

    Public Sub CustomizeUC()
        Dim tmpFamily As String
        txtHelp.Clear()
        tmpFamily = Device(SelectedDeviceIndex).Family
        ' A family not listed here leaves the help box empty, though it is still made read-only.
        Select Case tmpFamily
            Case "Baxter", "Salem"
                AppendRegularText(txtHelp, "The READ_DUTY_CYCLE command returns the duty cycle of the PMBus device’s main power converter in percent. The two data bytes are formatted in the DIRECT mode. This is the only use of DIRECT mode in this device. DIRECT format data is a two byte, two’s complement binary integer. ")
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                AppendRegularText(txtHelp, "READ_DUTY_CYCLE is a DIRECT mode Read Word command that returns the Duty Cycle of the currently selected loop. The value is decoded as such: DC=((y*〖10〗^(-r))/m)-b" + vbCrLf + vbCrLf)
                AppendRegularText(txtHelp, "Where y = returned value from READ_DUTY_CYCLE command. Or put another way, the result returned in the lower byte multiplied by 0.25% is the Duty Cycle.")
        End Select

        txtHelp.ReadOnly = True
    End Sub

    Private Sub C94UC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
