Public Class MeldaraIBMPVID

    '***********************
    '* Low VID Change
    '***********************
    Private Sub nudPvidLow_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudPvidLow.ValueChanged

        ' Check to see if low VID reached against high VID, do not allow it to go further.
        ' This will automatically increase the high VID.
        If (nudPvidLow.Value = nudPvidHigh.Value) And (nudPvidLow.Value <> 0) Then
            ' Low code must stay above high code, so reaching it pushes high down by one.
            UtilityModule.SetValue(nudPvidHigh, CSng(nudPvidLow.Value - 1))
        End If

        ' Check to see if we reached min/max.
        If (nudPvidLow.Value < 2) Or (nudPvidLow.Value > 208) Then
            lblPvidLowVoltage.Text = "Off"
        Else
            ' Codes 2 to 208 map as (258 - code) * 0.00625 V, so the default low code 98 shows
            ' 1.000 V and high code 66 shows 1.200 V.
            lblPvidLowVoltage.Text = Format(CDbl(258 - nudPvidLow.Value) * 0.00625, "0.000") & " V"
        End If

        lblPvidLowHex.Text = "0x" & Hex(nudPvidLow.Value).PadLeft(2, "0"c)

    End Sub

    '***********************
    '* High VID Change
    '***********************
    Private Sub nudPvidHigh_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudPvidHigh.ValueChanged

        ' Check to see if high VID reached against low VID, do not allow it to go further.
        ' This will automatically increase the low VID.
        If (nudPvidHigh.Value = nudPvidLow.Value) And (nudPvidLow.Value <> 255) Then
            UtilityModule.SetValue(nudPvidLow, CSng(nudPvidHigh.Value + 1))
        End If

        ' Check to see if we reached min/max.
        If (nudPvidHigh.Value < 2) Or (nudPvidHigh.Value > 208) Then
            lblPvidHighVoltage.Text = "Off"
        Else
            lblPvidHighVoltage.Text = Format(CDbl(258 - nudPvidHigh.Value) * 0.00625, "0.000") & " V"
        End If

        lblPvidHighHex.Text = "0x" & Hex(nudPvidHigh.Value).PadLeft(2, "0"c)

    End Sub


    Private Sub btnPvidOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPvidOn.Click
        Dim FrequencyvalueTable() As Integer = {0, 0, 0, 25535, 45535, 55535, 61535, 63535, 64535}

        UsbIOBuffer(0) = &H6
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H1A

        ' All frequency entries send mode 3, with the rate carried in bytes 6 and 7.
        If (cboDvidFrequency.SelectedIndex > 3) Then
            UsbIOBuffer(3) = 3
        Else
            UsbIOBuffer(3) = CByte(cboDvidFrequency.SelectedIndex)
        End If

        UsbIOBuffer(4) = CByte(nudPvidLow.Value)
        UsbIOBuffer(5) = CByte(nudPvidHigh.Value)

        ' The rate value goes out low byte first, so 25535 sends 0xBF then 0x63.
        UsbIOBuffer(6) = CByte(FrequencyvalueTable(cboDvidFrequency.SelectedIndex) Mod 256)
        UsbIOBuffer(7) = CByte(FrequencyvalueTable(cboDvidFrequency.SelectedIndex) \ 256)

        UsbTxRequest(8, 0, 5)


    End Sub

    Private Sub MeldaraIBMPVID_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Selecting an entry here keeps SelectedIndex from being -1, which would break the table
        ' lookup on send.
        cboDvidFrequency.SelectedIndex = 0

    End Sub
End Class
