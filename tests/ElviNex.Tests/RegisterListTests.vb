' The register lists of the word-addressed families: a field sets the same bits of a device image
' as the designer-table row of its name, read the way the register map reads a row.
Public Class RegisterListTests

    <Fact>
    Public Sub FieldsOfEachFamilyMatchTheirDesignerRows()
        AssertLikeDesignerRow(AcadiaR1RegDesigner, 3072, AcadiaR1.GLOBAL_FAULT_EN, AcadiaR1.LOOP_1_PHASE2_DELTA, AcadiaR1.L1_RELATIVE_OVP_THRESH, AcadiaR1.L1_KPOLE2)
        AssertLikeDesignerRow(AcadiaR2RegDesigner, 3072, AcadiaR2.LOOP_1_PHASE_ACTIVE_MAX, AcadiaR2.READ_PROTECT_MODE, AcadiaR2.L1_KPOLE1, AcadiaR2.L1_DVID_ALERT_MODE)
        AssertLikeDesignerRow(AcadieR0RegDesigner, 3072, AcadieR0.ISNS_USER_GAIN_PHASE_3, AcadieR0.IIN_GAIN_ADJ, AcadieR0.L1_SVID_ALERT_IN_DECAY, AcadieR0.L1_LOADLINE_BW)
        AssertLikeDesignerRow(RockyR2Registers, 6144, RockyR2.VCPU_HIGH_RELEASE_EN, RockyR2.I2C_ADD_DOUT_HOLD, RockyR2.L1_KPOLE1, RockyR2.L1_BCC_WIDTH)
    End Sub

    ' Sets every bit of each field once through the list and once through the row (scope "Loop n"
    ' for an "Ln_" field), in two blank images, with UpdateWordRegisterValue; the images must agree.
    Private Shared Sub AssertLikeDesignerRow(table(,) As String, imageSize As Integer, ParamArray fields() As stRegisterList)
        For Each field As stRegisterList In fields
            Dim scope As String = "Common", name As String = field.Name
            If name Like "L#_*" Then
                scope = "Loop" & name.Substring(1, 1)
                name = name.Substring(3)
            End If
            Dim row As Integer = -1
            For r As Integer = 0 To table.GetUpperBound(0)
                If table(r, 0) = scope AndAlso String.Equals(table(r, 3), name, StringComparison.OrdinalIgnoreCase) Then row = r
            Next
            Assert.True(row >= 0, field.Name & " has no designer row")
            Dim fromRow As New stRegisterList(table(row, 3), CInt(table(row, 4)), CInt(table(row, 5)), CInt(table(row, 6)))
            Dim viaList(imageSize - 1), viaRow(imageSize - 1) As String
            For i As Integer = 0 To imageSize - 1
                viaList(i) = "00"
                viaRow(i) = "00"
            Next
            UpdateWordRegisterValue(viaList, field, CInt(2 ^ field.Length) - 1)
            UpdateWordRegisterValue(viaRow, fromRow, CInt(2 ^ fromRow.Length) - 1)
            Assert.Equal(viaRow, viaList)
            Assert.Equal(CInt(2 ^ field.Length) - 1, GetWordRegisterValue(viaRow, field))
        Next
    End Sub
End Class
