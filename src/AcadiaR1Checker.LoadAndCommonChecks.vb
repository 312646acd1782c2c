' Fills the checker list view when the form loads, and holds the checks shared by every R1 mode.
' The load handler builds one row per CheckerList entry, showing the register name, the hex
' address with its bit range, the old and new values, and the explanation. CheckCommonforAllModeR1
' reads two address registers through UsbCommandModule for SelectedDeviceIndex. It passes any
' flagged register to CheckRegisterValue.
Imports System.Math
Imports IR_PIDComm

Partial Public Class AcadiaR1Checker
    Inherits System.Windows.Forms.Form

    Private Sub ConfigurationChecker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim item As ListViewItem
        Dim iHex, iOffset_a, iOffset_b As String
        Dim LVColors As Color() = New Color() {Color.White, Color.LightGray}

        For i = 0 To TotalCheckerList - 1
            item = lvwChecker.Items.Add((i + 1).ToString())
            item.SubItems.Add(CheckerList(i).Register.Name)

            iHex = Hex(CheckerList(i).Register.Address)
            ' Bits are shown high to low, starting at 15 minus the offset; for example, offset 2
            ' and length 3 give 13 and 11, so the column reads "[13:11]".
            iOffset_a = (15 - CheckerList(i).Register.Offset).ToString
            iOffset_b = (16 - CheckerList(i).Register.Offset - CheckerList(i).Register.Length).ToString
            item.SubItems.Add("x" + iHex + "[" + iOffset_a + ":" + iOffset_b + "]")

            item.SubItems.Add(CheckerList(i).Value.ToString) 'Old
            item.SubItems.Add(CheckerList(i).NewValue.ToString)
            item.SubItems.Add(CheckerList(i).Explained)
            item.SubItems.Add("")

            ' Only the first cell is shaded, alternating white and light gray by row parity.
            item.SubItems(0).BackColor = LVColors(i Mod 2)
        Next

    End Sub

    Private Sub CheckCommonforAllModeR1()
        Dim sio_i2c_addr As Integer
        sio_i2c_addr = UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.I2C_DEVICE_ADDR)
        ' These decimal tests match the hex values in the message: 8 is 0x08, 12 is 0x0c, 40 is
        ' 0x28, 55 is 0x37 and 97 is 0x61.
        If sio_i2c_addr = 0 Or _
            (sio_i2c_addr > 0 And sio_i2c_addr < 9) Or _
            sio_i2c_addr = 12 Or _
            sio_i2c_addr = 40 Or _
            sio_i2c_addr = 55 Or _
            sio_i2c_addr = 97 Or _
            (sio_i2c_addr >= 120 And sio_i2c_addr <= 127) Then

            CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.I2C_DEVICE_ADDR, &H10, "Do not used the reserved address: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F).")
        End If

        Dim pmb_i2c_addr As Integer
        pmb_i2c_addr = UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PMB_DEVICE_ADDR)
        If pmb_i2c_addr = 0 Then
            CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.PMB_DEVICE_ADDR, &H40, "Cannot be set to 0x00.")
        End If

        ' Runs every time, unlike the two address checks above, which depend on the values read.
        CheckRegisterValue(AcadiaR1RegisterList.AcadiaR1.AUTO_LOW_POWER_EN, &H0, "Setting to 1 is not allowed.")
    End Sub

End Class
