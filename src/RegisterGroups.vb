''' <summary>
''' Register groups that several screens name without qualification: the address sets of the
''' write/read-protection test (SvidRegMapControls) for Comanche, Baxter and Acadia (tested through
''' the AcadiaR1 map), the block enums of ComanchePID and BaxterSecurity, and the buffer-list write
''' of the Acadia register maps. Every set is worked out from the family's register list: its area
''' bounds and the fields it declares. The sets follow the protection sections the register tables
''' describe: the trim section is guarded by the trim password, the configuration section holds the
''' OTP-backed user registers, and telemetry is the fail codes, supplies, temperatures, VOUT_MODE,
''' PMBus status and readings.
''' </summary>
Module RegisterGroups

    ''' <summary>
    ''' Byte counts of the blocks ComanchePID writes from address 0. PID reaches the last PID
    ''' coefficient byte, LOOP_2_KPOLE1/KPOLE2 at 48, so the block is bytes 0 to 48.
    ''' </summary>
    Public Enum ComancheBlock
        PID = 49
    End Enum

    ''' <summary>
    ''' Start addresses of the register sets BaxterSecurity writes as one 256-byte block. The USER
    ''' set is the whole map from address 0.
    ''' </summary>
    Public Enum RegisterSet
        USER = 0
    End Enum

#Region "Protection test sets, Comanche"
    ''' <summary>
    ''' The Comanche map is 256 bytes; the test snapshot and block write cover all of them.
    ''' </summary>
    Public ComancheEndRegister As Integer = &HFF
    Public lstComancheProtectionRegistersTrimPw As List(Of Integer) = AddressRange(Comanche.MtpTrimStart, Comanche.MtpTrimEnd)
    Public lstComancheProtectionRegistersConfiguration As List(Of Integer) = PopulatedAddresses(Comanche, False, Comanche.MtpUserStart, Comanche.MtpMfrEnd)
    Public lstComancheProtectionRegistersTelemetry As List(Of Integer) = TelemetryAddresses(Comanche, False, AddressRange(0, Comanche.MtpMfrEnd))
    Public lstComancheAlwaysProtectedRegisters As List(Of Integer) = AddressRange(Comanche.MtpReadOnlyStart, Comanche.MtpReadOnlyEnd)
    Public lstComancheUnpopulatedRegisters As List(Of Integer) = UnpopulatedAddresses(Comanche, False, ComancheEndRegister)
    ''' <summary>
    ''' Registers the test itself relies on: the address, the protection settings, the stored and
    ''' try passwords, the locks, OTP programming and soft reset.
    ''' </summary>
    Public lstComancheDoNotTestRegisters As List(Of Integer) = RegisterAddresses(False, Comanche.I2C_ADDRESS, Comanche.READ_PROTECT_MODE, Comanche.WRITE_PROTECT_MODE,
        Comanche.READ_PROTECT_SECTION, Comanche.WRITE_PROTECT_SECTION, Comanche.USR_PASSWORD_LSB, Comanche.USR_PASSWORD_MSB, Comanche.TRIM_PASSWORD_LSB,
        Comanche.TRIM_PASSWORD_MSB, Comanche.USR_TRY_PASSWORD_LSB, Comanche.USR_TRY_PASSWORD_MSB, Comanche.TRIM_TRY_PASSWORD_LSB, Comanche.TRIM_TRY_PASSWORD_MSB,
        Comanche.IR_LOCK, Comanche.I2C_LOCK, Comanche.OTP_COMMAND, Comanche.PROG_PW, Comanche.SOFT_RESET, Comanche.WRITE_PROTECT_FOREVER_OVERRIDE, Comanche.PREVENT_OTP_READ)
    ''' <summary>
    ''' The populated read-write registers, which only the trim password unlocks.
    ''' </summary>
    Public lstComancheReadWriteTrimPwProtectedRegisters As List(Of Integer) = WithoutAddresses(PopulatedAddresses(Comanche, False, Comanche.MtpReadWriteStart, Comanche.MtpReadWriteEnd), lstComancheDoNotTestRegisters)
    Public lstComancheWriteProtectTestRegisters As List(Of Integer) = WithoutAddresses(lstComancheProtectionRegistersConfiguration, lstComancheDoNotTestRegisters)
    Public lstComancheDoNotWriteTrimRegisters As List(Of Integer) = AddressRange(Comanche.MtpTrimStart, Comanche.MtpTrimEnd)
#End Region

