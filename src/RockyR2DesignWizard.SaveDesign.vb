' Writes the current device design to a text file. It starts with a few header lines. Then
' reflection over DeviceClass writes one "Name: value" line for each property, plus a block of
' buffer rows. For each loop, it writes a "// LoopClassN" section built the same way from
' LoopClass properties, with the preset tables written as rows. Any exception stops the writing
' and the writer is closed in Finally. The outcome is then shown on picSaveToFile as an icon and
' tooltip, and savedFile is set only when the save succeeded.
Imports System.IO
Imports System.Globalization

Partial Public Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

    Private Sub SaveDesign(ByVal fileName As String)
        Dim sw As StreamWriter = Nothing
        Dim strLine As String       ' Save a line of text in the design file
        Dim Index As Integer        ' Index (0 base) in the design (or log) file block
        Dim BlockSize As Integer    ' Size of the block
        Dim ErrorEncountered As Integer = 0
        Dim Msg As String = ""

        Try

            ' Create an instance of CultureInfo to regional use of comma "," or (".") dot
            ' Example: Negative: -1.123456789e-003 or -1,123456789e-003
            Dim culture As CultureInfo = CultureInfo.InvariantCulture

            sw = New StreamWriter(fileName)

            sw.WriteLine("// IXLAVO GardeTo Design File - Version 4", culture)
            sw.WriteLine("//", culture)
            sw.WriteLine("Board : " & DeviceInDesign.DeviceText, culture)
            sw.WriteLine("//", culture)
            sw.WriteLine("// Device No. 1", culture)
            sw.WriteLine("//", culture)

            ' Loop through DeviceClass members, they represent the registers and fields of the microcontroller
            sw.WriteLine("// DeviceClass", culture)
            Dim tempName As String
            Dim tempValue As Object
            Dim t As Type
            Dim p() As Reflection.PropertyInfo
            t = GetType(DeviceClass)
            ' Holds the names already handled, so a property name that GetProperties returns more
            ' than once is processed only at its first occurrence.
            Dim PropertyAlreadyEvaluated As List(Of String) = New List(Of String)
            ' NonPublic plus Instance means private and friend instance properties are written as
            ' well as public ones; shared properties are not returned.
            p = t.GetProperties(Reflection.BindingFlags.NonPublic + Reflection.BindingFlags.Public + Reflection.BindingFlags.Instance)
            Dim ie As Integer = 0
            While ie < p.Length
                Dim x As Reflection.PropertyInfo
                x = p(ie)
                tempName = x.Name
                If Not PropertyAlreadyEvaluated.Contains(tempName) Then

                    Select Case tempName
                        ' Branches with empty bodies skip the property, so nothing is written for
                        ' BufferLoadDesign or for any name listed in the branch below Buffer.
                        Case "BufferLoadDesign"
                        Case "Buffer"
                            Dim TempLine As String
                            ' Define the size of the block
                            BlockSize = 24 * 16          ' The size is given in multiples of 16
                            sw.WriteLine("Buffer:", culture)
                            ' Writes BlockSize rows of 16 space-separated entries. Row Index holds
                            ' Buffer(Index*16) to Buffer(Index*16+15), so with 384 rows the last
                            ' row starts at element 6128 and the last element read is 6143.
                            For Index = 0 To BlockSize - 1
                                TempLine = DeviceInDesign.Buffer(Index * 16)
                                For jk As Integer = 1 To 15
                                    TempLine &= " " & DeviceInDesign.Buffer(Index * 16 + jk)
                                Next jk
                                sw.Write(TempLine & vbCrLf, culture)
                            Next
                        Case "i2cOK", "MuxedReadOnly", "PhaseCurrent", "UserMtpLeft", "MfrMtpLeft", "UserMtpPtr", "MfrMtpPtr", "MtpFlag", "MinMax", "maxPhaseConfig", "i2cTemp1", "i2cTemp2", "i2cVcc", "phaseFault", "i2cVdrv", "Vin", "Vaux", "Vaux2", "UserInputVin", "UserInputIoutMax", "LocalBuffer", "UserInputAddrOffset", "WizardError", "loadDefaultValues"
                        Case Else
                            ' Reads the value from DeviceInDesign. A Nothing value is written as
                            ' the word Nothing rather than left blank.
                            tempValue = x.GetValue(DeviceInDesign, Nothing)
                            sw.WriteLine(tempName & ": " & If(tempValue Is Nothing, "Nothing", tempValue.ToString()), culture)

                    End Select

                    PropertyAlreadyEvaluated.Add(tempName)
                End If
                ie += 1
            End While

            ' Index2 is zero-based and no loop sections are written when NumberOfLoops is zero or
            ' less. The header adds one, so LoopNumber(0) appears as "// LoopClass1".
            For Index2 As Integer = 0 To DeviceInDesign.NumberOfLoops - 1
                ' Loop through LoopClass members
                sw.WriteLine("//", culture)
                sw.WriteLine("// LoopClass" & CStr(Index2 + 1), culture)
                t = GetType(DeviceClass.LoopClass)
                p = t.GetProperties(Reflection.BindingFlags.NonPublic + Reflection.BindingFlags.Public + Reflection.BindingFlags.Instance)
                For Each x As Reflection.PropertyInfo In p
                    tempName = x.Name
                    Select Case tempName
                        ' These loop properties are not saved. Unlike the device pass, this loop
                        ' keeps no list of names already seen.
                        Case "FailCode", "LoopState", "LoopStatus", "PMBusOK", "PMBusReadBuffer", "VoutMode", "smbAlert", "ChipEnable", "SwitcherType"
                        Case "PresetPIDLoadDesign"
                        Case "PresetPIDs"
                            sw.WriteLine("PresetPIDs:", culture)
                            ' Always writes exactly ten rows, indices 0 through 9. Each row is "Kp
                            ' Ki Kd Kpole1 Kpole2" joined by single spaces.
                            For PIDnumber As Integer = 0 To 9
                                Dim temp As String
                                temp = CStr(DeviceInDesign.LoopNumber(Index2).PresetPIDs(PIDnumber).Kp) & " " & CStr(DeviceInDesign.LoopNumber(Index2).PresetPIDs(PIDnumber).Ki) & " " &
                                       CStr(DeviceInDesign.LoopNumber(Index2).PresetPIDs(PIDnumber).Kd) & " " & CStr(DeviceInDesign.LoopNumber(Index2).PresetPIDs(PIDnumber).Kpole1) & " " &
                                       CStr(DeviceInDesign.LoopNumber(Index2).PresetPIDs(PIDnumber).Kpole2)
                                sw.Write(temp & vbCrLf, culture)
                            Next
                        Case "PresetATALoadDesign"
                        Case "PresetATAs"
                            sw.WriteLine("PresetATAs:", culture)
                            ' Ten rows of six values each, in the order P D Hth Lth Shape
                            ' DiodeBrake.
                            For ATAnumber As Integer = 0 To 9
                                Dim temp As String
                                temp = CStr(DeviceInDesign.LoopNumber(Index2).PresetATAs(ATAnumber).P) & " " & CStr(DeviceInDesign.LoopNumber(Index2).PresetATAs(ATAnumber).D) & " " &
                                       CStr(DeviceInDesign.LoopNumber(Index2).PresetATAs(ATAnumber).Hth) & " " & CStr(DeviceInDesign.LoopNumber(Index2).PresetATAs(ATAnumber).Lth) & " " &
                                       CStr(DeviceInDesign.LoopNumber(Index2).PresetATAs(ATAnumber).Shape) & " " & CStr(DeviceInDesign.LoopNumber(Index2).PresetATAs(ATAnumber).DiodeBrake)
                                sw.Write(temp & vbCrLf, culture)
                            Next
                        Case Else
                            ' Values are read from the loop object LoopNumber(Index2), not from
                            ' the device.
                            tempValue = x.GetValue(DeviceInDesign.LoopNumber(Index2), Nothing)
                            sw.WriteLine(tempName & ": " & If(tempValue Is Nothing, "Nothing", tempValue.ToString()), culture)
                    End Select
                Next
            Next

            ' Reached only when every write finished without an exception.
            ErrorEncountered = 0

        Catch ex1 As Exception
            ' The full exception text is kept for the tooltip. Lines written before the failure
            ' remain in the file, because the writer is still closed in Finally.
            Msg = ex1.ToString
            ErrorEncountered = -1
        Finally
            ' Close the file
            If sw IsNot Nothing Then sw.Close()
        End Try

        ' The UI is updated only after the file has been closed. A failed save leaves savedFile at
        ' its previous value.
        If ErrorEncountered = 0 Then
            picSaveToFile.Image = My.Resources.Ok
            ToolTip1.SetToolTip(picSaveToFile, "File saved successfully!")
            savedFile = True
        Else
            picSaveToFile.Image = My.Resources.Close
            ToolTip1.SetToolTip(picSaveToFile, "File was not saved correctly because " & Msg)
        End If
    End Sub

End Class
