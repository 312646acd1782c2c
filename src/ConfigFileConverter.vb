Public Class ConfigFileConverter

    Private Sub btnConvert_Click(sender As Object, e As EventArgs) Handles btnConvert.Click
        Dim openFileDialog1 As New OpenFileDialog()
        With openFileDialog1
            .DefaultExt = "txt"
            .Filter = "Config Files (*.txt)|*.txt|MIC Files (*.mic)|*.mic|All files (*.*)|*.*" ' Filter files by extension
            .FilterIndex = 1
            .Title = "Select " & cboSourceFamily.Text & " configuration file"
        End With
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim pauseCrc As String = ""
            Dim SourceConfigFile() As String
            Dim ConfigFile(0 To 5000) As String
            Dim ConfigNames(0 To 15) As String
            Dim configSelector As New AcadiaMicFileSelector
            Dim multiImageData(0 To 15, 0 To 3071) As String
            Dim sourceDeviceFamily As String
            Dim rdConfigFile As System.IO.StreamReader

            Try
                sourceDeviceFamily = cboSourceFamily.Text
                Select Case sourceDeviceFamily
                    Case "Acadia"
                        SourceConfigFile = DeviceClassConstants.AcadiaDefaults
                    Case "AcadiaR1"
                        SourceConfigFile = DeviceClassConstants.AcadiaR1Defaults
                    Case "AcadiaR2"
                        SourceConfigFile = DeviceClassConstants.AcadiaR2Defaults
                    Case "Baxter"
                        SourceConfigFile = DeviceClassConstants.BaxterDefaults
                    Case "Comanche"
                        SourceConfigFile = DeviceClassConstants.ComancheDefaults
                    Case "Katahdin"
                        SourceConfigFile = DeviceClassConstants.KatahdinDefaults
                    Case "Meldara"
                        SourceConfigFile = DeviceClassConstants.MeldaraDefaults
                    Case "MeldaraB"
                        SourceConfigFile = DeviceClassConstants.MeldaraDefaults
                    Case "Manhattan"
                        SourceConfigFile = DeviceClassConstants.ManhattanDefaults
                    Case "ManhattanSVID"
                        SourceConfigFile = DeviceClassConstants.ManhattanSVIDDefaults
                    Case "ManhattanSVIDR1"
                        SourceConfigFile = DeviceClassConstants.ManhattanSVIDDefaults
                    Case "Rocky"
                        SourceConfigFile = DeviceClassConstants.RockyDefaults
                    Case "RockyR2"
                        SourceConfigFile = DeviceClassConstants.RockyR2Defaults
                    Case "Salem"
                        SourceConfigFile = DeviceClassConstants.SalemDefaults
                End Select
                SourceConfigFile = CType(SourceConfigFile.Clone, String()) ' the family defaults stay unchanged


                rdConfigFile = New System.IO.StreamReader(openFileDialog1.FileName)
                Dim line As String = ""
                Select Case System.IO.Path.GetExtension(openFileDialog1.FileName)
                    Case Is = ".mic"
                        'Verify CRC32
                        Do While Not line.Contains("//CRC32 :")
                            line = rdConfigFile.ReadLine
                        Loop
                        pauseCrc = line.Substring(12)
                        line = rdConfigFile.ReadLine
                        Dim counter_line = 0
                        Do Until line = "[End]"
                            ConfigFile(counter_line) = line
                            counter_line += 1
                            line = rdConfigFile.ReadLine
                        Loop
                        ConfigFile(counter_line) = line
                        counter_line += 1
                        Dim comparecrc32 = Hex(CalculateCRC32(ConfigFile, counter_line)).PadLeft(8, "0")
                        If pauseCrc <> comparecrc32 Then
                            MsgBox("Error: CRC32 verification failed.", vbCritical)
                            Exit Sub
                        End If
                        'Parse for source family
                        rdConfigFile.DiscardBufferedData()
                        rdConfigFile.BaseStream.Position = 0
                        line = rdConfigFile.ReadLine
                        Do While Not (line.Contains("//CRC32 :"))
                            line = rdConfigFile.ReadLine
                        Loop
                        Do While line.Contains("//")
                            If line.Contains("Family") Then
                                sourceDeviceFamily = line.Substring(18)
                            End If
                            line = rdConfigFile.ReadLine
                        Loop
                        If sourceDeviceFamily <> cboSourceFamily.Text Then
                            MsgBox("Error: This is not an " & cboSourceFamily.Text & " multi image configuration file.")
                            Exit Sub
                        Else
                            'skip through comment lines
                            line = rdConfigFile.ReadLine
                            line = rdConfigFile.ReadLine
                            line = rdConfigFile.ReadLine
                            line = rdConfigFile.ReadLine
                            line = rdConfigFile.ReadLine
                            Do While Not line.Contains("[Image")
                                line = rdConfigFile.ReadLine
                            Loop
                            Do While line <> "[End]"
                                Dim configIndex = line.Substring(7, 2)
                                line = rdConfigFile.ReadLine
                                Dim configName = line.Substring(14)
                                ConfigNames(configIndex) = configName
                                configSelector.cboConfigSelector.Items.Add(configIndex.ToString & " " & configName)
                                For i = 0 To 191
                                    line = rdConfigFile.ReadLine
                                    For j = 0 To 15
                                        Dim content = line.Substring(j * 3, 2)
                                        multiImageData(configIndex, i * 16 + j) = content
                                    Next
                                Next
                                line = rdConfigFile.ReadLine
                            Loop
                            If configSelector.cboConfigSelector.Items.Count = 1 Then
                                Dim configFileIndex = configSelector.SelectedMicIndex
                                'populate configfile with multi image data 
                                For i = 0 To 191
                                    For j = 0 To 7
                                        SourceConfigFile(i * 16 + j * 2) = multiImageData(configFileIndex, i * 16 + j * 2)
                                        SourceConfigFile(i * 16 + j * 2 + 1) = multiImageData(configFileIndex, i * 16 + j * 2 + 1)
                                    Next
                                Next
                            Else
                                If configSelector.ShowDialog = DialogResult.OK Then
                                    Dim configFileIndex = configSelector.SelectedMicIndex
                                    'populate configfile with multi image data 
                                    For i = 0 To 191
                                        For j = 0 To 7
                                            SourceConfigFile(i * 16 + j * 2) = multiImageData(configFileIndex, i * 16 + j * 2)
                                            SourceConfigFile(i * 16 + j * 2 + 1) = multiImageData(configFileIndex, i * 16 + j * 2 + 1)
                                        Next
                                    Next
                                End If
                            End If
                        End If
                    Case Is = ".txt"
                        line = rdConfigFile.ReadLine
                        Dim extractedString As String = line.Substring(0, 2)
                        If extractedString <> "//" Then
                            Select Case sourceDeviceFamily
                                Case "Acadia", "AcadiaR1", "AcadiaR2", "Rocky", "RockyR2"
                                    Dim undefinedRegisterString As String = ""
                                    Do While Not line = "" AndAlso Not line.Substring(0, 2) = "//"
                                        Dim regAddress = CInt("&H" & line.Substring(0, line.IndexOf(" ")))
                                        If regAddress < 3072 Then
                                            undefinedRegisterString = line.Substring(line.IndexOf(" ") + 1, 2).ToUpper
                                            SourceConfigFile(regAddress) = undefinedRegisterString
                                        End If
                                        line = rdConfigFile.ReadLine
                                    Loop
                                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                                    Dim undefinedRegisterString As String = ""
                                    Do While Not line = ""
                                        Dim regAddress = CInt("&H" & line.Substring(0, line.IndexOf(" ")))
                                        undefinedRegisterString = line.Substring(line.IndexOf(" ") + 1, 2).ToUpper
                                        SourceConfigFile(regAddress) = undefinedRegisterString
                                        line = rdConfigFile.ReadLine
                                    Loop
                                    'NVM user values are always 0
                                    SourceConfigFile(110) = "00"
                                    SourceConfigFile(111) = "00"
                                    SourceConfigFile(114) = "00"
                                    SourceConfigFile(115) = "00"
                            End Select
                        Else
                            'Verify CRC32
                            'read until CRC32 statement
                            Do While Not (line.Contains("//CRC32 :"))
                                line = rdConfigFile.ReadLine
                            Loop
                            pauseCrc = line.Substring(12)

                            line = rdConfigFile.ReadLine
                            Dim counter_line = 0
                            Do Until line = Nothing
                                ConfigFile(counter_line) = line
                                counter_line += 1
                                line = rdConfigFile.ReadLine
                            Loop
                            Dim comparecrc32 = Hex(CalculateCRC32(ConfigFile, counter_line)).PadLeft(8, "0")
                            If pauseCrc <> comparecrc32 Then
                                MsgBox("Error: CRC32 verification failed.", vbCritical)
                                Exit Sub
                            End If

                            'Parse for source family
                            rdConfigFile.DiscardBufferedData()
                            rdConfigFile.BaseStream.Position = 0
                            line = rdConfigFile.ReadLine
                            Do While Not line.Contains("//CRC32 :")
                                line = rdConfigFile.ReadLine
                            Loop
                            Do While line.Contains("//")
                                If line.Contains("Family") Then
                                    sourceDeviceFamily = line.Substring(18)
                                End If
                                line = rdConfigFile.ReadLine
                            Loop
                            If sourceDeviceFamily <> cboSourceFamily.Text Then
                                MsgBox("Error: This is not an " & cboSourceFamily.Text & " multi image configuration file.")
                                Exit Sub
                            Else
                                'Populate config file
                                Do Until line = ""
                                    Dim regAddress = CInt("&H" & line.Substring(0, line.IndexOf(" ")))
                                    If regAddress < 3072 Then
                                        Dim content = line.Substring(line.IndexOf(" ") + 1, 2).ToUpper
                                        SourceConfigFile(regAddress) = content
                                    End If
                                    line = rdConfigFile.ReadLine
                                Loop
                            End If
                        End If
                End Select

                line = rdConfigFile.ReadLine
            Catch ex As Exception
                MsgBox("The config file is corrupted!", vbCritical)
                Exit Sub
            Finally
                If rdConfigFile IsNot Nothing Then rdConfigFile.Close()
            End Try

            Dim openFileDialog2 As New SaveFileDialog()
            Array.Clear(ConfigFile, 0, ConfigFile.Length)
            Dim version_column = 1

            With openFileDialog2
                .DefaultExt = "txt"
                .Filter = "3-Column Config File (*.txt)|*.txt|All files (*.*)|*.*" ' Filter files by extension
                .FilterIndex = 1
                .OverwritePrompt = True
                .Title = "Save File"
                .InitialDirectory = System.IO.Path.GetDirectoryName(openFileDialog1.FileName)
                .FileName = ""
            End With
            If openFileDialog2.ShowDialog() = DialogResult.OK Then
                Dim dictPreviousRegisters As New Dictionary(Of String, Integer)
                Dim dictPreviousRegistersStdFormat As New Dictionary(Of stRegisterList, Integer)
                Dim listNewRegisters As New List(Of stRegisterList)
                Dim registerAddresses As New List(Of Integer)
                Dim currentDeviceFamily = cboTargetFamily.Text
                Dim TargetConfigFile() As String
                Dim chosenRegisterList As DeviceRegisterClass
                Dim MaxRegs As Integer
                Dim Masks() As String

                Select Case currentDeviceFamily
                    Case "Acadia"
                        TargetConfigFile = DeviceClassConstants.AcadiaDefaults
                        chosenRegisterList = AcadiaRegisterList.Acadia
                        chosenRegisterList.ConversionRegisterList = AcadiaRegisterList.Acadia.ConversionRegisterList
                        chosenRegisterList.UserPasswordRegister = AcadiaRegisterList.Acadia.USER_PASSWORD
                        Masks = DeviceClassConstants.AcadiaMask
                        MaxRegs = 3071
                        For i = 0 To MaxRegs
                            If Not (i >= AcadiaRegisterList.Acadia.ComTrimStart And i <= AcadiaRegisterList.Acadia.ComTrimEnd Or _
                                i >= AcadiaRegisterList.Acadia.L0_TrimStart And i <= AcadiaRegisterList.Acadia.L0_TrimEnd Or _
                                i >= AcadiaRegisterList.Acadia.L1_TrimStart And i <= AcadiaRegisterList.Acadia.L1_TrimEnd) Then

                                registerAddresses.Add(i)


                            End If
                        Next
                    Case "AcadiaR1"
                        TargetConfigFile = DeviceClassConstants.AcadiaR1Defaults
                        chosenRegisterList = AcadiaR1RegisterList.AcadiaR1
                        chosenRegisterList.ConversionRegisterList = AcadiaR1RegisterList.AcadiaR1.ConversionRegisterList
                        chosenRegisterList.UserPasswordRegister = AcadiaR1RegisterList.AcadiaR1.USER_PASSWORD
                        Masks = AcadiaR1RegisterList.AcadiaR1.Mask
                        MaxRegs = 3071
                        For i = 0 To MaxRegs
                            If Not (i >= AcadiaR1RegisterList.AcadiaR1.ComTrimStart And i <= AcadiaR1RegisterList.AcadiaR1.ComTrimEnd Or _
                                 i >= AcadiaR1RegisterList.AcadiaR1.L0_TrimStart And i <= AcadiaR1RegisterList.AcadiaR1.L0_TrimEnd Or _
                                 i >= AcadiaR1RegisterList.AcadiaR1.L1_TrimStart And i <= AcadiaR1RegisterList.AcadiaR1.L1_TrimEnd) Then

                                registerAddresses.Add(i)
                            End If
                        Next
                    Case "AcadiaR2"
                        TargetConfigFile = DeviceClassConstants.AcadiaR2Defaults
                        chosenRegisterList = AcadiaR2RegisterList.AcadiaR2
                        chosenRegisterList.ConversionRegisterList = AcadiaR2RegisterList.AcadiaR2.ConversionRegisterList
                        chosenRegisterList.UserPasswordRegister = AcadiaR2RegisterList.AcadiaR2.USER_PASSWORD
                        Masks = AcadiaR2RegisterList.AcadiaR2.Mask
                        MaxRegs = 3071
                        For i = 0 To MaxRegs
                            If Not (i >= AcadiaR2RegisterList.AcadiaR2.ComTrimStart And i <= AcadiaR2RegisterList.AcadiaR2.ComTrimEnd Or _
                                 i >= AcadiaR2RegisterList.AcadiaR2.L0_TrimStart And i <= AcadiaR2RegisterList.AcadiaR2.L0_TrimEnd Or _
                                 i >= AcadiaR2RegisterList.AcadiaR2.L1_TrimStart And i <= AcadiaR2RegisterList.AcadiaR2.L1_TrimEnd) Then

                                registerAddresses.Add(i)
                            End If
                        Next
                    Case "Baxter"
                    Case "Comanche"
                    Case "Katahdin"
                    Case "Meldara"
                    Case "MeldaraB"
                    Case "Manhattan"
                    Case "ManhattanSVID"
                        TargetConfigFile = DeviceClassConstants.ManhattanSVIDDefaults
                        chosenRegisterList = ManhattanSVIDRegisterList.ManhattanSVID
                        chosenRegisterList.ConversionRegisterList = ManhattanSVIDRegisterList.ManhattanSVID.ConversionRegisterList
                        chosenRegisterList.UserPasswordRegister = New stRegisterList("DUMMY_REGISTER", 500, 0, 0)
                        Masks = DeviceClassConstants.ManhattanSVIDMask
                        MaxRegs = 255
                        For i = 0 To MaxRegs
                            If ((i >= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart And i <= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd) Or _
                            (i >= ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart And i <= ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd)) Then

                                registerAddresses.Add(i)
                            End If
                        Next
                        listNewRegisters.Add(New stRegisterList("i2c_scl_dly_sel", 110, 0, 2))
                        listNewRegisters.Add(New stRegisterList("i2c_sda_dly_sel", 110, 2, 2))
                        listNewRegisters.Add(New stRegisterList("slope_5v_high", 110, 4, 4))
                        listNewRegisters.Add(New stRegisterList("vout_offset", 114, 0, 8))
                        listNewRegisters.Add(New stRegisterList("i2c_scl_filt_sel", 115, 0, 1))
                        listNewRegisters.Add(New stRegisterList("i2c_sda_filt_sel", 115, 1, 1))
                        listNewRegisters.Add(New stRegisterList("rdson_tc", 115, 2, 6))

                    Case "ManhattanSVIDR1"
                        TargetConfigFile = DeviceClassConstants.ManhattanSVIDDefaults
                        chosenRegisterList = ManhattanSVIDR1RegisterList.ManhattanSVIDR1
                        chosenRegisterList.ConversionRegisterList = ManhattanSVIDR1RegisterList.ManhattanSVIDR1.ConversionRegisterList
                        chosenRegisterList.UserPasswordRegister = New stRegisterList("DUMMY_REGISTER", 500, 0, 0)
                        Masks = DeviceClassConstants.ManhattanSVIDR1Mask
                        MaxRegs = 255
                        For i = 0 To MaxRegs
                            If ((i >= ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpUserStart And i <= ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpUserEnd) Or _
                               (i >= ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpMfrStart And i <= ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpMfrEnd)) Then

                                registerAddresses.Add(i)
                            End If
                        Next
                        listNewRegisters.Add(New stRegisterList("i2c_scl_dly_sel", 114, 4, 2))
                        listNewRegisters.Add(New stRegisterList("i2c_sda_dly_sel", 114, 6, 2))
                        listNewRegisters.Add(New stRegisterList("slope_5v_high", 139, 4, 4))
                        listNewRegisters.Add(New stRegisterList("vout_offset", 141, 0, 8))
                        listNewRegisters.Add(New stRegisterList("i2c_scl_filt_sel", 114, 2, 1))
                        listNewRegisters.Add(New stRegisterList("i2c_sda_filt_sel", 114, 3, 1))
                        listNewRegisters.Add(New stRegisterList("rdson_tc", 138, 2, 6))
                    Case "Evsanor"
                    Case "Rocky"
                    Case "RockyR2"
                    Case "Salem"
                    Case "TerminatorR0"
                End Select
                If chosenRegisterList Is Nothing Then
                    MsgBox("Error: Conversion to " & currentDeviceFamily & " is not supported.", vbCritical)
                    Exit Sub
                End If
                If TargetConfigFile IsNot Nothing Then TargetConfigFile = CType(TargetConfigFile.Clone, String()) ' the family defaults stay unchanged

                Select Case sourceDeviceFamily
                    Case "Acadia"
                        For Each reg In AcadiaRegisterList.Acadia.ConversionRegisterList
                            Dim regValue = SourceConfigFile(reg.Address + 1) & SourceConfigFile(reg.Address)
                            Dim bin_ = Hex2Bin(regValue, -1)
                            Dim extractedSubstring = bin_.Substring(reg.Offset, reg.Length)
                            Dim condensedNumber = Bin2Int(extractedSubstring, False)
                            dictPreviousRegisters.Add(reg.Name, condensedNumber)
                        Next
                    Case "AcadiaR1"
                        For Each reg In AcadiaR1RegisterList.AcadiaR1.ConversionRegisterList
                            Dim regValue = SourceConfigFile(reg.Address + 1) & SourceConfigFile(reg.Address)
                            Dim bin_ = Hex2Bin(regValue, -1)
                            Dim extractedSubstring = bin_.Substring(reg.Offset, reg.Length)
                            Dim condensedNumber = Bin2Int(extractedSubstring, False)
                            dictPreviousRegisters.Add(reg.Name, condensedNumber)
                        Next
                    Case "AcadiaR2"
                        For Each reg In AcadiaR2RegisterList.AcadiaR2.ConversionRegisterList
                            Dim regValue = SourceConfigFile(reg.Address + 1) & SourceConfigFile(reg.Address)
                            Dim bin_ = Hex2Bin(regValue, -1)
                            Dim extractedSubstring = bin_.Substring(reg.Offset, reg.Length)
                            Dim condensedNumber = Bin2Int(extractedSubstring, False)
                            dictPreviousRegisters.Add(reg.Name, condensedNumber)
                        Next
                    Case "Baxter"
                    Case "Comanche"
                    Case "Katahdin"
                    Case "Meldara"
                    Case "MeldaraB"
                    Case "Manhattan"
                    Case "ManhattanSVID"
                        For Each reg In ManhattanSVIDRegisterList.ManhattanSVID.ConversionRegisterList
                            Dim regValue = SourceConfigFile(reg.Address)
                            Dim bin_ = Hex2Bin(regValue, -1)
                            Dim extractedSubstring = bin_.Substring(reg.Offset, reg.Length)
                            Dim condensedNumber = Bin2Int(extractedSubstring, False)
                            dictPreviousRegisters.Add(reg.Name, condensedNumber)
                        Next
                    Case "ManhattanSVIDR1"
                        For Each reg In ManhattanSVIDR1RegisterList.ManhattanSVIDR1.ConversionRegisterList
                            Dim regValue = SourceConfigFile(reg.Address)
                            Dim bin_ = Hex2Bin(regValue, -1)
                            Dim extractedSubstring = bin_.Substring(reg.Offset, reg.Length)
                            Dim condensedNumber = Bin2Int(extractedSubstring, False)
                            dictPreviousRegisters.Add(reg.Name, condensedNumber)
                        Next
                    Case "Evsanor"
                    Case "Rocky"
                    Case "RockyR2"
                    Case "Salem"
                    Case "TerminatorR0"
                End Select

                For Each reg In chosenRegisterList.ConversionRegisterList
                    If dictPreviousRegisters.ContainsKey(reg.Name) Then
                        dictPreviousRegistersStdFormat.Add(reg, dictPreviousRegisters(reg.Name))
                    ElseIf Not listNewRegisters.Contains(reg) Then
                        listNewRegisters.Add(reg)
                    End If
                Next

                If listNewRegisters.Count <> 0 Then
                    Dim addNewRegs As New ConfigFileConverterNewRegisters(listNewRegisters, SourceConfigFile, currentDeviceFamily)
                    If addNewRegs.ShowDialog = DialogResult.OK Then
                        Dim dictUpdatedNewRegisters As New Dictionary(Of stRegisterList, Integer)
                        dictUpdatedNewRegisters = addNewRegs.dictNewRegisters
                        Dim listRegUnchanged As New List(Of stRegisterList)
                        For Each reg In dictUpdatedNewRegisters
                            If reg.Value = -1 Then listRegUnchanged.Add(reg.Key)
                        Next
                        For Each reg In listRegUnchanged
                            dictUpdatedNewRegisters.Remove(reg)
                        Next
                        For Each reg In dictUpdatedNewRegisters
                            If dictPreviousRegistersStdFormat.ContainsKey(reg.Key) Then
                                dictPreviousRegistersStdFormat(reg.Key) = reg.Value
                            Else
                                dictPreviousRegistersStdFormat.Add(reg.Key, reg.Value)
                            End If
                        Next
                    End If
                End If

                UpdateConfigFile(TargetConfigFile, dictPreviousRegistersStdFormat, currentDeviceFamily)

                Dim wr = New System.IO.StreamWriter(openFileDialog2.FileName)

                Dim userPassword As String
                Select Case currentDeviceFamily
                    Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    Case Else
                        userPassword = TargetConfigFile(chosenRegisterList.UserPasswordRegister.Address + 1) + TargetConfigFile(chosenRegisterList.UserPasswordRegister.Address)
                End Select

                Dim index As Integer = 0
                ConfigFile(index) = "//Config File Version : 2.0"
                index += 1
                ConfigFile(index) = "//Device Family : " & cboTargetFamily.Text
                index += 1
                ConfigFile(index) = "//Created Date : " & Date.Now.ToString
                index += 1
                ConfigFile(index) = "//Created by : " & SystemInformation.UserName
                index += 1
                ConfigFile(index) = "//Company : " & GetRegisteredOrganization()
                index += 1

                Dim Mask_index As Integer
                If ((GlobalVariables.Board.UserLevel = "FAE") Or (GlobalVariables.Board.UserLevel = "MOUNTAIN") Or (GlobalVariables.Board.UserLevel = "POWERUSER")) Then
                    For Mask_index = 0 To MaxRegs
                        If GlobalVariables.Board.Customer = "IXVEVO" Then
                            If Mask_index = chosenRegisterList.UserPasswordRegister.Address Then
                                ConfigFile(index) = Hex(Mask_index).PadLeft(4, "0") & " " & userPassword.Substring(2) & " " & AacadiaR2Mask.MaskAcadiaR2HP(Mask_index)
                            ElseIf Mask_index = chosenRegisterList.UserPasswordRegister.Address + 1 Then
                                ConfigFile(index) = Hex(Mask_index).PadLeft(4, "0") & " " & userPassword.Substring(0, 2) & " " & AacadiaR2Mask.MaskAcadiaR2HP(Mask_index)
                            Else
                                ConfigFile(index) = Hex(Mask_index).PadLeft(4, "0") & " " & TargetConfigFile(Mask_index).PadLeft(2, "0") & " " & AacadiaR2Mask.MaskAcadiaR2HP(Mask_index)
                            End If
                            index += 1
                        Else
                            If Mask_index = chosenRegisterList.UserPasswordRegister.Address Then
                                ConfigFile(index) = Hex(Mask_index).PadLeft(4, "0") & " " & userPassword.Substring(2) & " " & AacadiaR2Mask.MaskAcadiaR2Std(Mask_index)
                            ElseIf Mask_index = chosenRegisterList.UserPasswordRegister.Address + 1 Then
                                ConfigFile(index) = Hex(Mask_index).PadLeft(4, "0") & " " & userPassword.Substring(0, 2) & " " & AacadiaR2Mask.MaskAcadiaR2Std(Mask_index)
                            Else
                                ConfigFile(index) = Hex(Mask_index).PadLeft(4, "0") & " " & TargetConfigFile(Mask_index).PadLeft(2, "0") & " " & AacadiaR2Mask.MaskAcadiaR2Std(Mask_index)
                            End If
                            index += 1
                        End If
                    Next
                Else
                    For Mask_index = 0 To MaxRegs
                        'skip reserved register
                        If registerAddresses.Contains(Mask_index) Then

                            If Mask_index = chosenRegisterList.UserPasswordRegister.Address Then
                                ConfigFile(index) = Hex(Mask_index).PadLeft(4, "0") & " " & userPassword.Substring(2) & " " & AacadiaR2Mask.MaskAcadiaR2Std(Mask_index)
                            ElseIf Mask_index = chosenRegisterList.UserPasswordRegister.Address + 1 Then
                                ConfigFile(index) = Hex(Mask_index).PadLeft(4, "0") & " " & userPassword.Substring(0, 2) & " " & AacadiaR2Mask.MaskAcadiaR2Std(Mask_index)
                            Else
                                ConfigFile(index) = Hex(Mask_index).PadLeft(4, "0") & " " & TargetConfigFile(Mask_index).PadLeft(2, "0") & " " & AacadiaR2Mask.MaskAcadiaR2Std(Mask_index)
                            End If
                            index += 1

                        End If
                    Next
                End If

                Select Case currentDeviceFamily
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "Rocky", "RockyR2"
                        wr.WriteLine("//*********************************")
                        wr.WriteLine("// Add comments here.")
                        wr.WriteLine("// Do not edit any line below CRC32")
                        wr.WriteLine("//*********************************")
                        wr.WriteLine("//CRC32 : 0x" & Hex(CalculateCRC32(ConfigFile, index)).PadLeft(8, "0"))
                        For i = 0 To index - 1
                            wr.WriteLine(ConfigFile(i))
                        Next
                    Case "Baxter", "Comanche", "M2", "Katahdin", "Meldara", "MeldaraB", "Manhattan", "ManhattanSVID", "ManhattanSVIDR1", "Salem"
                        index = &H100
                        For i = 0 To index - 1
                            wr.WriteLine(Bin2Hex(Int2Bin(i, 8)) & " " & TargetConfigFile(i) & " " & Masks(i))
                        Next
                End Select

                wr.Close()
            Else
                Exit Sub
            End If
            openFileDialog2.Dispose()
            openFileDialog2 = Nothing
        End If


    End Sub

    Private Sub UpdateConfigFile(ByRef configFile() As String, dictRegisterUpdates As Dictionary(Of stRegisterList, Integer), targetDeviceFamily As String)
        For Each reg In dictRegisterUpdates
            Dim register As stRegisterList = reg.Key
            Dim value As Integer = reg.Value
            Dim assignedConfigFileLocation As String
            If value > Math.Pow(2, register.Length) - 1 Then value = Math.Pow(2, register.Length) - 1
            Select Case targetDeviceFamily
                Case "Acadia", "AcadiaR1", "AcadiaR2", "Rocky", "RockyR2"
                    assignedConfigFileLocation = Hex2Bin(configFile(register.Address + 1), -1) & Hex2Bin(configFile(register.Address), -1)
                    assignedConfigFileLocation = assignedConfigFileLocation.Substring(0, register.Offset) & Int2Bin(value, register.Length) _
                    & assignedConfigFileLocation.Substring(register.Offset + register.Length)
                    configFile(register.Address) = Bin2Hex(assignedConfigFileLocation.Substring(8))
                    configFile(register.Address + 1) = Bin2Hex(assignedConfigFileLocation.Substring(0, 8))
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    assignedConfigFileLocation = Hex2Bin(configFile(register.Address), -1)
                    assignedConfigFileLocation = assignedConfigFileLocation.Substring(0, register.Offset) & Int2Bin(value, register.Length) _
                    & assignedConfigFileLocation.Substring(register.Offset + register.Length)
                    configFile(register.Address) = Bin2Hex(assignedConfigFileLocation)
            End Select
        Next
    End Sub
End Class
