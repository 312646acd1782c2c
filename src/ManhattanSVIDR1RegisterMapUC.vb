''' <summary>
''' Full register map of the ManhattanSVIDR1 family (IR38163R1 … IR38365R1, IR38164): the
''' ManhattanSVIDRegisterMapUC map with the R1 register tables and the R1 MTP layout.
''' </summary>
Public Class ManhattanSVIDR1RegisterMapUC
    Inherits ManhattanSVIDRegisterMapUC

    Public Sub New()
        MyBase.New(RegisterTable(Device(SelectedDeviceIndex).PartNumber), SVIDR1Layout(), ComparatorTable(Device(SelectedDeviceIndex).PartNumber))
    End Sub

    ''' <summary>
    ''' The R1 comparison table chosen as RegisterTable chooses the register table.
    ''' </summary>
    Public Shared Shadows Function ComparatorTable(ByVal partNumber As String) As String(,)
        Dim pvid As Boolean = partNumber.StartsWith("IR382")
        If IsPowerUser(True) Then Return If(pvid, ManhattanPVIDR1FAERegisterComparator.ManhattanPVIDR1FAERegComparator, ManhattanSVIDR1FAERegisterComparator.ManhattanSVIDR1FAERegComparator)
        If partNumber = "IR38165R1" Or partNumber = "IR38265R1" Or partNumber = "IR38365R1" Then
            Return If(pvid, ManhattanPVIDR1RegisterComparator.ManhattanPVIDR1RegComparator, ManhattanSVIDR1RegisterComparator.ManhattanSVIDR1RegComparator)
        End If
        Return If(pvid, ManhattanPVIDR1PMBusRegisterComparator.ManhattanPVIDR1PMBusRegComparator, ManhattanSVIDR1PMbusRegisterComparator.ManhattanSVIDR1PMBusRegComparator)
    End Function

    ''' <summary>
    ''' FAE, MOUNTAIN and POWERUSER get the FAE table (PVID for IR382xxR1); other users the PMBus
    ''' table, or the table without PMBus rows for IR38165R1/265R1/365R1.
    ''' </summary>
    Public Shared Shadows Function RegisterTable(ByVal partNumber As String) As String(,)
        If IsPowerUser(True) Then Return If(partNumber.StartsWith("IR382"), ManhattanPVIDR1FAERegister.ManhattanPVIDR1FAEReg, ManhattanSVIDR1FAERegister.ManhattanSVIDR1FAEReg)
        If partNumber = "IR38165R1" Or partNumber = "IR38265R1" Or partNumber = "IR38365R1" Then Return ManhattanSVIDR1Register.ManhattanSVIDR1Reg
        Return ManhattanSVIDR1PMbusRegister.ManhattanSVIDR1PMBusReg
    End Function

    Public Shared Function SVIDR1Layout() As ConfigLayout
        Dim r = ManhattanSVIDR1RegisterList.ManhattanSVIDR1
        Dim l As New ConfigLayout With {.TrimEnd = r.MtpTrimEnd, .UserStart = r.MtpUserStart, .UserEnd = r.MtpUserEnd, .MfrStart = r.MtpMfrStart, .MfrEnd = r.MtpMfrEnd,
                                        .ReadOnlyStart = r.MtpReadOnlyStart, .ReadOnlyEnd = r.MtpReadOnlyEnd, .ReadWriteStart = r.MtpReadWriteStart, .ReadWriteEnd = r.MtpReadWriteEnd,
                                        .Mask = DeviceClassConstants.ManhattanSVIDR1Mask, .I2cAddress = r.I2C_ADDRESS, .PmbusAddress = r.PMBUS_ADDRESS,
                                        .I2cDisableAddrOffset = r.I2C_DISABLE_ADDR_OFFSET, .SampledAddrOffset = r.SAMPLED_ADDR_OFFSET, .MfrFccm = r.MFR_FCCM}
        l.Special.AddRange({r.SLOPE_5V_HIGH.Address, r.SLOPE_5V_LOW.Address, r.VOUT_OFFSET.Address, r.RDSON_TC.Address})
        Return l
    End Function

    ''' <summary>
    ''' The register map of a config file the user picks, for Test_WriteProtect_ManhattanSVIDR1.
    ''' </summary>
    Public Shared Shadows Function LoadConfigFileSVID_WriteProtectTest() As String()
        Return OpenConfigFile(SVIDR1Layout(), "")
    End Function

End Class
