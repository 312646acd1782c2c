Option Explicit On

Partial Public Module DeviceClassConstants

#Region "Register image defaults"
    ''' <summary>
    ''' Offline register images, one two-digit hex text per address, that a device added without the
    ''' adapter starts from. Each is as long as its family's buffer in DeviceClass. The sources hold
    ''' no chip defaults, so most hold the same all-"00" image a device added online starts from,
    ''' until a configuration file or a design fills them. AcadiaR2 and AcadieR0, whose Protection
    ''' and Current Synthesis tools need a real OC response and inductor, start from the IR35215
    ''' 6+1 VCOREVSA standard configuration that both register maps offer under Load Standard. Meldara and
    ''' Salem, whose Iscale and checker divide by the loadline, hold a loadline of 1.0 (20 steps
    ''' of 0.05) on both loops.
    ''' </summary>
    Public AcadiaDefaults As String() = BlankImage(3072)
    Public AcadiaR1Defaults As String() = BlankImage(3072)
    Public AcadiaR2Defaults As String() = TableColumn(IR35215_VCOREVSA_6PLUS1.ConfigurationFile, 1, 3072)
    Public AcadieR0Defaults As String() = TableColumn(IR35215_VCOREVSA_6PLUS1.ConfigurationFile, 1, &HE00)
    Public EvsanorDefaults As String() = BlankImage(3072)
    Public BaxterDefaults As String() = BlankImage(256)
    Public ComancheDefaults As String() = BlankImage(256)
    Public KatahdinDefaults As String() = BlankImage(256)
    Public MeldaraDefaults As String() = WithLoadline(BlankImage(256), MeldaraRegisterList.Meldara.LOOP_1_LL_REG, MeldaraRegisterList.Meldara.LOOP_2_LL_REG)
    Public ManhattanDefaults As String() = BlankImage(256)
    Public ManhattanSVIDDefaults As String() = BlankImage(256)
    Public SalemDefaults As String() = WithLoadline(BlankImage(256), SalemRegisterList.Salem.LOOP_1_LL_REG, SalemRegisterList.Salem.LOOP_2_LL_REG)
    Public M2Defaults As String() = BlankImage(256)
    Public RockyDefaults As String() = BlankImage(6144)
    Public RockyR2Defaults As String() = BlankImage(6144)

    Private Function WithLoadline(ByVal image As String(), ByVal loop1 As stRegisterList, ByVal loop2 As stRegisterList) As String()
        image(loop1.Address) = "14"
        image(loop2.Address) = "14"
        Return image
    End Function

    Private Function BlankImage(ByVal size As Integer) As String()
        Dim image(size - 1) As String
        For i As Integer = 0 To size - 1
            image(i) = "00"
        Next
        Return image
    End Function
#End Region

#Region "Config-file masks"
    ''' <summary>
    ''' The mask column (column 2) of the Acadia-family standard configuration, one two-digit hex
    ''' mask per address 0 to 3071.
    ''' </summary>
    Public AcadiaMask As String() = TableColumn(IR35212_STD_6PLUS1_VCOREVSA.ConfigurationFile, 2, 3072)

    ''' <summary>
    ''' "FF" for the MTP user and manufacturer areas that a converted Manhattan SVID config file
    ''' carries, "00" elsewhere.
    ''' </summary>
    Public ManhattanSVIDMask As String() = AreaMask(256, ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart, ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd, ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart, ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd)
    Public ManhattanSVIDR1Mask As String() = AreaMask(256, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpUserStart, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpUserEnd, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpMfrStart, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpMfrEnd)

    ''' <summary>
    ''' Places each row's value (column 1) or mask (column 2) at the address in its column 0, so a
    ''' table with gaps leaves "00" there.
    ''' </summary>
    Private Function TableColumn(ByVal table As String(,), ByVal column As Integer, ByVal size As Integer) As String()
        Dim image As String() = BlankImage(size)
        For row As Integer = 0 To table.GetUpperBound(0)
            image(Convert.ToInt32(table(row, 0), 16)) = table(row, column)
        Next
        Return image
    End Function

    Private Function AreaMask(ByVal size As Integer, ByVal userStart As Integer, ByVal userEnd As Integer, ByVal mfrStart As Integer, ByVal mfrEnd As Integer) As String()
        Dim masks As String() = BlankImage(size)
        For i As Integer = 0 To size - 1
            If (i >= userStart And i <= userEnd) Or (i >= mfrStart And i <= mfrEnd) Then masks(i) = "FF"
        Next
        Return masks
    End Function
#End Region

End Module
