Imports System.Reflection

' A configuration checker's verdict: AcadiaR1Checker lists each register of the device image that
' breaks a rule, with its word address and bits, its value and the value it suggests; Fix X writes
' the suggestion of each row marked X into the image.
Public Class CheckerTests

    <Fact>
    Public Sub AReservedI2cAddressIsListedAndFixXRepairsIt()
        NewAcadiaR1Image()
        UpdateWordRegisterValue(0, AcadiaR1.I2C_DEVICE_ADDR, &H28)
        Using f As New AcadiaR1Checker
            f.Show()
            f.btnCheck.PerformClick()
            Dim row As ListViewItem = RowOf(f.lvwChecker, "i2c_device_addr")
            Assert.NotNull(row)
            Assert.Equal("x20[14:8]", row.SubItems(2).Text)
            Assert.Equal("40", row.SubItems(3).Text)
            Assert.Equal("16", row.SubItems(4).Text)
            Assert.Null(RowOf(f.lvwChecker, "pmb_device_addr"))

            ' a click on the selected row marks it X
            row.Selected = True
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.lvwChecker, {EventArgs.Empty})
            Assert.Equal("X", row.SubItems(6).Text)
            f.btnFixX.PerformClick()
            Assert.Equal(&H10, GetWordRegisterValue(0, AcadiaR1.I2C_DEVICE_ADDR))
            f.btnCheck.PerformClick()
            Assert.Null(RowOf(f.lvwChecker, "i2c_device_addr"))
        End Using
    End Sub

    ' A range rule suggests the middle of its range; a value-or-range rule also accepts its value.
    <Fact>
    Public Sub RangeRulesListOnlyValuesOutsideAndSuggestTheMiddle()
        NewAcadiaR1Image()
        UpdateWordRegisterValue(0, AcadiaR1.LOOP_1_PHASE2_DELTA, 2)
        UpdateWordRegisterValue(0, AcadiaR1.LOOP_1_PHASE3_DELTA, 0)
        UpdateWordRegisterValue(0, AcadiaR1.LOOP_1_PHASE4_DELTA, 7)
        UpdateWordRegisterValue(0, AcadiaR1.L0_KP, 50)
        UpdateWordRegisterValue(0, AcadiaR1.L0_KI, 30)
        Using f As New AcadiaR1Checker
            f.Show()
            f.btnCheck.PerformClick()
            Assert.Equal("7", RowOf(f.lvwChecker, "loop_1_phase2_delta").SubItems(4).Text)
            Assert.Null(RowOf(f.lvwChecker, "loop_1_phase3_delta"))
            Assert.Null(RowOf(f.lvwChecker, "loop_1_phase4_delta"))
            Assert.Equal("34", RowOf(f.lvwChecker, "L0_kp").SubItems(4).Text)
            Assert.Null(RowOf(f.lvwChecker, "L0_ki"))
        End Using
    End Sub

    ' An AcadiaR1 device, selected, whose image keeps the settings the checker warns about in a
    ' message box as it wants them.
    Private Shared Sub NewAcadiaR1Image()
        Device.Clear()
        Device.Add(New DeviceClass("IR35212R1", False))
        TotalDevice = 1
        SelectedDeviceIndex = 0
        UpdateWordRegisterValue(0, AcadiaR1.I2C_DEVICE_ADDR, &H10)
        UpdateWordRegisterValue(0, AcadiaR1.PMB_DEVICE_ADDR, &H40)
        UpdateWordRegisterValue(0, AcadiaR1.AUTO_LOW_POWER_EN, 0)
        UpdateWordRegisterValue(0, AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
        UpdateWordRegisterValue(0, AcadiaR1.PWM_EN_ATS_LOOP_1, 0)
        UpdateWordRegisterValue(0, AcadiaR1.PWM_EN_ATS_LOOP_2, 0)
        UpdateWordRegisterValue(0, AcadiaR1.POR_SLEEP_MODE_EN, 0)
    End Sub

    Private Shared Function RowOf(list As ListView, registerName As String) As ListViewItem
        For Each item As ListViewItem In list.Items
            If item.SubItems(1).Text = registerName Then Return item
        Next
        Return Nothing
    End Function
End Class
