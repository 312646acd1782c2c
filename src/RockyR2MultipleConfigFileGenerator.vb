Imports System.IO

Public Class RockyR2MultipleConfigFileGenerator
    Inherits System.Windows.Forms.Form

    Dim ucProgrammingList(15) As RockyR2ConfigFileListUC
    Dim NoImages As Integer = 1
    Public RockyR2ConfigData(15, 6143) As String
    Dim tooltipNoCRC8Button As New InformationToolTip(0)
    Dim tooltipCRC8Button As New InformationToolTip(1)

    Private Sub btnLoadProduction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadProduction.Click
        Dim line(20000) As String
        Dim index As Integer
        Dim deviceFamily As String

        Dim openFilePath As New OpenFileDialog
        With openFilePath
            .DefaultExt = "mic"
            .Filter = "Multi-Image Config files (*.mic)|*.mic|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
        End With
        If openFilePath.ShowDialog = DialogResult.OK Then
            Me.Text = openFilePath.FileName

            Dim sr As New StreamReader(openFilePath.FileName)
            Try
                Dim tmpline As String
                tmpline = sr.ReadLine()
                While tmpline.Contains("//CRC32 :") = False
                    tmpline = sr.ReadLine()
                End While
                Dim regCRC32 As String = tmpline.Substring(12)

                tmpline = sr.ReadLine()
                If tmpline <> "//MIC File Version : 2.0" Then
                    MsgBox("Ver 2.0 file is required.", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    index = 0
                    While tmpline <> "[End]"
                        line(index) = tmpline
                        index = index + 1
                        tmpline = sr.ReadLine()
                    End While
                    line(index) = tmpline
                    index = index + 1
                End If

                Dim CRC32 As String
                CRC32 = Hex(UtilityModule.CalculateCRC32(line, index)).PadLeft(8, "0")

                If regCRC32 <> CRC32 Then
                    MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                    Exit Sub
                Else
                    sr.DiscardBufferedData()
                    sr.BaseStream.Position = 0
                End If

                tmpline = sr.ReadLine()
                While tmpline.Contains("//CRC32 :") = False
                    tmpline = sr.ReadLine()
                End While
                While tmpline.Contains("//")
                    If tmpline.Contains("Device Family") Then
                        deviceFamily = tmpline.Substring(18)
                    End If
                    tmpline = sr.ReadLine()
                End While
                If deviceFamily <> "RockyR2" Then
                    MsgBox("Error: This is not an Rocky R2 multi image configuration file.")
                    Exit Sub
                End If

                tmpline = sr.ReadLine()
                UtilityModule.SetValue(nudProgMax, UtilityModule.Hex2Int(tmpline.Substring(4, 1)))
                tmpline = sr.ReadLine()
                While tmpline.Contains("[Image") = False
                    tmpline = sr.ReadLine()
                End While

                While tmpline <> "[End]"
                    Dim imageNumber As Integer
                    imageNumber = CInt(tmpline.Substring(7, 2))
                    tmpline = sr.ReadLine()
                    ucProgrammingList(imageNumber).lblConfigFile.Text = tmpline.Substring(14)
                    If tmpline.Substring(14) = "Click to select a config file" Then
                        ucProgrammingList(imageNumber).lblConfigFile.ForeColor = Color.Blue
                    Else
                        ucProgrammingList(imageNumber).lblConfigFile.ForeColor = Color.Black
                    End If
                    For i = 0 To (6144 \ 16) - 1
                        tmpline = sr.ReadLine()
                        For j = 0 To 15
                            RockyR2ConfigData(imageNumber, i * 16 + j) = tmpline.Substring(j * 3, 2)
                        Next j
                    Next i
                    tmpline = sr.ReadLine()
                End While

            Catch exceptionObject As Exception
                MsgBox("The config file is corrupted!", MsgBoxStyle.Critical)
                Exit Sub
            Finally
                sr.Close()
            End Try

            Me.Text = "MIC File - " & openFilePath.FileName
            Dim pos As Integer = 1
            For i = 1 To openFilePath.FileName.Length
                If Mid(openFilePath.FileName, i, 1) = "\" Then
                    pos = i
                End If
            Next
            openFilePath.InitialDirectory = Mid(openFilePath.FileName, 1, pos - 1)
        End If

        openFilePath.Dispose()
        openFilePath = Nothing

    End Sub

    Private Sub btnSaveProduction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveFileWithOutCRC8.Click, btnSaveFileWithCRC8.Click
        Dim i, j, index As Integer
        Dim saveFilePath As New SaveFileDialog
        Dim strtmp As String
        Dim line(20000) As String
        Dim spaceSign As Integer = 0
        Dim command01, command00, command02 As String
        Dim reg As Microsoft.Win32.RegistryKey

        Dim btnPress As Button = sender
        Dim CRC8 As Boolean = False
        If btnPress.Name = btnSaveFileWithCRC8.Name Then
            CRC8 = True
        Else
            CRC8 = False
        End If

        If System.Environment.Is64BitOperatingSystem = True Then
            reg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
        Else
            reg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
        End If

        With saveFilePath
            .DefaultExt = "mic"
            .Filter = "Multi-Image Config files (*.mic)|*.mic|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With

        Dim cultureWordMIC As Globalization.CultureInfo
        cultureWordMIC = Globalization.CultureInfo.CreateSpecificCulture("en-us")

        If saveFilePath.ShowDialog = DialogResult.OK Then
            Dim sw As New StreamWriter(saveFilePath.FileName)
            Me.Text = saveFilePath.FileName.Substring(saveFilePath.FileName.LastIndexOf("\") + 1)

            line(spaceSign) = "//MIC File Version : 2.0"
            spaceSign += 1
            line(spaceSign) = "//Device Family : " & "RockyR2"
            spaceSign += 1
            line(spaceSign) = "//Created Date : " & Date.Now.ToString("G", cultureWordMIC)
            spaceSign += 1
            line(spaceSign) = "//Created by : " & SystemInformation.UserName
            spaceSign += 1
            line(spaceSign) = "//Company : " & GetRegisteredOrganization()
            spaceSign += 1
            line(spaceSign) = "//Image Count : " & NoImages.ToString
            spaceSign += 1
            line(spaceSign) = "[CNFG]"
            spaceSign += 1

            command02 = "0" + Hex(nudProgMax.Value)
            command01 = "00"
            command00 = "00"

            line(spaceSign) = command01 & " " & command02 & " " & command00
            spaceSign += 1
            line(spaceSign) = "[Mask]"
            spaceSign += 1
            For i = 0 To 383
                strtmp = RockyR2RegisterList.RockyR2.Mask(i * 16)
                For j = 1 To 15
                    strtmp = strtmp & " " & RockyR2RegisterList.RockyR2.Mask(i * 16 + j)
                Next
                line(spaceSign) = strtmp
                spaceSign += 1
            Next

            For ImActive = 0 To NoImages - 1
                If ucProgrammingList(ImActive).lblConfigFile.Text = "Click to select a config file" And ImActive <= 2 Then
                    If NoImages > 3 Then
                        If CRC8 Then
                            line(spaceSign) = "[Image " + ImActive.ToString().PadLeft(2, "0") + "] - 0x" + RockyR2CRC8(3) 'use offset 3 config file for offset 0,1,2
                        Else
                            line(spaceSign) = "[Image " + ImActive.ToString().PadLeft(2, "0") + "]"
                        End If
                        spaceSign += 1
                        line(spaceSign) = "Config File : " & ucProgrammingList(3).lblConfigFile.Text
                        spaceSign += 1
                        For i = 0 To 383
                            strtmp = RockyR2ConfigData(3, i * 16) 'RockyR2ConfigData for index: 0 to 2, assign offset 3 config file 
                            For j = 1 To 15
                                strtmp = strtmp & " " & RockyR2ConfigData(3, i * 16 + j)
                            Next
                            line(spaceSign) = strtmp
                            spaceSign += 1
                        Next
                    End If
                Else
                    If CRC8 Then
                        line(spaceSign) = "[Image " + ImActive.ToString().PadLeft(2, "0") + "] - 0x" + RockyR2CRC8(ImActive)
                    Else
                        line(spaceSign) = "[Image " + ImActive.ToString().PadLeft(2, "0") + "]"
                    End If
                    spaceSign += 1
                    line(spaceSign) = "Config File : " & ucProgrammingList(ImActive).lblConfigFile.Text
                    spaceSign += 1
                    For i = 0 To 383
                        strtmp = RockyR2ConfigData(ImActive, i * 16)
                        For j = 1 To 15
                            strtmp = strtmp & " " & RockyR2ConfigData(ImActive, i * 16 + j)
                        Next
                        line(spaceSign) = strtmp
                        spaceSign += 1
                    Next
                End If
            Next

            line(spaceSign) = "[End]"
            spaceSign += 1
            sw.WriteLine("//*********************************")
            sw.WriteLine("// Add comments here.")
            sw.WriteLine("// Do not edit any line below CRC32")
            sw.WriteLine("//*********************************")
            sw.WriteLine("//CRC32 : " + "0x" + Hex(UtilityModule.CalculateCRC32(line, spaceSign)).PadLeft(8, "0"))
            For index = 0 To spaceSign - 1
                sw.WriteLine(line(index))
            Next
            sw.Close()
            'setup folder that openfiledialog opens up
            Dim pos As Integer = 1
            For i = 1 To saveFilePath.FileName.Length
                If Mid(saveFilePath.FileName, i, 1) = "\" Then
                    pos = i
                End If
            Next
            saveFilePath.InitialDirectory = Mid(saveFilePath.FileName, 1, pos - 1)
        End If

        saveFilePath.Dispose()
        saveFilePath = Nothing
    End Sub

    Private Sub RockyR2MultipleConfigFileGenerator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i = 0 To 15
            For j = 0 To 6143
                RockyR2ConfigData(i, j) = "00"
            Next
        Next
        timerMICFile.Enabled = True

        tooltipNoCRC8Button = New InformationToolTip(0)
        Me.Controls.Add(tooltipNoCRC8Button)
        tooltipNoCRC8Button.Location = New Point(313, 95)
        tooltipNoCRC8Button.Visible = False

        tooltipCRC8Button = New InformationToolTip(1)
        Me.Controls.Add(tooltipCRC8Button)
        tooltipCRC8Button.Location = New Point(492, 95)
        tooltipCRC8Button.Visible = False

    End Sub

    Private Sub AddListHeader()
        Dim header As Label
        header = New Label
        With header
            .AutoSize = False
            .Anchor = AnchorStyles.None
            .BackColor = Color.Lavender
            .BorderStyle = BorderStyle.FixedSingle
            .Font = New Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .ForeColor = Color.Black
            .Location = New System.Drawing.Point(2 * Xscale, 3 * Yscale)
            .Size = New System.Drawing.Size(25 * Xscale, 18 * Yscale)
            .Text = "No"
            .Name = "lblNo"
            .TextAlign = ContentAlignment.MiddleCenter
        End With
        Me.Panel1.Controls.Add(header)
        header = New Label
        With header
            .AutoSize = False
            .Anchor = AnchorStyles.None
            .BackColor = Color.Lavender
            .BorderStyle = BorderStyle.FixedSingle
            .Font = New Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .ForeColor = Color.Black
            .Location = New System.Drawing.Point(29 * Xscale, 3 * Yscale)
            .Size = New System.Drawing.Size(420 * Xscale, 18 * Yscale)
            .Text = "Configuration File List"
            .Name = "lblConfigList"
            .TextAlign = ContentAlignment.MiddleCenter
        End With
        Me.Panel1.Controls.Add(header)
    End Sub

    Private Sub AddConfigFileList()
        Dim lineCount As Integer
        Dim itemCount As Integer = nudProgMax.Value

        Dim top As Integer = 3

        Dim bvoltage() As String
        Dim ucConfig As RockyR2ConfigFileListUC
        For i As Integer = 0 To 15
            ucProgrammingList(i) = Nothing
        Next
        bvoltage = {"0.845KΩ", "1.30KΩ", "1.78KΩ", "2.32KΩ", "2.87KΩ", "3.48KΩ", "4.12KΩ", "4.75KΩ", "5.49KΩ", "6.19KΩ", "6.98KΩ", "7.87KΩ", "8.87KΩ", "10.0KΩ", "11.0KΩ", "12.1KΩ"}
        For lineCount = 0 To itemCount - 1
            ucConfig = New RockyR2ConfigFileListUC
            ucConfig.Location = New Point(2 * Xscale, top * Yscale)
            ucConfig.lblConfigFile.Tag = lineCount.ToString

            ucProgrammingList(lineCount) = ucConfig
            epMicFile.SetError(ucProgrammingList(lineCount).lblConfigFile, "")
            Panel1.Controls.Add(ucConfig)

            ucProgrammingList(lineCount).lblConfigNo.Text = lineCount.ToString

            ucProgrammingList(lineCount).lblProg.Text = bvoltage(lineCount)

            If lineCount <= 2 Then
                ucProgrammingList(lineCount).chkAcceptTempRange.Enabled = True
                ucProgrammingList(lineCount).lblConfigFile.Enabled = False 'disable select button
                epMicFile.SetError(ucProgrammingList(lineCount).lblConfigFile, "Offset 0, 1, 2 cannot be used between -40°C to 0°C.")
            Else
                ucProgrammingList(lineCount).chkAcceptTempRange.Visible = False
            End If

            top = top + 23 * Yscale
        Next

    End Sub

    Private Sub nudProgMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudProgMax.ValueChanged

        Me.Text = "Rocky MIC File Generator"
        Panel1.Controls.Clear()

        NoImages = nudProgMax.Value
        AddConfigFileList()

    End Sub

    Private Function GetWordRegisterData(deviceIndex As Integer, address As Integer) As String
        address = address - address Mod 2
        'low byte address = high byte address + 1
        GetWordRegisterData = Device(deviceIndex).Buffer(address + 1) & Device(deviceIndex).Buffer(address)
    End Function

    Private Sub timerMICFile_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerMICFile.Tick
        Dim tmp As String
        tmp = "Click to select a config file"
        Dim imActive As Integer
        'error if there is any empty image, except for the case that 3 images is used in MIC file
        If Not (NoImages > 3) Then 'only used for NoImages <= 3

            For imActive = 0 To NoImages - 1
                If Not ucProgrammingList(imActive).ConfigFileEnabled Or ucProgrammingList(imActive).lblConfigFile.Text = tmp Then
                    btnSaveFileWithOutCRC8.Enabled = False
                    btnSaveFileWithCRC8.Enabled = False
                    Exit Sub
                Else
                    btnSaveFileWithOutCRC8.Enabled = True
                    btnSaveFileWithCRC8.Enabled = True
                    Continue For
                End If
            Next

        Else 'Only used for NoImages >= 4

            For i As Integer = 0 To 2
                If ucProgrammingList(i).ConfigFileEnabled = True And ucProgrammingList(i).lblConfigFile.Text = tmp Then
                    btnSaveFileWithOutCRC8.Enabled = False
                    btnSaveFileWithCRC8.Enabled = False
                    Exit Sub 'once not to be saved, exit 
                End If
            Next

            For imActive = 3 To NoImages - 1
                If ucProgrammingList(imActive).lblConfigFile.Text = tmp Then
                    btnSaveFileWithOutCRC8.Enabled = False
                    btnSaveFileWithCRC8.Enabled = False
                    Exit For
                Else
                    btnSaveFileWithOutCRC8.Enabled = True
                    btnSaveFileWithCRC8.Enabled = True
                    Continue For
                End If
            Next
        End If

    End Sub

    Private Function RockyR2CRC8(ByVal index As Integer) As String
        Dim i As Integer
        Dim line(7000) As String, line2 As String = ""
        Dim pmbusLineSeparate(4000) As Byte
        Dim k As Integer = 0 'array cursor variable for lineSeparate

        For i = 0 To 6143
            line(i) = RockyR2ConfigData(index, i)
        Next
        For i = 0 To 6143
            If RockyR2RegisterList.RockyR2.isOTP.Contains(i) Then 'adjust for eFuse: pmbus sequence is high byte then low byte
                If (i >= RockyR2RegisterList.RockyR2.L0_PMBusStart And i <= RockyR2RegisterList.RockyR2.L0_PMBusEnd) Or
                   (i >= RockyR2RegisterList.RockyR2.L1_PMBusStart And i <= RockyR2RegisterList.RockyR2.L1_PMBusEnd) Or
                   (i >= RockyR2RegisterList.RockyR2.L2_PMBusStart And i <= RockyR2RegisterList.RockyR2.L2_PMBusEnd) Or
                   (i >= RockyR2RegisterList.RockyR2.L3_PMBusStart And i <= RockyR2RegisterList.RockyR2.L3_PMBusEnd) Or
                    (i >= RockyR2RegisterList.RockyR2.LdoPMBusStart And i <= RockyR2RegisterList.RockyR2.LdoPMBusEnd) Then
                    line2 = UtilityModule.PMBusPackData(line, "RockyR2", i, line2)
                    If i = RockyR2RegisterList.RockyR2.L0_CMD_MFR_FCCM.Address Or
                        i = RockyR2RegisterList.RockyR2.L1_CMD_MFR_FCCM.Address Or
                        i = RockyR2RegisterList.RockyR2.L2_CMD_MFR_FCCM.Address Or
                        i = RockyR2RegisterList.RockyR2.L3_CMD_MFR_FCCM.Address Or
                        i = RockyR2RegisterList.RockyR2.LDO_CMD_MFR_LDO_MARGIN.Address Then 'at the end of the L_X_CMD_MFR_FCCM register, the low byte and high byte is formed. Output value to array based on the sequence: Reg(i+1) then Reg(i).
                        If (line2.Length Mod 8 <> 0) Then
                            line2 = line2.PadLeft(((line2.Length \ 8) * 8) + 8, "0")
                        End If
                        Dim line3 As String
                        Do While line2.Length >= 8
                            line3 = UtilityModule.Bin2Hex(line2.Substring(line2.Length - 8, 8))
                            line2 = line2.Substring(0, line2.Length - 8)
                            pmbusLineSeparate(k) = UtilityModule.Hex2Int(line3)
                            k = k + 1
                        Loop
                    End If
                Else
                    pmbusLineSeparate(k) = UtilityModule.Hex2Int(line(i))
                    k = k + 1
                End If
            End If
        Next
        RockyR2CRC8 = UtilityModule.Bin2Hex(UtilityModule.Int2Bin(UtilityModule.CRC8(pmbusLineSeparate, k), 8))
        RockyR2CRC8 = RockyR2CRC8.PadLeft(2, "0")
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For i = 0 To 15
            MsgBox(RockyR2CRC8(i))
        Next
    End Sub

    Private Sub btnSaveFileWithOutCRC8_MouseEnter(sender As Object, e As EventArgs) Handles btnSaveFileWithOutCRC8.MouseEnter
        If Me.btnSaveFileWithOutCRC8.Enabled Then
            tooltipNoCRC8Button.Visible = True
            tooltipNoCRC8Button.BringToFront()
            tooltipNoCRC8Button.Size = New Size(277, 90)
            tooltipNoCRC8Button.Location = New Point(btnSaveFileWithOutCRC8.Location.X - 50, btnSaveFileWithOutCRC8.Location.Y - tooltipNoCRC8Button.Size.Height)
        End If
    End Sub

    Private Sub btnSaveFileWithOutCRC8_MouseLeave(sender As Object, e As EventArgs) Handles btnSaveFileWithOutCRC8.MouseLeave
        tooltipNoCRC8Button.Visible = False
    End Sub

    Private Sub btnSaveFileWithCRC8_MouseEnter(sender As Object, e As EventArgs) Handles btnSaveFileWithCRC8.MouseEnter
        If Me.btnSaveFileWithCRC8.Enabled Then
            tooltipCRC8Button.Visible = True
            tooltipCRC8Button.BringToFront()
            tooltipCRC8Button.Size = New Size(277, 125)
            tooltipCRC8Button.Location = New Point(btnSaveFileWithCRC8.Location.X - 100, btnSaveFileWithCRC8.Location.Y - tooltipCRC8Button.Size.Height)
        End If
    End Sub

    Private Sub btnSaveFileWithCRC8_MouseLeave(sender As Object, e As EventArgs) Handles btnSaveFileWithCRC8.MouseLeave
        tooltipCRC8Button.Visible = False
    End Sub
End Class