#Region "Protection test sets, Baxter"
    Public BaxterEndRegister As Integer = &HFF
    Public lstBaxterProtectionRegistersTrimPw As List(Of Integer) = AddressRange(Baxter.MtpTrimStart, Baxter.MtpTrimEnd)
    Public lstBaxterProtectionRegistersConfiguration As List(Of Integer) = PopulatedAddresses(Baxter, False, Baxter.MtpUserStart, Baxter.MtpMfrEnd)
    Public lstBaxterProtectionRegistersTelemetry As List(Of Integer) = TelemetryAddresses(Baxter, False, AddressRange(0, Baxter.MtpMfrEnd))
    Public lstBaxterAlwaysProtectedRegisters As List(Of Integer) = JoinAddresses(AddressRange(Baxter.MtpReadOnlyStart, Baxter.MtpReadOnlyEnd), AddressRange(Baxter.MtpUserReadOnlyStart, Baxter.MtpUserReadOnlyEnd))
    Public lstBaxterUnpopulatedRegisters As List(Of Integer) = UnpopulatedAddresses(Baxter, False, BaxterEndRegister)
    Public lstBaxterDoNotTestRegisters As List(Of Integer) = RegisterAddresses(False, Baxter.I2C_ADDRESS, Baxter.READ_PROTECT_MODE, Baxter.WRITE_PROTECT_MODE,
        Baxter.READ_PROTECT_SECTION, Baxter.WRITE_PROTECT_SECTION, Baxter.USR_PASSWORD_LSB, Baxter.USR_PASSWORD_MSB, Baxter.TRIM_PASSWORD_LSB,
        Baxter.TRIM_PASSWORD_MSB, Baxter.USR_TRY_PASSWORD_LSB, Baxter.USR_TRY_PASSWORD_MSB, Baxter.TRIM_TRY_PASSWORD_LSB, Baxter.TRIM_TRY_PASSWORD_MSB,
        Baxter.IR_LOCK, Baxter.I2C_LOCK, Baxter.OTP_COMMAND, Baxter.PROG_PW, Baxter.SOFT_RESET, Baxter.WRITE_PROTECT_FOREVER_OVERRIDE, Baxter.PREVENT_OTP_READ)
    Public lstBaxterReadWriteTrimPwProtectedRegisters As List(Of Integer) = WithoutAddresses(PopulatedAddresses(Baxter, False, Baxter.MtpReadWriteStart, Baxter.MtpReadWriteEnd), lstBaxterDoNotTestRegisters)
    Public lstBaxterWriteProtectTestRegisters As List(Of Integer) = WithoutAddresses(lstBaxterProtectionRegistersConfiguration, lstBaxterDoNotTestRegisters)
    Public lstBaxterDoNotWriteTrimRegisters As List(Of Integer) = AddressRange(Baxter.MtpTrimStart, Baxter.MtpTrimEnd)
#End Region

