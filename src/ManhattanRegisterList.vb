''' <summary>
''' Register map of the Manhattan (PVID) chip, with the members the program reads: the MTP area
''' bounds and the PMBus address field. No register table of its own exists. The area bounds are
''' those of ManhattanSVIDRegisterList, the SVID chip of the same 256-byte layout; the PVID
''' register tables (ManhattanPVIDFAERegister) place their user fields at 0x20–0x81, inside that
''' user area. PMBUS_ADDRESS is the pmbus_address row of ManhattanPVIDFAERegister (0x20, bits 1–7).
''' </summary>
Module ManhattanRegisterList

    ''' <summary>
    ''' One instance is shared by the whole program.
    ''' </summary>
    Public Manhattan As New ManhattanRegisterClass

    ''' <summary>
    ''' State of a configuration/status enable bit, as the CHANNEL_STATUSx_EN elements hold it.
    ''' </summary>
    Public Enum Manhattan_ConfigurationStatusOnOff
        Off = 0
        [On] = 1
    End Enum

    Public Class ManhattanRegisterClass
        Inherits DeviceRegisterClass

        ''' <summary>
        ''' Area bounds are inclusive byte addresses: user 0x20–0x83, mfr 0x8D–0x8F, read-only
        ''' 0x90–0xA6 and read-write 0xB0–0xFD. Everything below the user area is system/trim.
        ''' </summary>
        Public MtpUserStart As Integer = &H20
        Public MtpUserEnd As Integer = &H83
        Public MtpMfrStart As Integer = &H8D
        Public MtpMfrEnd As Integer = &H8F
        Public MtpReadOnlyStart As Integer = &H90
        Public MtpReadOnlyEnd As Integer = &HA6
        Public MtpReadWriteStart As Integer = &HB0
        Public MtpReadWriteEnd As Integer = &HFD

        ''' <summary>
        ''' Bit 0 of 0x20 is mfr_fccm; the 7-bit PMBus address takes the rest of the byte.
        ''' </summary>
        Public PMBUS_ADDRESS As New stRegisterList("pmbus_address", &H20, 1, 7)

    End Class

End Module
