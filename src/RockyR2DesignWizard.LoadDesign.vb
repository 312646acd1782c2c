' Loads a saved design into the wizard's DeviceInDesign object and puts the per-rail form controls
' and register names into indexed lists. LoadDefaultDesign builds the path of a bundled design
' from a number picked in a dialog. LoadSelectedDesign takes a path from a file dialog. Both hand
' the path to LoadDesignFile, which checks the header and version, then reads a device section and
' one section per loop into name/value dictionaries and applies them to DeviceInDesign and its
' loops through reflection. GroupLoopSettings must run before any code indexes the grouped lists,
' and it also wires the change handlers.
Imports System.IO
Imports System.Reflection

Partial Public Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

#Region "Load Design File (code shared with other devices and different from each other)"

    ''' <summary>
    ''' Picks a bundled design by number and loads it. defaultFileNo starts at 6, so if
    ''' loadBaseFileForm already exists and is not disposed, no dialog is shown and entry 6 is
    ''' loaded.
    ''' </summary>
    Private Sub LoadDefaultDesign()
        Dim defaultFileNo As Integer = 6
        Dim DefaultPCDFile As String

        ' A new selection dialog is created and shown modally only when there is no live form; its
        ' FileNo becomes the choice.
        If loadBaseFileForm Is Nothing OrElse loadBaseFileForm.IsDisposed = True Then
            loadBaseFileForm = New RockyR2DefaultPCDFile
            loadBaseFileForm.ShowDialog()
            defaultFileNo = loadBaseFileForm.FileNo
        End If
        ' The form is disposed in both branches, so the next call always takes the first branch
        ' and shows a fresh dialog.
        loadBaseFileForm.Dispose()

        ' A FileNo of -1 from the dialog means nothing should be loaded.
        If defaultFileNo = -1 Then
            Exit Sub
        End If

        ' Keeps the executable path up to and including its last backslash, so the design
        ' subfolder is looked up beside the executable.
        DefaultPCDFile = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\") + 1) + "Standard Rocky Design Files\"
        ' Only numbers 1 to 17 append a file name. Any other value leaves the path pointing at the
        ' folder itself, which File.Exists reports as False, so nothing is loaded and no message
        ' appears.
        Select Case defaultFileNo
            Case 1
                DefaultPCDFile += "IRPS5401MXI03_c_config -001_8870.pcd" 'PCB #1 - 88.70mohm
            Case 2
                DefaultPCDFile += "IRPS5401MXI03_D_config -002_10000.pcd" 'PCB #3 - 100 mohm
            Case 3
                DefaultPCDFile += "IRPS5401MXI03_E_config -003_11000.pcd" 'PCB #4 - 110 mOhm
            Case 4
                DefaultPCDFile += "IRPS5401MXI03_3_config -004_2320.pcd" 'PCB #6 - 23.2 mOhm
            Case 5
                DefaultPCDFile += "IRPS5401MXI03_4_config -005_2870.pcd" 'PCB #7 - 28.7 mOhm
            Case 6
                DefaultPCDFile += "IRPS5401MXI03_5_config -006_3480.pcd" 'PCB #8 - 34.8 mOhm
            Case 7
                DefaultPCDFile += "IRPS5401MXI03_6_config -007_4120.pcd" 'PCB #9 - 41.2 mOhm
            Case 8
                DefaultPCDFile += "IRPS5401MXI03_7_config -008_4750.pcd" 'PCB #10 - 47.5 mOhm
            Case 9
                DefaultPCDFile += "IRPS5401MXI03_8_config -009_5490.pcd" 'PCB #11 - 54.9 mOhm
            Case 10
                DefaultPCDFile += "IRPS5401MXI03_9_config -010_6190.pcd" 'PCB #12 - 61.9 mOhm
            Case 11
                DefaultPCDFile += "IRPS5401MXI03_A_config -011_6980.pcd" 'PCB #13 - 69.8 mOhm
            Case 12
                DefaultPCDFile += "IRPS5401MXI03_B_config -012_7870.pcd" 'PCB #17 - 78.70 mOhm
            Case 13
                DefaultPCDFile += "Config_Cyclone10CL016Dense_Option1.pcd"
            Case 14
                DefaultPCDFile += "Config_5Vexternal_CycloneLowEnd.pcd"
            Case 15
                DefaultPCDFile += "Config_5Vexternal_CycloneHighEnd.pcd"
            Case 16
                DefaultPCDFile += "ZYNQ7_Config.pcd"
            Case 17
                DefaultPCDFile += "Spartan7_config2.pcd"
        End Select

        ' A missing file is skipped silently. Any exception that escapes LoadDesignFile is
        ' reported as a corrupted design.
        If File.Exists(DefaultPCDFile) = True Then
            Try
                LoadDesignFile(DefaultPCDFile)
            Catch ex As Exception
                MsgBox("Design file is corrupted.", MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lets the user browse for a design file and passes the chosen path to LoadDesignFile.
    ''' CheckFileExists is False, so a typed name that does not exist is accepted here.
    ''' File.OpenText then fails inside LoadDesignFile, whose own handler reports it.
    ''' </summary>
    Private Sub LoadSelectedDesign()
        Dim OpenDesignFile As New OpenFileDialog
        Dim CurrentLoop As Integer = 0
        Dim currentDevice As Integer = 0
        Dim DeviceClassType As Type = GetType(DeviceClass)
        Dim LoopClassType As Type = GetType(DeviceClass.LoopClass)

        With OpenDesignFile
            .DefaultExt = "pcd"
            .Filter = "PowIRCenter Design Files (*.pcd)|*.pcd|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
        End With

        ' Cancelling the dialog loads nothing.
        If OpenDesignFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            LoadDesignFile(OpenDesignFile.FileName)
            OpenDesignFile.Dispose()
            OpenDesignFile = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Parses a version 4 design file. The first line must carry the expected marker and "Version
    ''' N". It is followed by blocks that each start at a line containing "DeviceClass" and hold
    ''' "Name: value" lines. After those come sections whose header line contains "LoopClass1",
    ''' "LoopClass2" and so on, one for each loop the device reports. Values go into DeviceInDesign
    ''' only through writable properties found by reflection. DesignLoaded becomes True only when
    ''' the whole file is read without an error leaving the outer Try.
    ''' </summary>
    Private Sub LoadDesignFile(ByRef designFile As String)
        Dim LoadDesign As New OpenFileDialog
        Dim CurrentLoop As Integer = 0
        Dim ReadDesignFile As StreamReader
        Dim Line As String
        Dim outputText As String
        Dim Version As Integer = 0
        Dim Family As String
        Dim BufferArrary() As String
        Dim linecount As Integer
        Dim charcount As Integer
        Dim currentDevice As Integer = 0
        Dim DeviceClassType As Type = GetType(DeviceClass)
        Dim LoopClassType As Type = GetType(DeviceClass.LoopClass)

        Try
            ReadDesignFile = File.OpenText(designFile)

            ' The header line is tested for the marker text. Any other file is rejected before
            ' anything is changed.
            Line = ReadDesignFile.ReadLine 'Reads first line of design file to check if file is recognized
            If Line.Contains("IXLAVO GardeTo Design File") = False Then
                MsgBox("Incorrect design file.", MsgBoxStyle.Information)
                ReadDesignFile.Close()
                Exit Sub
            End If

            ' The version is the text after "Version ", which is 8 characters long. For example, a
            ' header ending in "Version 4" yields "4" and then 4. Non-numeric text makes CInt
            ' throw, which goes to the outer Catch.
            Version = CInt(Line.Substring(Line.IndexOf("Version ") + 8))

            Select Case Version
                Case 2
                    MsgBox("This file version is not supported")
                    ReadDesignFile.Close()
                    Exit Sub
                Case 3
                    MsgBox("This file version is not supported")
                    ReadDesignFile.Close()
                    Exit Sub
                Case 4

                    ' The test starts on the header line itself, so lines are skipped only while
                    ' the current line is blank or contains "//".
                    While Line = "" Or Line.Contains("//")
                        Line = ReadDesignFile.ReadLine
                    End While

                    ' One more line is read and discarded before the device blocks begin.
                    Line = ReadDesignFile.ReadLine 'Rocky8 family

                    ' Each pass handles one device block until the stream is exhausted. Every
                    ' block writes into the same DeviceInDesign, so a value from a later block
                    ' replaces an earlier one.
                    Do While ReadDesignFile.Peek <> -1
                        ' Lines before the block marker are ignored. If the file ends first,
                        ' ReadLine returns Nothing and Contains throws into the outer Catch.
                        Do
                            Line = ReadDesignFile.ReadLine
                        Loop Until Line.Contains("DeviceClass")

                        Dim DeviceProperty As String
                        ' Values are collected first and applied together after the block ends. A
                        ' duplicate typed property name makes Add throw inside the inner Try, so
                        ' the first value is kept.
                        Dim PropertyValueMapping As New Dictionary(Of String, Object)

                        ' Each pass reads one property line. The block ends when the next line
                        ' starts with "/", which is tested by peeking without consuming it.
                        Do
                            Line = ReadDesignFile.ReadLine
                            ' The property name is the text before the first colon. A line without
                            ' a colon makes Substring throw, which ends the whole load in the
                            ' outer Catch.
                            DeviceProperty = Line.Substring(0, Line.IndexOf(":"))

                            If DeviceProperty = "Family" Then
                                ' Family is the text after the first space, so "Family: RockyR2"
                                ' gives "RockyR2". It is declared outside the block loop and keeps
                                ' its value into later blocks.
                                Family = Line.Substring(Line.IndexOf(" ") + 1)
                            ElseIf DeviceProperty = "Buffer" Then
                                ' The Buffer lines are decoded only when a matching Family line
                                ' came earlier. Otherwise only a message is shown and parsing
                                ' carries on.
                                If Family = "RockyR2" Then

                                    ' Holds 6144 entries, which is 384 text lines of 16
                                    ' two-character fields each.
                                    ReDim BufferArrary(6143)
                                    Try
                                        For linecount = 0 To 383
                                            Line = ReadDesignFile.ReadLine()
                                            For charcount = 0 To 15
                                                BufferArrary(linecount * 16 + charcount) = Line.Substring(charcount * 3, 2)

                                                If (linecount * 16 + charcount) = 1729 Then
                                                    Dim breakMarker As Integer = 1
                                                End If

                                            Next
                                        Next
                                    Catch ex As Exception
                                    End Try

                                Else
                                    MsgBox("This is not a Rocky R2 design file")
                                End If

                                ' The array is stored under BufferLoadDesign, so the property with
                                ' that name receives it instead of a property called Buffer.
                                DeviceProperty = "BufferLoadDesign"
                                PropertyValueMapping.Add(DeviceProperty, BufferArrary)
                            Else
                                Try
                                    ' The property's declared type decides the conversion. A name
                                    ' DeviceClass lacks gives Nothing, and the next line throws
                                    ' into the empty Catch, so unknown lines are ignored. Types
                                    ' other than the six listed are ignored as well.
                                    Dim DevicePropertyType As PropertyInfo = DeviceClassType.GetProperty(DeviceProperty)
                                    Dim ClassPropertyType As String = DevicePropertyType.PropertyType.Name
                                    Select Case ClassPropertyType
                                        Case "Byte"
                                            ' The value starts two characters after the colon,
                                            ' skipping the colon and one space. So "Vin: 12"
                                            ' yields "12". A value that cannot convert is dropped
                                            ' by the empty Catch.
                                            Dim value As Byte = CByte(Line.Substring(Line.IndexOf(":") + 2))
                                            PropertyValueMapping.Add(DeviceProperty, value)
                                        Case "Boolean"
                                            Dim value As Boolean = CBool(Line.Substring(Line.IndexOf(":") + 2))
                                            PropertyValueMapping.Add(DeviceProperty, value)
                                        Case "Double"
                                            Dim value As Double = CDbl(Line.Substring(Line.IndexOf(":") + 2))
                                            PropertyValueMapping.Add(DeviceProperty, value)
                                        Case "Int32"
                                            Dim value As Integer = CInt(Line.Substring(Line.IndexOf(":") + 2))
                                            PropertyValueMapping.Add(DeviceProperty, value)
                                        Case "Single"
                                            Dim value As Single = CSng(Line.Substring(Line.IndexOf(":") + 2))
                                            PropertyValueMapping.Add(DeviceProperty, value)
                                        Case "String"
                                            Dim value As String = Line.Substring(Line.IndexOf(":") + 2)
                                            PropertyValueMapping.Add(DeviceProperty, value)
                                    End Select
                                Catch ex As Exception
                                End Try
                            End If


                        Loop Until ChrW(ReadDesignFile.Peek) = "/"

                        Dim mappedKVP As KeyValuePair(Of String, Object)
                        ' Applies the collected values to DeviceInDesign. Properties that exist
                        ' but are read-only are left unchanged.
                        For Each mappedKVP In PropertyValueMapping
                            Dim devicePropertyInfo As PropertyInfo
                            devicePropertyInfo = DeviceClassType.GetProperty(mappedKVP.Key)
                            If (devicePropertyInfo IsNot Nothing) And (devicePropertyInfo.CanWrite = True) Then
                                devicePropertyInfo.SetValue(DeviceInDesign, mappedKVP.Value, Nothing)
                            End If
                        Next

                        ' NumberOfLoops is read after the device values are applied, so a
                        ' NumberOfLoops line in the device section decides how many loop sections
                        ' follow. The loop index is zero-based, while section names are one-based.
                        For CurrentLoop = 0 To DeviceInDesign.NumberOfLoops - 1
                            Dim PropertyValueMap As New Dictionary(Of String, Object)
                            ' For example, CurrentLoop 0 searches for a header containing
                            ' "LoopClass1".
                            Dim ClassName As String = "LoopClass" + CStr(CurrentLoop + 1)

                            Do
                                Line = ReadDesignFile.ReadLine
                                ' If the end of the file or another device block comes before the
                                ' expected loop header, the load stops with a message.
                                ' DesignLoaded is not set, but the values already applied stay in
                                ' DeviceInDesign.
                                If ReadDesignFile.EndOfStream = True Or Line.Contains("DeviceClass") = True Then
                                    outputText = outputText + "This design file does not contain a " + ClassName + " for Device" + CStr(GlobalVariables.Device.Count) + Environment.NewLine
                                    MsgBox(outputText)
                                    ReadDesignFile.Close()
                                    Exit Sub
                                End If
                            Loop Until Line.Contains(ClassName)

                            Do
                                Line = ReadDesignFile.ReadLine

                                ' Loop property names use the same text-before-colon rule as
                                ' device properties. A line without a colon ends the load in the
                                ' outer Catch.
                                DeviceProperty = Line.Substring(0, Line.IndexOf(":"))

                                ' The next 10 lines each hold five space-separated byte values,
                                ' giving 50 entries at index linecount*5+k. After the inner For,
                                ' charcount is 4, so the text left on the line fills slot 4. For
                                ' example, "10 20 30 40 50" on the first line fills indexes 0 to
                                ' 4.
                                If DeviceProperty = "PresetPIDs" Then
                                    Dim PIDPresetArray(49) As Byte
                                    For linecount = 0 To 9
                                        Line = ReadDesignFile.ReadLine
                                        For charcount = 0 To 3
                                            PIDPresetArray(linecount * 5 + charcount) = CByte(Line.Substring(0, Line.IndexOf(" ")))
                                            Line = Line.Substring(Line.IndexOf(" ") + 1)
                                        Next
                                        PIDPresetArray(linecount * 5 + charcount) = CByte(Line)
                                    Next

                                    DeviceProperty = "PresetPIDLoadDesign"
                                    PropertyValueMap.Add(DeviceProperty, PIDPresetArray)

                                ElseIf DeviceProperty = "PresetATAs" Then
                                    ' The next 10 lines each give six strings, 60 in all. A line
                                    ' of exactly three spaces fills its six slots with "0".
                                    Dim ATAPresetArray(59) As String
                                    For linecount = 0 To 9
                                        Line = ReadDesignFile.ReadLine
                                        If Line = "   " Then
                                            For charcount = 0 To 5
                                                ATAPresetArray(linecount * 6 + charcount) = CStr(0)
                                            Next
                                        Else
                                            ' Five space-separated tokens are split off. charcount
                                            ' then equals 5, so the remainder of the line lands in
                                            ' the sixth slot.
                                            For charcount = 0 To 4
                                                ATAPresetArray(linecount * 6 + charcount) = Line.Substring(0, Line.IndexOf(" "))
                                                Line = Line.Substring(Line.IndexOf(" ") + 1)
                                            Next
                                            ATAPresetArray(linecount * 6 + charcount) = Line
                                        End If
                                    Next

                                    DeviceProperty = "PresetATALoadDesign"
                                    PropertyValueMap.Add(DeviceProperty, ATAPresetArray)

                                Else
                                    ' The file's NoLoop name is mapped onto the loop class's
                                    ' NumberOfLoops property.
                                    If DeviceProperty = "NoLoop" Then
                                        DeviceProperty = "NumberOfLoops"
                                    End If

                                    Try
                                        ' Type lookup and conversion work as in the device
                                        ' section, but against LoopClass. Unknown names and bad
                                        ' values are dropped silently.
                                        Dim DevicePropertyType As PropertyInfo = LoopClassType.GetProperty(DeviceProperty)
                                        Dim ClassPropertyType As String = DevicePropertyType.PropertyType.Name
                                        Select Case ClassPropertyType
                                            Case "Byte"
                                                Dim value As Byte = CByte(Line.Substring(Line.IndexOf(":") + 2))
                                                PropertyValueMap.Add(DeviceProperty, value)
                                            Case "Boolean"
                                                Dim value As Boolean = CBool(Line.Substring(Line.IndexOf(":") + 2))
                                                PropertyValueMap.Add(DeviceProperty, value)
                                            Case "Double"
                                                Dim value As Double = CDbl(Line.Substring(Line.IndexOf(":") + 2))
                                                PropertyValueMap.Add(DeviceProperty, value)
                                            Case "Int32"
                                                Dim value As Integer = CInt(Line.Substring(Line.IndexOf(":") + 2))
                                                PropertyValueMap.Add(DeviceProperty, value)
                                            Case "Single"
                                                Dim value As Single = CSng(Line.Substring(Line.IndexOf(":") + 2))
                                                PropertyValueMap.Add(DeviceProperty, value)
                                            Case "String"
                                                Dim value As String = Line.Substring(Line.IndexOf(":") + 2)
                                                PropertyValueMap.Add(DeviceProperty, value)
                                        End Select
                                    Catch ex As Exception
                                    End Try
                                End If
                            Loop Until ChrW(ReadDesignFile.Peek) = "/" Or ReadDesignFile.EndOfStream = True

                            Dim loopKVP As KeyValuePair(Of String, Object)
                            ' A loop section ends when the next line starts with "/" or the file
                            ' ends. Its values are then applied to the loop at the same zero-based
                            ' index.
                            For Each loopKVP In PropertyValueMap
                                Dim devicePropertyInfo As PropertyInfo
                                devicePropertyInfo = LoopClassType.GetProperty(loopKVP.Key)
                                If (devicePropertyInfo IsNot Nothing) And (devicePropertyInfo.CanWrite = True) Then
                                    devicePropertyInfo.SetValue(DeviceInDesign.LoopNumber(CurrentLoop), loopKVP.Value, Nothing)
                                End If
                            Next

                            PropertyValueMap.Clear() 'Clear dictionary for next loop to use

                        Next
                    Loop
                ' Any version other than 2, 3 or 4 reads no data, and the load stops before the
                ' line that sets DesignLoaded to True.
                Case Else
                    outputText = outputText + "This version of the GUI cannot support Design File v" + CStr(Version) + Environment.NewLine
                    MsgBox(outputText)
                    ReadDesignFile.Close()
                    Exit Sub
            End Select

            ' This is reached only after the version 4 branch has consumed the whole file.
            DesignLoaded = True

        Catch ex As Exception
            ' The message shows the last line read, which is where parsing stopped. DesignLoaded
            ' is cleared, so a failed load is never reported as loaded.
            MsgBox("Reading """ + designFile + """ error on line: " + Line)
            If ReadDesignFile IsNot Nothing Then
                ReadDesignFile.Close()
            End If
            DesignLoaded = False
            Exit Sub
        End Try


        ReadDesignFile.Close()
    End Sub

#End Region

#Region "Group Settings"

    ''' <summary>
    ''' Collects the four switcher controls of each kind into lists, so that index 0 to 3 selects
    ''' rail A to D. nudTonDelay, chkShow and lblLoopOS have a fifth entry, at index 4, for the LDO.
    ''' The register lists follow the same order, so index i pairs rail letter i with register set
    ''' Li. Every call appends again and adds the handlers again, so it is meant to run once.
    ''' </summary>
    Private Sub GroupLoopSettings()
        Dim i As Integer

        nudVoutCommand.Add(nudSWAVoutCommand)
        nudVoutCommand.Add(nudSWBVoutCommand)
        nudVoutCommand.Add(nudSWCVoutCommand)
        nudVoutCommand.Add(nudSWDVoutCommand)

        radVoutModeNeg8.Add(radSWAModeNeg8)
        radVoutModeNeg8.Add(radSWBModeNeg8)
        radVoutModeNeg8.Add(radSWCModeNeg8)
        radVoutModeNeg8.Add(radSWDModeNeg8)

        radVoutModeNeg9.Add(radSWAModeNeg9)
        radVoutModeNeg9.Add(radSWBModeNeg9)
        radVoutModeNeg9.Add(radSWCModeNeg9)
        radVoutModeNeg9.Add(radSWDModeNeg9)

        radVoutModeNeg12.Add(radSWAModeNeg12)
        radVoutModeNeg12.Add(radSWBModeNeg12)
        radVoutModeNeg12.Add(radSWCModeNeg12)
        radVoutModeNeg12.Add(radSWDModeNeg12)

        radVoutScaleLoop1.Add(radSWAScaleLoop1)
        radVoutScaleLoop1.Add(radSWBScaleLoop1)
        radVoutScaleLoop1.Add(radSWCScaleLoop1)
        radVoutScaleLoop1.Add(radSWDScaleLoop1)

        radVoutScaleLoop0p5.Add(radSWAScaleLoop0p5)
        radVoutScaleLoop0p5.Add(radSWBScaleLoop0p5)
        radVoutScaleLoop0p5.Add(radSWCScaleLoop0p5)
        radVoutScaleLoop0p5.Add(radSWDScaleLoop0p5)

        lvwOutputSettings.Add(lvwSWAOutputSettings)
        lvwOutputSettings.Add(lvwSWBOutputSettings)
        lvwOutputSettings.Add(lvwSWCOutputSettings)
        lvwOutputSettings.Add(lvwSWDOutputSettings)

        picVoutDivider.Add(picSWAVoutDivider)
        picVoutDivider.Add(picSWBVoutDivider)
        picVoutDivider.Add(picSWCVoutDivider)
        picVoutDivider.Add(picSWDVoutDivider)

        nudMaxIout.Add(nudSWAMaxIout)
        nudMaxIout.Add(nudSWBMaxIout)
        nudMaxIout.Add(nudSWCMaxIout)
        nudMaxIout.Add(nudSWDMaxIout)

        nudTonDelay.Add(nudSWATonDelay)
        nudTonDelay.Add(nudSWBTonDelay)
        nudTonDelay.Add(nudSWCTonDelay)
        nudTonDelay.Add(nudSWDTonDelay)
        nudTonDelay.Add(nudLDOTonDelay)


        nudTonRise.Add(nudSWATonRise)
        nudTonRise.Add(nudSWBTonRise)
        nudTonRise.Add(nudSWCTonRise)
        nudTonRise.Add(nudSWDTonRise)

        nudToffDelay.Add(nudSWAToffDelay)
        nudToffDelay.Add(nudSWBToffDelay)
        nudToffDelay.Add(nudSWCTOffDelay)
        nudToffDelay.Add(nudSWDTOffDelay)

        nudToffFall.Add(nudSWAToffFall)
        nudToffFall.Add(nudSWBToffFall)
        nudToffFall.Add(nudSWCTOffFall)
        nudToffFall.Add(nudSWDTOffFall)

        nudOSVout.Add(nudSWAOSVout)
        nudOSVout.Add(nudSWBOSVout)
        nudOSVout.Add(nudSWCOSVout)
        nudOSVout.Add(nudSWDOSVout)

        chkShow.Add(chkSWAShow)
        chkShow.Add(chkSWBShow)
        chkShow.Add(chkSWCShow)
        chkShow.Add(chkSWDShow)
        chkShow.Add(chkLDOShow)


        lblLoopOS.Add(lblSWAOS)
        lblLoopOS.Add(lblSWBOS)
        lblLoopOS.Add(lblSWCOS)
        lblLoopOS.Add(lblSWDOS)
        lblLoopOS.Add(lblLDOOS)

        nudOTWarnLimit.Add(nudSWAOTWarn)
        nudOTWarnLimit.Add(nudSWBOTWarn)
        nudOTWarnLimit.Add(nudSWCOTWarn)
        nudOTWarnLimit.Add(nudSWDOTWarn)

        nudOTFaultLimit.Add(nudSWAOTFault)
        nudOTFaultLimit.Add(nudSWBOTFault)
        nudOTFaultLimit.Add(nudSWCOTFault)
        nudOTFaultLimit.Add(nudSWDOTFault)

        cboOTFaultResponse.Add(cboSWAOTFaultResponse)
        cboOTFaultResponse.Add(cboSWBOTFaultResponse)
        cboOTFaultResponse.Add(cboSWCOTFaultResponse)
        cboOTFaultResponse.Add(cboSWDOTFaultResponse)

        cboVin.Add(cboSWAVin)
        cboVin.Add(cboSWBVin)
        cboVin.Add(cboSWCVin)
        cboVin.Add(cboSWDVin)

        lvwVinSettings.Add(lvwSWAVinSettings)
        lvwVinSettings.Add(lvwSWBVinSettings)
        lvwVinSettings.Add(lvwSWCVinSettings)
        lvwVinSettings.Add(lvwSWDVinSettings)

        cboVinOVFaultResponse.Add(cboSWAVinOVFaultResponse)
        cboVinOVFaultResponse.Add(cboSWBVinOVFaultResponse)
        cboVinOVFaultResponse.Add(cboSWCVinOVFaultResponse)
        cboVinOVFaultResponse.Add(cboSWDVinOVFaultResponse)

        chtLoopGain.Add(chtSWALC)
        chtLoopGain.Add(chtSWBLC)
        chtLoopGain.Add(chtSWCLC)
        chtLoopGain.Add(chtSWDLC)

        txtLCVin.Add(txtSWALCVin)
        txtLCVin.Add(txtSWBLCVin)
        txtLCVin.Add(txtSWCLCVin)
        txtLCVin.Add(txtSWDLCVin)

        txtLCVout.Add(txtSWALCVout)
        txtLCVout.Add(txtSWBLCVout)
        txtLCVout.Add(txtSWCLCVout)
        txtLCVout.Add(txtSWDLCVout)

        nudInductor.Add(nudSWALCInductor)
        nudInductor.Add(nudSWBLCInductor)
        nudInductor.Add(nudSWCLCInductor)
        nudInductor.Add(nudSWDLCInductor)

        nudCapacitor.Add(nudSWALCCap)
        nudCapacitor.Add(nudSWBLCCap)
        nudCapacitor.Add(nudSWCLCCap)
        nudCapacitor.Add(nudSWDLCCap)

        txtKp.Add(txtSWAKp)
        txtKp.Add(txtSWBKp)
        txtKp.Add(txtSWCKp)
        txtKp.Add(txtSWDKp)

        txtKi.Add(txtSWAKi)
        txtKi.Add(txtSWBKi)
        txtKi.Add(txtSWCKi)
        txtKi.Add(txtSWDKi)

        regKp.Add(RockyR2RegisterList.RockyR2.L0_KP)
        regKp.Add(RockyR2RegisterList.RockyR2.L1_KP)
        regKp.Add(RockyR2RegisterList.RockyR2.L2_KP)
        regKp.Add(RockyR2RegisterList.RockyR2.L3_KP)

        regKi.Add(RockyR2RegisterList.RockyR2.L0_KI)
        regKi.Add(RockyR2RegisterList.RockyR2.L1_KI)
        regKi.Add(RockyR2RegisterList.RockyR2.L2_KI)
        regKi.Add(RockyR2RegisterList.RockyR2.L3_KI)

        regOnOffConfig.Add(RockyR2RegisterList.RockyR2.L0_CMD_ON_OFF_CONFIG)
        regOnOffConfig.Add(RockyR2RegisterList.RockyR2.L1_CMD_ON_OFF_CONFIG)
        regOnOffConfig.Add(RockyR2RegisterList.RockyR2.L2_CMD_ON_OFF_CONFIG)
        regOnOffConfig.Add(RockyR2RegisterList.RockyR2.L3_CMD_ON_OFF_CONFIG)

        regOperation.Add(RockyR2RegisterList.RockyR2.L0_CMD_OPERATION)
        regOperation.Add(RockyR2RegisterList.RockyR2.L1_CMD_OPERATION)
        regOperation.Add(RockyR2RegisterList.RockyR2.L2_CMD_OPERATION)
        regOperation.Add(RockyR2RegisterList.RockyR2.L3_CMD_OPERATION)


        ' Only indexes 0 to 3 are wired here, because the LDO has just a delay and a show box,
        ' which are handled after the loop. The lambdas ignore the event arguments and redraw the
        ' sequencing plot on every change.
        For i = 0 To 3
            AddHandler nudTonDelay(i).ValueChanged, Sub() UpdateOutputSequencingPlot()
            AddHandler nudTonRise(i).ValueChanged, Sub() UpdateOutputSequencingPlot()
            AddHandler nudToffDelay(i).ValueChanged, Sub() UpdateOutputSequencingPlot()
            AddHandler nudToffFall(i).ValueChanged, Sub() UpdateOutputSequencingPlot()
            AddHandler nudOSVout(i).ValueChanged, Sub() UpdateOutputSequencingPlot()
            AddHandler chkShow(i).CheckedChanged, Sub() UpdateOutputSequencingPlot()
            ' UpdatePIValues is attached directly, so it runs whenever an inductor or capacitor
            ' value changes on any of the four rails.
            AddHandler nudInductor(i).ValueChanged, AddressOf UpdatePIValues
            AddHandler nudCapacitor(i).ValueChanged, AddressOf UpdatePIValues

            ' Warning and fault limit changes both call the same method, so either edit updates
            ' it.
            AddHandler nudOTWarnLimit(i).ValueChanged, AddressOf UpdateOTWarnLimitMaximum
            AddHandler nudOTFaultLimit(i).ValueChanged, AddressOf UpdateOTWarnLimitMaximum
        Next
        AddHandler nudLDOTonDelay.ValueChanged, Sub() UpdateOutputSequencingPlot()
        AddHandler chkLDOShow.CheckedChanged, Sub() UpdateOutputSequencingPlot()
    End Sub

#End Region

End Class
