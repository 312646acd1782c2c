' Saves the current design to a text file and handles several tool-menu actions. SaveDesign walks
' each device up to TotalDevice and uses reflection to write each DeviceClass and LoopClass
' property as a "name: value" line, with multi-line blocks for Buffer, PresetPIDs and PresetATAs
' and with listed properties skipped. The menu handlers set shared flags, open emulator and
' debugger windows that depend on DonglePN, and send firmware downloads through DownloadForm. The
' AMD SVI2 and AVS emulator windows are kept in fields, so a repeat click focuses the open window
' instead of creating another.
Option Strict On

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shown or hidden by tsmShowFloatingStatus_Click; while it is Nothing, that handler changes
    ''' nothing.
    ''' </summary>
    Private FloatingStatus As FloatingStatusForm
    ''' <summary>
    ''' Set by tsbFirmwareUpgrade_Click to the bundled hex file for the current DonglePN.
    ''' </summary>
    Private DongleHexFile As String
    ''' <summary>
    ''' Chooses which title prefix is shown after a save.
    ''' </summary>
    Private BetaVersion As Boolean

    ''' <summary>
    ''' Last hex file picked in tsmDownloadFirmware_Click; it seeds the folder and name of the next
    ''' picker, and an empty value leaves the dialog defaults.
    ''' </summary>
    Private recentlyLoadedHexFile As String

    ''' <summary>
    ''' Single-instance window: a new one is built only when this is Nothing or disposed.
    ''' </summary>
    Private frmAmdSvi2 As AmdSvi2Emulator
    ''' <summary>
    ''' Single-instance window, managed the same way as frmAmdSvi2.
    ''' </summary>
    Private frmAVSBus As AVSEmulator

    Friend WithEvents tsmForceI2cPMBusOk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trvDeviceMgr As System.Windows.Forms.TreeView
    Friend WithEvents tsmEnableTelemetryUpdate As System.Windows.Forms.ToolStripMenuItem

    Private Sub tsmSaveDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveDesign.Click, tsbSaveDesign.Click
        Dim saveFileDialog1 As New SaveFileDialog()

        With saveFileDialog1
            .DefaultExt = "pcd"
            .Filter = "PowIRCenter Design Files (*.pcd)|*.pcd|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"

            ' The dialog is prefilled from recentlyLoadedRegMap. The name is the text after the
            ' last backslash; with no backslash, LastIndexOf gives -1, so the whole string is
            ' used.
            If Not recentlyLoadedRegMap = "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = recentlyLoadedRegMap.Substring(recentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If
        End With
        ' The title is updated after any OK, because SaveDesign reports errors with its own
        ' message box and returns nothing.
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then

            SaveDesign(saveFileDialog1.FileName)

            If BetaVersion = True Then
                Me.Text = "#### Beta Still in Development #### IXLAVO PowIRCenter Build " & My.Application.Info.Version.Build & " - " & saveFileDialog1.FileName
            Else
                Me.Text = "IXLAVO PowIRCenter Build " & My.Application.Info.Version.Build & " - " & saveFileDialog1.FileName
            End If
        End If
        ' Runs on both OK and Cancel, so the dialog is released either way.
        saveFileDialog1.Dispose()
        saveFileDialog1 = Nothing
    End Sub
    ''' <summary>
    ''' Output layout: a version line, a culture line, a board line, then per device a header, its
    ''' DeviceClass properties, and a LoopClass block for each loop. If the StreamWriter constructor
    ''' throws, the writer stays Nothing and the Finally skips Close.
    ''' </summary>
    Private Sub SaveDesign(ByVal fileName As String)

        Dim writeToDesignFile As IO.StreamWriter
        Try
            Dim hex As String
            Dim ic As Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
            writeToDesignFile = New IO.StreamWriter(fileName)

            ' The second argument selects the TextWriter overload that takes a format string plus
            ' one argument. Each line is parsed as a composite format; it has no placeholders, so
            ' ic is not used. Values therefore take the current culture from ToString.
            writeToDesignFile.WriteLine("// IXLAVO GardeTo Design File - Version 4", ic)

            ' The culture name is followed directly by the decimal separator, so "en-US" with "."
            ' gives "// Culture en-US." and a reader can tell how the numbers below were
            ' formatted.
            writeToDesignFile.WriteLine("// Culture " & Threading.Thread.CurrentThread.CurrentCulture.Name & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ic)

            writeToDesignFile.WriteLine("Board : " & trvDeviceMgr.Nodes("Board").Text, ic)

            ' Counts 16-value rows, not bytes: 192 rows write 3072 entries, 384 rows write 6144,
            ' and the default 16 rows write 256.
            Dim bufferlength As Integer
            For y = 0 To TotalDevice - 1 Step 1
                writeToDesignFile.WriteLine("//", ic)
                writeToDesignFile.WriteLine("// Device No. " & (y + 1).ToString, ic)
                writeToDesignFile.WriteLine("//", ic)
                writeToDesignFile.WriteLine("// DeviceClass", ic)

                Dim i As Integer
                Dim prop As String
                Dim value As Object
                Dim type As System.Type = GetType(DeviceClass)
                ' A property name that GetProperties returns more than once is handled only the
                ' first time; the name is recorded after its case has run.
                Dim nonuniquenames As New List(Of String)
                Dim properties As Reflection.PropertyInfo() = type.GetProperties(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)

                For Each element In properties
                    prop = element.Name
                    If nonuniquenames.Contains(prop) = False Then
                        Select Case prop
                            ' Written as nothing; the name is still recorded as handled.
                            Case "BufferLoadDesign"

                            Case "Buffer"
                                If Device(y).Family = "Acadia" _
                                    Or Device(y).Family = "AcadiaR1" _
                                    Or Device(y).Family = "AcadiaR2" _
                                    Or Device(y).Family = "AcadieR0" _
                                    Or Device(y).Family = "Evsanor" Then
                                    bufferlength = 192
                                ElseIf Device(y).Family = "Rocky" _
                                    Or Device(y).Family = "RockyR2" Then
                                    bufferlength = 384
                                Else
                                    bufferlength = 16
                                End If
                                ' Each row m holds entries m*16 through m*16+15 joined by spaces,
                                ' so m = 2 writes Buffer(32) to Buffer(47).
                                writeToDesignFile.WriteLine("Buffer:", ic)
                                For m = 0 To bufferlength - 1
                                    hex = Device(y).Buffer(m * 16)
                                    For i = 1 To 16 - 1
                                        hex = hex & " " & Device(y).Buffer(m * 16 + i)
                                    Next
                                    writeToDesignFile.Write(hex & vbNewLine, ic)
                                Next
                            ' The properties listed here produce no line in the file.
                            Case "i2cOK",
                                "MuxedReadOnly",
                                "PhaseCurrent",
                                "UserMtpLeft",
                                "MfrMtpLeft",
                                "UserMtpPtr",
                                "MfrMtpPtr",
                                "MtpFlag",
                                "MinMax",
                                "maxPhaseConfig",
                                "i2cTemp1",
                                "i2cTemp2",
                                "i2cVcc",
                                "phaseFault",
                                "i2cVdrv",
                                "Vin",
                                "Vaux",
                                "Vaux2",
                                "UserInputVin",
                                "UserInputIoutMax",
                                "LocalBuffer",
                                "UserInputAddrOffset",
                                "WizardError",
                                "LoadDefaultValues",
                                "InSync"

                                ''''''''''''''''''''''''''''''''''''''''''Removed to avoid crashing when Saving design.

                            Case Else

                                ' Every other property is written with ToString in the current
                                ' culture, or the word "Nothing" for a null value.
                                value = element.GetValue(Device(y), Nothing)
                                writeToDesignFile.WriteLine(prop & ": " & If(value Is Nothing, "Nothing", value.ToString), ic)
                        End Select
                        nonuniquenames.Add(prop)
                    End If
                Next

                ' LoopClass headers are numbered from 1, so loop index 0 is written as "//
                ' LoopClass1".
                For x = 0 To Device(y).NumberOfLoops - 1 Step 1
                    writeToDesignFile.WriteLine("//", ic)
                    writeToDesignFile.WriteLine("// LoopClass" & (x + 1), ic)

                    Dim type1 As Type = GetType(DeviceClass.LoopClass)
                    Dim properties1 As Reflection.PropertyInfo() = type1.GetProperties(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)

                    ' Loop properties have no duplicate-name check, unlike the device properties.
                    For Each element In properties1

                        prop = element.Name

                        Select Case prop

                            ' These loop properties produce no line in the file.
                            Case "FailCode",
                                "LoopState",
                                "LoopStatus",
                                "PMBusOK",
                                "PMBusReadBuffer",
                                "VoutMode",
                                "smbAlert",
                                "ChipEnable",
                                "SwitcherType"
                                '''''''''''''''''''''''''''''''''''''''''''''will lead to a crash when saving design.
                            Case "PresetPIDLoadDesign"

                            ' Ten rows, presets 0 to 9, each laid out as "Kp Ki Kd Kpole1 Kpole2".
                            Case "PresetPIDs"
                                writeToDesignFile.WriteLine("PresetPIDs:", ic)
                                For z1 = 0 To 9
                                    hex = Device(y).LoopNumber(x).PresetPIDs(z1).Kp & " " & Device(y).LoopNumber(x).PresetPIDs(z1).Ki & " " & Device(y).LoopNumber(x).PresetPIDs(z1).Kd & " " & Device(y).LoopNumber(x).PresetPIDs(z1).Kpole1 & " " & Device(y).LoopNumber(x).PresetPIDs(z1).Kpole2
                                    writeToDesignFile.Write(hex & vbNewLine, ic)
                                Next
                            Case "PresetATALoadDesign"

                            ' Ten rows, each laid out as "P D Hth Lth Shape DiodeBrake".
                            Case "PresetATAs"
                                writeToDesignFile.WriteLine("PresetATAs:", ic)
                                For z1 = 0 To 9
                                    hex = Device(y).LoopNumber(x).PresetATAs(z1).P & " " & Device(y).LoopNumber(x).PresetATAs(z1).D & " " & _
                                    Device(y).LoopNumber(x).PresetATAs(z1).Hth & " " & Device(y).LoopNumber(x).PresetATAs(z1).Lth & " " & Device(y).LoopNumber(x).PresetATAs(z1).Shape & " " & Device(y).LoopNumber(x).PresetATAs(z1).DiodeBrake
                                    writeToDesignFile.Write(hex & vbNewLine, ic)
                                Next
                            Case Else
                                ' Same "name: value" form as the device properties, read from the
                                ' current loop object.
                                value = element.GetValue(Device(y).LoopNumber(x), Nothing)
                                writeToDesignFile.WriteLine(prop & ": " & If(value Is Nothing, "Nothing", value.ToString), ic)
                        End Select
                    Next

                Next


            Next
        Catch ex As Exception
            ' The exception is shown, and the file keeps whatever was written before the failure.
            MsgBox(ex)
        Finally
            ' Closing flushes the buffered lines to disk; without it the tail of the file could be
            ' lost.
            If writeToDesignFile IsNot Nothing Then
                writeToDesignFile.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Only the flag follows the check state. Unchecking also sets i2cOK to 0 on every device and
    ''' PMBusOK to 0 on every loop, while checking leaves those values as they are.
    ''' </summary>
    Private Sub tsmForceI2cPMBusOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmForceI2cPMBusOk.Click
        If tsmForceI2cPMBusOk.Checked = True Then
            ForceI2cPMBusOk = True
        Else
            ForceI2cPMBusOk = False
            For y = 0 To TotalDevice - 1 Step 1
                Device(y).i2cOK = 0
                For i = 0 To Device(y).NumberOfLoops - 1
                    Device(y).LoopNumber(i).PMBusOK = 0
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Both flags always follow the check state together.
    ''' </summary>
    Private Sub tsmEnableTelemetryUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEnableTelemetryUpdate.Click
        If tsmEnableTelemetryUpdate.Checked = True Then
            CheckBoardStatus = True
            EnableTelemetryUpdate = True
        Else
            CheckBoardStatus = False
            EnableTelemetryUpdate = False
        End If
    End Sub
    Private Sub tsmShowFloatingStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowFloatingStatus.Click

        ' With no devices, a message is shown and neither the flag nor the window is touched.
        If TotalDevice <> 0 Then
            If FloatingStatus IsNot Nothing Then
                If tsmShowFloatingStatus.Checked Then
                    ShowFloatingStatus = True
                    ' Level 0 is the top node, so the window is shown only when a lower node is
                    ' selected. The flag is still set when the window is not shown.
                    If FloatingStatus.DeviceStatusAdded = True AndAlso trvDeviceMgr.SelectedNode IsNot Nothing AndAlso trvDeviceMgr.SelectedNode.Level <> 0 Then
                        FloatingStatus.Show()
                        FloatingStatus.EnableTimer()
                    End If
                Else
                    ' Unchecking both hides the window and stops its timer, whatever node is
                    ' selected.
                    ShowFloatingStatus = False
                    FloatingStatus.Hide()
                    FloatingStatus.DisableTimer()
                End If
            End If
        Else
            MsgBox("Please add a device first.")
        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause; tsbFirmwareUpgrade_Click calls it directly when the bundled hex file
    ''' is missing.
    ''' </summary>
    Private Sub tsmDownloadFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim openFileDialogWindow = New OpenFileDialog()
        Dim startloading As Integer = 0
        With openFileDialogWindow
            .DefaultExt = "hex"
            .Filter = "Hex files (*.hex)|*.hex|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            ' A typed name that does not exist is accepted and passed on to DownloadForm.
            .CheckFileExists = False
            If Not recentlyLoadedHexFile = "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedHexFile)
                .FileName = recentlyLoadedHexFile.Substring(recentlyLoadedHexFile.LastIndexOf("\") + 1)
            End If
        End With

        If openFileDialogWindow.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The path is stored before the download runs, so the next picker opens in that
            ' folder.
            recentlyLoadedHexFile = openFileDialogWindow.FileName
            Dim frmDownload = New DownloadForm
            frmDownload.SetHexFile = openFileDialogWindow.FileName
            frmDownload.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Every click opens a new, independent debugger window.
    ''' </summary>
    Private Sub tsbI2cDebugger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbI2cDebugger.Click
        Dim i2cbus = New I2CBusDebugger
        i2cbus.Show()
    End Sub
    Private Sub tsmSvidMFEmulator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSvidMFEmulator.Click
        ' Only the exact part number "SVID002" opens the emulator; any other dongle gets the
        ' message.
        If DonglePN = "SVID002" Then
            Dim showSvidEmulator = New SvidMFEmulator
            showSvidEmulator.Show()
        Else
            MsgBox("You need an SVID002 dongle to use this feature.")
        End If
    End Sub
    Private Sub tsmSvidDFEmulator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSvidDFEmulator.Click
        If DonglePN = "SVID002" Then
            ' Besides the dongle check, at least one device must exist.
            If TotalDevice = 0 Then
                MsgBox("Please add a device first", MsgBoxStyle.Information)
            Else
                Dim dfSvidEmulator = New SvidDFEmulator
                dfSvidEmulator.Show()
            End If
        Else
            MsgBox("You need an SVID002 dongle to use this feature.")
        End If
    End Sub
    ''' <summary>
    ''' No dongle or device check is made here.
    ''' </summary>
    Private Sub tsmSVIDSniffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSvidSniffer.Click
        Dim sniffer As New SVIDSniffer
        sniffer.Show()
    End Sub
    Private Sub tsmAmdSvi2Emulator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmAmdSvi2Emulator.Click


        If DonglePN = "SVID002" Then
            If frmAmdSvi2 Is Nothing OrElse frmAmdSvi2.IsDisposed = True Then

                ' Device data is read only when a new window is built; refocusing an open window
                ' does not reread it.
                ReadingAllPMBusDevices()

                frmAmdSvi2 = New AmdSvi2Emulator
                frmAmdSvi2.Show()
                frmAmdSvi2.Focus()
            Else
                frmAmdSvi2.Focus()
            End If
        Else
            MsgBox("You need an SVID002 dongle to use this feature.")
        End If

    End Sub
    Private Sub tsmAVSEmulator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAVSEmulator.Click
        ' Power users pass even without the SVID002 dongle. Because Or evaluates both sides,
        ' Board.UserLevel is read in every case.
        If DonglePN = "SVID002" Or Board.UserLevel = "POWERUSER" Then
            If frmAVSBus Is Nothing OrElse frmAVSBus.IsDisposed = True Then

                ' As with the SVI2 emulator, devices are read only before a new window is created.
                ReadingAllPMBusDevices()

                frmAVSBus = New AVSEmulator
                frmAVSBus.Show()
                frmAVSBus.Focus()
            Else
                frmAVSBus.Focus()
            End If
        Else
            MsgBox("You need an SVID002 dongle to use this feature.")
        End If
    End Sub

    Private Sub tsbFirmwareUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirmwareUpgrade.Click, tsmUpdateFirmware.Click
        ' Created before the question is asked, so it goes unused if the user cancels or the file
        ' is missing.
        Dim frmDownload = New DownloadForm
        Dim AskQuestion = MsgBox("Are you sure you want to update the firmware?", MsgBoxStyle.OkCancel)
        If AskQuestion = MsgBoxResult.Ok Then
            ' With DonglePN "SVID002" the path is StartupPath & "\SVID002_PowIRCenter.hex".
            DongleHexFile = Application.StartupPath & "\" & DonglePN & "_PowIRCenter.hex"
            frmDownload.SetHexFile = DongleHexFile
            If IO.File.Exists(DongleHexFile) Then
                frmDownload.ShowDialog()
            Else
                MsgBox(DonglePN & "_PowIRCenter.hex is missing", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly)
                ' The picker builds its own DownloadForm, so frmDownload is not used on this path.
                tsmDownloadFirmware_Click(sender, e) ' lets the user pick the .hex file instead
            End If
        End If
    End Sub

End Class
