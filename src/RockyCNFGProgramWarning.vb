' Programs the selected device's CNFG section from a warning form. Clicking OK swaps the warning
' for a log and writes a command to the device's NVM_COMMAND register over PMBus. It then polls
' that register until a status bit reports completion, logs the outcome and brings Cancel back as
' Exit.
Imports System.Threading

Public Class RockyCNFGProgramWarning


    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim results As Boolean = False
        lblWarning.Visible = False
        txtLog.Visible = True
        btnOk.Visible = False
        btnCancel.Visible = False
        txtLog.AppendText("Start programming CNFG section..." & vbCrLf)

        ' This runs synchronously, so the buttons only return after programming ends, whatever the
        ' result.
        results = ProgramCnfg()
        btnCancel.Visible = True
        btnCancel.Text = "Exit"
        If results Then
            txtLog.AppendText("Please close this window.")
        Else
            txtLog.AppendText("Programming is failed due to the error indicated above. Please close this window, and go to Rocky Device Programmer under Utilities page to try the CNFG section programming again.")
        End If


    End Sub
    ''' <summary>
    ''' Returns True only when the device reports completion with the command-value bit clear. Any
    ''' transfer error, a set failure bit, or 31 polls without completion log a reason and return
    ''' False.
    ''' </summary>
    Private Function ProgramCnfg() As Boolean
        Dim i As Integer

        Dim result As Integer
        Dim writeByte As String = ""
        Dim readByteStr As String = ""

        'set crc[7:0] = 00
        Device(SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address + 1) = "00"
        Device(SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address) = "12"

        writeByte = "0012"
        'some changes are required from Slave side,  Prog_Mode command.
        'Slave should write Crc value "00" and command "12" to NVM_COMMAND.
        result = pmbWriteRegisterFast(Device(SelectedDeviceIndex).Family, Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address, writeByte)
        If result <> 0 Then
            txtLog.AppendText("    Error : check USB/i2c cconnection" & vbCrLf)
            Return False
        End If
        Thread.Sleep(10)
        i = 0
        Do
            result = pmbReadRegisterFast(Device(SelectedDeviceIndex).Family, Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress, RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)
            If result = 0 Then
                readByteStr = UtilityModule.Byte2Bin(UsbIOBuffer(2))
                ' While the first character of the status bits is not 1, the command counts as
                ' still running and polling continues.
                If readByteStr.Substring(0, 1) = "1" Then
                    If readByteStr.Substring(1, 1) = "0" Then  'CMD_VALUE bit
                        txtLog.AppendText("    programming succeeded" & vbCrLf)
                        Return True
                    Else
                        txtLog.AppendText("   Error : programming command failed " & vbCrLf)
                        Return False
                    End If
                End If
            Else
                txtLog.AppendText("    Error : check USB/i2c cconnection" & vbCrLf)
                Return False
            End If
            i += 1
        Loop While i <= 30
        txtLog.AppendText("   Error : programming failed due to timeout" & vbCrLf)
        Return False

    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


End Class
