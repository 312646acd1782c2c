Imports System.Threading

Imports System.Drawing.Color
Imports System.Windows.Forms

Public Class M2Programmer
    'NVM write
    Private Sub btnWriteNVM_Click(sender As Object, e As EventArgs) Handles btnWriteNVM.Click
        Dim returnValue As Integer

        If (radPopulatedCheck0.Checked = True) Then
            UpdateRegisterValue(M2.POPULATED_CHECK_NON_NVM, 0)        'populated check is 0 
        Else
            UpdateRegisterValue(M2.POPULATED_CHECK_NON_NVM, 1)          'populated check is enabled
        End If
        ' The populated check is written first, so it is set before the NVM programming steps.
        returnValue = i2cWriteRegister(M2.POPULATED_CHECK_NON_NVM.Address)

        'address lock = 0
        tssMessage.Text = "Programming..."
        tssMessage.BackColor = Orange
        ' Address lock is cleared and the memory clock enabled before the NVM_I and NVM_W writes
        ' below, which are sent only while every write before them succeeded.
        UpdateRegisterValue(M2.ADDRESS_LOCK, 0)
        returnValue = returnValue Or i2cWriteRegister(M2.ADDRESS_LOCK.Address)

        UpdateRegisterValue(M2.NVM_CLOCK_EN, 1)
        returnValue = returnValue Or i2cWriteRegister(M2.NVM_CLOCK_EN.Address)
        'NVM Programming
        Device(SelectedDeviceIndex).Buffer(M2.NVM_I.Address) = "01"

        If returnValue = 0 Then returnValue = i2cWriteRegister(M2.NVM_I.Address)
        ' Each programming write waits one second on the UI thread, so the window does not respond
        ' meanwhile.
        System.Threading.Thread.Sleep(1000)
        Device(SelectedDeviceIndex).Buffer(M2.NVM_W.Address) = "20"

        If returnValue = 0 Then returnValue = i2cWriteRegister(M2.NVM_W.Address)
        System.Threading.Thread.Sleep(1000)
        tssMessage.BackColor = White
        If returnValue = 0 Then
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Black
        Else
            tssMessage.Text = "Check device 3.3V and i2c connections"
            tssMessage.ForeColor = Red
        End If
    End Sub

End Class
