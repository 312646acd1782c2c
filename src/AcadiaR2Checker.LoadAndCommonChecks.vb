' Fills the checker list view on form load and runs the register checks shared by all modes. Each
' CheckerList entry becomes a row with its name, address and bit range, current and new values,
' and explanation. CheckCommonforAllModeR1 reads the selected device's address registers and calls
' CheckRegisterValue only for disallowed values; AUTO_LOW_POWER_EN is always passed.
Imports ElviNex.UsbCommandModule

Partial Public Class AcadiaR2Checker
    Inherits System.Windows.Forms.Form

  Private Sub ConfigurationChecker_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    Dim i As Integer

    Dim alternateColor() As Color = {Color.White, Color.LightGray}
    For i = 0 To TotalCheckerList - 1
      Dim listViewRegister As ListViewItem = lvwChecker.Items.Add((i + 1).ToString())
      listViewRegister.SubItems.Add(CheckerList(i).Register.Name)
      Dim hexaAddress = Hex(CheckerList(i).Register.Address)
      ' Offset counts down from bit 15 of the 16-bit word, so Offset 0 with Length 4 gives
      ' "[15:12]".
      Dim bitStart = (15 - CheckerList(i).Register.Offset).ToString()
      Dim bitEnd = (16 - CheckerList(i).Register.Offset - CheckerList(i).Register.Length).ToString()
      listViewRegister.SubItems.Add("x" & hexaAddress & "[" & bitStart & ":" & bitEnd & "]")
      listViewRegister.SubItems.Add(CheckerList(i).Value.ToString)
      listViewRegister.SubItems.Add(CheckerList(i).NewValue.ToString)
      listViewRegister.SubItems.Add(CheckerList(i).Explained)
      listViewRegister.SubItems.Add("")
      ' Even rows are white and odd rows light gray.
      listViewRegister.SubItems(0).BackColor = alternateColor(i Mod 2)
    Next
  End Sub

  Private Sub CheckCommonforAllModeR1()
    Dim value As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.I2C_DEVICE_ADDR)
    ' 0 to 8 covers 0x00 through 0x08, and 12, 40, 55 and 97 are 0x0C, 0x28, 0x37 and 0x61,
    ' matching the message.
    If value = &H0 Or (value > 0 And value < 9) Or value = 12 Or value = 40 Or value = 55 Or value = 97 Or (value >= 120 And value <= 127) Then
      CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.I2C_DEVICE_ADDR, 16, "Do not used the reserved address: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F).")
    End If

    If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.PMB_DEVICE_ADDR) = 0 Then
      CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.PMB_DEVICE_ADDR, 64, "Cannot be set to 0x00.")
    End If

    CheckRegisterValue(AcadiaR2RegisterList.AcadiaR2.AUTO_LOW_POWER_EN, 0, "Setting to 1 is not allowed.")

  End Sub

End Class
