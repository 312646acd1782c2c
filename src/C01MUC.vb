''' <summary>
''' Shows and edits a device's PMBus OPERATION byte through radio buttons, one per supported mode.
''' UpdateUC and btnRead_Click decode a byte from its binary string: the first two characters choose
''' off, Soft Off or on, and for on the next characters choose plain on or a margin mode.
''' btnWrite_Click maps the checked button back to a fixed byte. Both buttons address the loop
''' picked by the shared SelectedDeviceIndex and SelectedLoopIndex and show their outcome in picRead
''' and picWrite.
''' </summary>
Public Class C01MUC

    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal buffer As Byte())
            ' Only buffer(0) is decoded. A prefix of "11", or an unlisted margin pattern, matches
            ' no case and leaves the current selection unchanged.
            Select Case UtilityModule.Byte2Bin(buffer(0)).Substring(0, 2)
                Case "00"
                    radImmediateOff.Checked = True
                Case "01"
                    MsgBox("The setting Soft Off is not supported in Manhattan. Please write a valid setting to the device.")
                Case "10"
                    ' "00" in the next two characters means plain on. Otherwise four characters
                    ' (bits 5 to 2) are read, so &H94, 10010100 in binary, yields "0101" and
                    ' Margin Low Ignore Fault.
                    If UtilityModule.Byte2Bin(buffer(0)).Substring(2, 2) = "00" Then
                        radOn.Checked = True
                    Else
                        Select Case UtilityModule.Byte2Bin(buffer(0)).Substring(2, 4)
                            Case "0101"
                                radMarginLowIgnoreFault.Checked = True
                            Case "0110"
                                radMarginLowActOnFault.Checked = True
                            Case "1001"
                                radMarginHighIgnoreFault.Checked = True
                            Case "1010"
                                radMarginHighActOnFault.Checked = True
                        End Select
                    End If
            End Select
            ' Clearing both icons keeps an earlier read or write status from seeming to describe
            ' the pushed value.
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim cmdByte As Byte
        Dim cmdBuf As Byte
        ' The 7-bit PMBus address is doubled to shift it into the upper bits of the address byte
        ' with the read/write bit zero, so &H40 gives &H80.
        cmdByte = (Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2)
        ' The read sends command code 1, the PMBus OPERATION command. Success is judged by the
        ' shared UsbError, not by the returned byte.
        picRead.Image = Nothing
        picWrite.Image = Nothing
        'Send the command and read the return buffer
        cmdBuf = UsbCommandModule.pmbReadByte(cmdByte, 1)
        'check to see if the communication was successful
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            'update the user control to reflect the current setting of the device
            Select Case UtilityModule.Byte2Bin(cmdBuf).Substring(0, 2)
                Case "00"
                    radImmediateOff.Checked = True
                ' Soft Off has no button, so the previous selection stays checked after the
                ' message.
                Case "01"
                    MsgBox("The setting Soft Off is not supported in Manhattan. Please write a valid setting to the device.")
                Case "10"
                    If UtilityModule.Byte2Bin(cmdBuf).Substring(2, 2) = "00" Then
                        radOn.Checked = True
                    Else
                        Select Case UtilityModule.Byte2Bin(UsbIOBuffer(1)).Substring(2, 4)
                            Case "0101"
                                radMarginLowIgnoreFault.Checked = True
                            Case "0110"
                                radMarginLowActOnFault.Checked = True
                            Case "1001"
                                radMarginHighIgnoreFault.Checked = True
                            Case "1010"
                                radMarginHighActOnFault.Checked = True
                        End Select
                    End If
            End Select
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub


    ''' <summary>
    ''' The returned status, not UsbError, decides the icon here. If no button is checked, cmdData
    ''' keeps its default of zero, and Immediate Off is written.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim cmdByte As Byte
        Dim cmdData As Byte
        Dim cmdBuf As Integer
        cmdByte = (Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2)
        picRead.Image = Nothing
        picWrite.Image = Nothing
        'Form the data byte
        If radImmediateOff.Checked = True Then
            cmdData = &H0
        ElseIf radOn.Checked = True Then
            cmdData = &H80
        ElseIf radMarginLowIgnoreFault.Checked = True Then
            ' &H94 is 10 01 01 00 in binary: on, margin low, ignore fault, as in the help table.
            ' &H98 differs only in bits 3:2 (10), which selects act on fault.
            cmdData = &H94
        ElseIf radMarginLowActOnFault.Checked = True Then
            cmdData = &H98
        ElseIf radMarginHighIgnoreFault.Checked = True Then
            ' &HA4 and &HA8 set bits 5:4 to 10 for margin high, with bits 3:2 again 01 or 10.
            cmdData = &HA4
        ElseIf radMarginHighActOnFault.Checked = True Then
            cmdData = &HA8
        End If
        'send the command
        cmdBuf = pmbWriteByte(cmdByte, 1, cmdData)

        'check to see if the communication was successful
        If cmdBuf = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C01MUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub CustomizeUC()
        txtHelp.Clear()
        ' Help is written only for the Manhattan family, so any other family leaves txtHelp empty
        ' after Clear.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan"
                AppendRegularText(txtHelp, "[7:6] [5:4] [3:2] [1:0]" & vbCrLf)
                AppendRegularText(txtHelp, " 00    XX     XX    XX   Immediate Off" & vbCrLf)
                AppendRegularText(txtHelp, " 01    XX     XX    XX   Soft Off, Not Supported in Manhattan" & vbCrLf)
                AppendRegularText(txtHelp, " 10    00      XX    XX   On/Margin Off" & vbCrLf)
                AppendRegularText(txtHelp, " 10    01      01    XX   Margin Low IF" & vbCrLf)
                AppendRegularText(txtHelp, " 10    01      10    XX   Margin Low AOF" & vbCrLf)
                AppendRegularText(txtHelp, " 10    10      01    XX   Margin High IF" & vbCrLf)
                AppendRegularText(txtHelp, " 10    10      10    XX   Margin High AOF" & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "The OPERATION command, in conjunction with the Enable pin and as determined by the ON_OFF_CONFIG command, controls the operation of the device, turning it on or off, or setting the output voltage to the programmed MARGIN VOLTAGEs." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "The device stays in the commanded operating mode until a subsequent OPERATION command or change in the state of the Enable pin instructs the device to change to another mode. " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Bits [7:6] determine how the device responds when commanded to turn the output off via the OPERATION command. If bits [7:6] are 00b, then the device turns off immediately and ignores any programmed turn-off delay and fall time. If bits [7:6] are 01b, the device powers down according to the programmed turn-off delay and fall time." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Any value not shown in the table is invalid or unsupported data, and will cause a CML fault. Bits [1:0] are reserved.")
        End Select
        txtHelp.ReadOnly = True
    End Sub


End Class
