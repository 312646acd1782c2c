' Copies a standard configuration table into the register map labels and the selected device's
' buffer. When both AutoWrite and OnlineMode are on, it then writes the registers to the device
' over I2C and shows the resulting sync state on the status strip.
Partial Public Class SalemRegisterMapUC
    Inherits System.Windows.Forms.UserControl


#Region " VARIABLES / STRUCTURES "
#Region "Classes, Structures"

#End Region
#Region "Enumerations"
#End Region
#Region "Constants, Arrays and Variables"

#End Region
#End Region

    Private Sub LoadStandardConfigFile()

        Dim iSwapCount As Integer
        Dim value As String
        Dim regIndex As Integer

        ' Length counts every element, so dividing by the three columns gives the row count; 30
        ' elements give rows 0 to 9.
        iSwapCount = standardFile.Length / 3 - 1

        For i As Integer = 0 To iSwapCount
            ' Column 0 holds the register number as hex text, so "1A" becomes &H1A, which is 26.
            regIndex = "&H" & standardFile(i, 0)
            value = standardFile(i, 1)

            If lblRegisterMap(regIndex).Text <> value And regIndex >= SalemRegisterList.Salem.MtpUserStart And regIndex <= SalemRegisterList.Salem.MtpMfrEnd Then lblRegisterMap(regIndex).BackColor = Color.YellowGreen 'Change color to green only if this is an mtp register and it hasn't been written yet.
            lblRegisterMap(regIndex).Text = value
            Device(SelectedDeviceIndex).Buffer(regIndex) = value
        Next

        ' If either flag is off, the device is marked out of sync.
        If AutoWrite And OnlineMode Then
            ' The orange background marks a write in progress. If it is already orange, the whole
            ' write is skipped and InSync is left as it was.
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Wait..."

                If Device(SelectedDeviceIndex).i2cOK = 2 Then 'Only do this if we are in sync
                    'Write to the device
                    Select Case (i2cWriteBlockRegister(0, 256))
                        ' A return of 0 means the block write succeeded. A return of -1 points to
                        ' the USB connection, and any other value points to device power or the
                        ' I2C bus.
                        Case 0
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                            Device(SelectedDeviceIndex).InSync = True
                        Case -1
                            tssMessage.Text = "Check USB cable connections"
                            tssMessage.ForeColor = Color.Red
                            Device(SelectedDeviceIndex).InSync = False
                        Case Else
                            tssMessage.Text = "Check device Vcc and i2c"
                            tssMessage.ForeColor = Color.Red
                            Device(SelectedDeviceIndex).InSync = False
                    End Select
                Else
                    Device(SelectedDeviceIndex).InSync = False
                End If

                AddRegTreeNode()
                tssMessage.BackColor = Color.White

            End If
        Else
            Device(SelectedDeviceIndex).InSync = False
        End If

        If Device(SelectedDeviceIndex).InSync Then
            tssSync.BackColor = Color.YellowGreen
            tssSync.Text = "In Sync"
        Else
            tssSync.BackColor = Color.Yellow
            tssSync.Text = "Off Sync"
        End If

    End Sub
End Class