#Region "Protection test sets, Acadia (AcadiaR1 map)"
    ''' <summary>
    ''' Byte addresses of the 3072-byte image the Acadia read-all and write-all routines move. Loop
    ''' 0 registers sit at &amp;H400 above the loop offsets and loop 1 at &amp;H800.
    ''' </summary>
    Public AcadiaR1EndRegister As Integer = &HBFF
    Public lstAcadiaR1CnfgRegisters As List(Of Integer) = AddressRange(0, AcadiaR1.ComCnfgEnd)
    Public lstAcadiaR1ReadProtectionRegistersTrimPw As List(Of Integer) = JoinAddresses(AddressRange(AcadiaR1.ComTrimStart, AcadiaR1.ComTrimEnd),
        AddressRange(AcadiaR1.L0_TrimStart, AcadiaR1.L0_TrimEnd), AddressRange(AcadiaR1.L1_TrimStart, AcadiaR1.L1_TrimEnd))
    ''' <summary>
    ''' The trim section less the stored trim and cnfg passwords, which the write test rewrites
    ''' itself after every write.
    ''' </summary>
    Public lstAcadiaR1WriteProtectionRegistersTrimPw As List(Of Integer) = WithoutAddresses(lstAcadiaR1ReadProtectionRegistersTrimPw, RegisterAddresses(True, AcadiaR1.TRIM_PASSWORD, AcadiaR1.CNFG_PASSWORD))
    Public lstAcadiaR1ProtectionRegistersConfiguration As List(Of Integer) = JoinAddresses(AddressRange(AcadiaR1.ComUserStart, AcadiaR1.ComUserEnd),
        AddressRange(&H400 + AcadiaR1.LoopUserStart, &H400 + AcadiaR1.LoopUserEnd), AddressRange(&H800 + AcadiaR1.LoopUserStart, &H800 + AcadiaR1.LoopUserEnd))
    Public lstAcadiaR1ProtectionRegistersTelemetry As List(Of Integer) = TelemetryAddresses(AcadiaR1, True, JoinAddresses(lstAcadiaR1CnfgRegisters, lstAcadiaR1ReadProtectionRegistersTrimPw, lstAcadiaR1ProtectionRegistersConfiguration))
    ''' <summary>
    ''' The read-write test area that ir_debug_lock guards.
    ''' </summary>
    Public lstAcadiaR1ProtectionRegistersDebug As List(Of Integer) = JoinAddresses(AddressRange(AcadiaR1.ComRWStart, AcadiaR1.ComRWEnd),
        AddressRange(&H400 + AcadiaR1.LoopRWStart, &H400 + AcadiaR1.LoopRWEnd), AddressRange(&H800 + AcadiaR1.LoopRWStart, &H800 + AcadiaR1.LoopRWEnd))
    ''' <summary>
    ''' No register of the AcadiaR1 map is known to be user-password protected while lying in the
    ''' trim or cnfg section, so the set is empty.
    ''' </summary>
    Public lstAcadiaR1WriteProtectionRegistersPwOverlap As New List(Of Integer)
    Public lstAcadiaR1AlwaysProtectedRegisters As List(Of Integer) = JoinAddresses(AddressRange(AcadiaR1.ComROStart, AcadiaR1.ComROEnd), AddressRange(AcadiaR1.ComUserROStart, AcadiaR1.ComUserROEnd),
        AddressRange(&H400 + AcadiaR1.LoopROStart, &H400 + AcadiaR1.LoopROEnd), AddressRange(&H800 + AcadiaR1.LoopROStart, &H800 + AcadiaR1.LoopROEnd))
    Public lstAcadiaR1UnpopulatedRegisters As List(Of Integer) = UnpopulatedAddresses(AcadiaR1, True, AcadiaR1EndRegister)
    Public lstAcadiaR1DoNotWriteRegisters As List(Of Integer) = RegisterAddresses(True, AcadiaR1.I2C_DEVICE_ADDR, AcadiaR1.PMB_DEVICE_ADDR, AcadiaR1.READ_PROTECT_MODE,
        AcadiaR1.WRITE_PROTECT_MODE, AcadiaR1.READ_PROTECT_SECTION, AcadiaR1.WRITE_PROTECT_SECTION, AcadiaR1.USER_PASSWORD, AcadiaR1.TRIM_PASSWORD, AcadiaR1.CNFG_PASSWORD,
        AcadiaR1.USER_TRY_PASSWORD, AcadiaR1.TRIM_TRY_PASSWORD, AcadiaR1.CNFG_TRY_PASSWORD, AcadiaR1.IR_TRIM_LOCK, AcadiaR1.IR_DEBUG_LOCK, AcadiaR1.I2C_PMB_ADDR_LOCK,
        AcadiaR1.NVM_COMMAND)
    ''' <summary>
    ''' The populated registers of the read-write test area less those the test relies on, made as
    ''' the Comanche and Baxter sets are.
    ''' </summary>
    Public lstAcadiaR1ReadWriteTrimPwProtectedRegisters As List(Of Integer) = WithoutAddresses(PopulatedAddresses(AcadiaR1, True, 0, AcadiaR1EndRegister, lstAcadiaR1ProtectionRegistersDebug), lstAcadiaR1DoNotWriteRegisters)
    Public lstAcadiaR1WriteProtectTestRegisters As List(Of Integer) = WithoutAddresses(JoinAddresses(PopulatedAddresses(AcadiaR1, True, 0, AcadiaR1.ComCnfgEnd),
        PopulatedAddresses(AcadiaR1, True, 0, AcadiaR1EndRegister, lstAcadiaR1ReadProtectionRegistersTrimPw), PopulatedAddresses(AcadiaR1, True, 0, AcadiaR1EndRegister, lstAcadiaR1ProtectionRegistersConfiguration)),
        lstAcadiaR1DoNotWriteRegisters)
    Public lstAcadiaR1LockoutTestRegisters As List(Of Integer) = New List(Of Integer)(lstAcadiaR1WriteProtectTestRegisters)
#End Region

#Region "Address set helpers"
    Private Function AddressRange(ByVal first As Integer, ByVal last As Integer) As List(Of Integer)
        Dim result As New List(Of Integer)
        For address = first To last
            result.Add(address)
        Next
        Return result
    End Function

    Private Function JoinAddresses(ByVal ParamArray sets() As List(Of Integer)) As List(Of Integer)
        Dim result As New List(Of Integer)
        For Each addressSet In sets
            For Each address In addressSet
                If Not result.Contains(address) Then result.Add(address)
            Next
        Next
        result.Sort()
        Return result
    End Function

    Private Function WithoutAddresses(ByVal addressSet As List(Of Integer), ByVal removed As List(Of Integer)) As List(Of Integer)
        Return addressSet.Where(Function(address) Not removed.Contains(address)).ToList()
    End Function

    ''' <summary>
    ''' The register fields a register-list class declares (an unset one has Length 0).
    ''' </summary>
    Private Function RegisterFields(ByVal registerClass As Object) As List(Of stRegisterList)
        Dim result As New List(Of stRegisterList)
        For Each fi In registerClass.GetType().GetFields()
            If fi.FieldType Is GetType(stRegisterList) AndAlso CType(fi.GetValue(registerClass), stRegisterList).Length > 0 Then result.Add(CType(fi.GetValue(registerClass), stRegisterList))
        Next
        Return result
    End Function

    ''' <summary>
    ''' The byte addresses a field's bits occupy. Byte maps hold a field in its own address. Word
    ''' maps are read as the high byte (address + 1) then the low byte, Offset counted from the top
    ''' (UsbCommandModule.GetWordRegisterValue), so bits 0-7 of that string are address + 1.
    ''' </summary>
    Private Function FieldBytes(ByVal register As stRegisterList, ByVal wordMap As Boolean) As List(Of Integer)
        Dim result As New List(Of Integer)
        If Not wordMap Then
            result.Add(register.Address)
        Else
            If register.Offset < 8 Then result.Add(register.Address + 1)
            If register.Offset + register.Length > 8 Then result.Add(register.Address)
        End If
        Return result
    End Function

    Private Function RegisterAddresses(ByVal wordMap As Boolean, ByVal ParamArray registers() As stRegisterList) As List(Of Integer)
        Return JoinAddresses(registers.Select(Function(register) FieldBytes(register, wordMap)).ToArray())
    End Function

    ''' <summary>
    ''' Addresses from first to last that hold at least one field, optionally only those in within.
    ''' </summary>
    Private Function PopulatedAddresses(ByVal registerClass As Object, ByVal wordMap As Boolean, ByVal first As Integer, ByVal last As Integer, Optional ByVal within As List(Of Integer) = Nothing) As List(Of Integer)
        Dim populated = RegisterAddresses(wordMap, RegisterFields(registerClass).ToArray())
        Return populated.Where(Function(address) address >= first And address <= last And (within Is Nothing OrElse within.Contains(address))).ToList()
    End Function

    Private Function UnpopulatedAddresses(ByVal registerClass As Object, ByVal wordMap As Boolean, ByVal endRegister As Integer) As List(Of Integer)
        Return WithoutAddresses(AddressRange(0, endRegister), PopulatedAddresses(registerClass, wordMap, 0, endRegister))
    End Function

    ''' <summary>
    ''' Fields named as telemetry: fail codes, supplies, voltages, currents, temperatures,
    ''' VOUT_MODE, PMBus status and readings, filtered and min/max values, outside the OTP-backed addresses in excluded. Clear
    ''' bits, protection settings and status masks are not telemetry.
    ''' </summary>
    Private Function TelemetryAddresses(ByVal registerClass As Object, ByVal wordMap As Boolean, ByVal excluded As List(Of Integer)) As List(Of Integer)
        Dim patterns() As String = {"fail_code", "supply", "vcc_value", "vcpu", "output_current", "input_i", "input_power", "i_each_phase", "temp_byte", "temp2_byte",
                                    "temperature_value", "vout_mode", "status", "read_", "_filt_", "minmax_val", "muxed_ro"}
        Dim telemetry = RegisterFields(registerClass).Where(Function(register) patterns.Any(Function(pattern) register.Name.ToLower().Contains(pattern)) And
                                                             Not register.Name.ToLower().Contains("clear") And Not register.Name.ToLower().Contains("mask") And
                                                             Not register.Name.ToLower().Contains("protect"))
        Return WithoutAddresses(RegisterAddresses(wordMap, telemetry.ToArray()), excluded)
    End Function
#End Region

End Module

''' <summary>
''' The buffer-list write shared by the register maps, kept apart from RegisterGroups so that it
''' does not build the protection test sets.
''' </summary>
Module RegisterMapWrite

    ''' <summary>
    ''' Sends a list of page/address/data entries to the device. Returns 0 offline, -2 when the link
    ''' is down and not forced, otherwise the write result. AcadieR0RegisterMapUC holds the same
    ''' routine as a member; this shared one serves the other register maps.
    ''' </summary>
    Public Function WriteBufferList(deviceIndex As Integer, bufferList As List(Of BufferClass)) As Integer
        Dim res As Integer = 0
        If OnlineMode Then
            If Device(deviceIndex).i2cOK Or ForceI2cPMBusOk Then
                res = UsbCommandModule.i2cWriteBufferList(deviceIndex, bufferList)
            Else
                res = -2
            End If
        Else
            res = 0  ' Not connected
        End If
        Return res
    End Function

End Module
