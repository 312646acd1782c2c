''' <summary>
''' Full register map of the Manhattan family (IR38060/62/63/64[R3]): the ManhattanSVIDRegisterMapUC
''' map with the PVID register tables, which ManhattanRegisterList names as this chip's fields, and
''' the Manhattan MTP layout. The register list has no address fields, so Write All sends the
''' image alone.
''' </summary>
Public Class ManhattanRegisterMapUC
    Inherits ManhattanSVIDRegisterMapUC

    Public Sub New()
        MyBase.New(If(IsPowerUser(True), ManhattanPVIDFAERegister.ManhattanPVIDFAEReg, ManhattanPVIDPMBusRegister.ManhattanPVIDPMBusReg), ManhattanLayout(),
                   If(IsPowerUser(True), ManhattanPVIDFAERegisterComparator.ManhattanPVIDFAERegComparator, ManhattanPVIDPMBusRegisterComparator.ManhattanPVIDPMBusRegComparator))
    End Sub

    Public Shared Function ManhattanLayout() As ConfigLayout
        Dim r = ManhattanRegisterList.Manhattan
        Return New ConfigLayout With {.TrimEnd = r.MtpUserStart - 1, .UserStart = r.MtpUserStart, .UserEnd = r.MtpUserEnd, .MfrStart = r.MtpMfrStart, .MfrEnd = r.MtpMfrEnd,
                                      .ReadOnlyStart = r.MtpReadOnlyStart, .ReadOnlyEnd = r.MtpReadOnlyEnd, .ReadWriteStart = r.MtpReadWriteStart, .ReadWriteEnd = r.MtpReadWriteEnd,
                                      .Mask = DeviceClassConstants.ManhattanSVIDMask, .HasAddressFields = False, .PmbusAddress = r.PMBUS_ADDRESS}
    End Function

End Class
