''' <summary>
''' Shows and edits the VOUT_MARGIN_HIGH word (PMBus command 0x25) of the selected device loop in a
''' NumericUpDown, and labels how far it sits above or below a reference output voltage. UpdateUC
''' decodes bytes handed in by the caller and sets the shared exponent field, either fixed by device
''' family or taken from the cached VOUT_MODE byte. btnRead fetches the word live from the device,
''' and btnWrite sends the box value back. Read and Write both scale with that field, so UpdateUC
''' must run first; until then the field is zero and codes go unscaled. The reference is a cached
''' READ_VOUT for some families and VOUT_COMMAND for the rest, and every path recomputes the
''' percentage label the same way.
''' </summary>
Public Class C25UC

    ''' <summary>
    ''' Power-of-two scale shared by UpdateUC, btnRead and btnWrite. Only UpdateUC assigns it, and
    ''' for a family matched by neither case it keeps whatever value it held before.
    ''' </summary>
    Private exponent As Single
    Sub New()


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub

    ''' <summary>
    ''' The caller pushes freshly read register bytes in through this property. It also clears both
    ''' status icons, so the icons reflect only later button presses.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim VoutCode, VoutNumber As Integer
            Dim FbVoltage As Single


            ' Bytes arrive least significant first. Example: {&H33, &H01} gives 51 + 1*256 = 307,
            ' and with exponent -8 that is 307/256 ≈ 1.199 V. An empty array gives 0 V.
            For Index = 0 To value.Length - 1 Step 1
                VoutNumber += CInt(value(Index) * 256 ^ Index)
            Next

            ' The Manhattan families use a fixed exponent of -8. The other listed families take it
            ' from the cached VOUT_MODE byte at buffer position 1.
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    exponent = -8

                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Baxter", "Comanche", "Salem", "Rocky", "RockyR2", "M2"
                    VoutCode = UtilityModule.CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    Dim ExponentWord As String = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(VoutCode, 1))
                    ' Drops the first three characters of the binary text, leaving the low five
                    ' bits that PMBus VOUT_MODE uses for its signed exponent, which Sbin2Sng
                    ' converts.
                    ExponentWord = ExponentWord.Substring(3)
                    exponent = Sbin2Sng(ExponentWord)


            End Select

            FbVoltage = VoutNumber * 2 ^ exponent

            ' 128 matches nudVout.Maximum, the same limit Read uses.
            If FbVoltage > 128 Then
                UtilityModule.SetValue(nudVout, 128)
            Else
                UtilityModule.SetValue(nudVout, FbVoltage)
            End If


            Dim VoutCheck, ExpectedVout As Single

            ' The reference voltage is a cached reading: Comanche and M2 compare against
            ' READ_VOUT, every other family against VOUT_COMMAND. Buffer position 1 holds the low
            ' byte and position 2 the high byte.
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

                Case "Comanche", "M2"

                    VoutCode = UtilityModule.CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "READ_VOUT")
                    ExpectedVout = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer((VoutCode), 2) * 256 + Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer((VoutCode), 1)
                    ' The reference is scaled with the same exponent as the margin value, so both
                    ' are in volts before they are compared.
                    VoutCheck = ExpectedVout * 2 ^ exponent

                Case Else

                    VoutCode = UtilityModule.CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_COMMAND")
                    ExpectedVout = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer((VoutCode), 2) * 256 + Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer((VoutCode), 1)
                    VoutCheck = ExpectedVout * 2 ^ exponent

            End Select

            ' A zero or negative reference would make the ratio meaningless, so only a positive
            ' one is used. The ratio takes the clamped box value, not FbVoltage. Example: 1.32 V
            ' against 1.20 V gives 0.1, shown as "10.0% above Vout" because the % format
            ' multiplies by 100.
            If VoutCheck > 0 Then
                Dim PercentHiFault As Single = (Convert.ToSingle(nudVout.Value) - VoutCheck) / VoutCheck
                'Update the Margin fields 
                Select Case PercentHiFault
                    Case Is = 0 'Equal
                        lblPercent.Text = "Margin High = Vout"
                    Case Is > 0 'Greater than
                        lblPercent.Text = Format(PercentHiFault, "#0.0%") & " above Vout"
                    Case Else  'Less than
                        lblPercent.Text = Format(-PercentHiFault, "#0.0%") & " below Vout"
                End Select
            Else
                lblPercent.Text = "Vout = 0 V"

            End If

            picRead.Image = Nothing
            picWrite.Image = Nothing

        End Set
    End Property


    ''' <summary>
    ''' Reads the 0x25 word directly from the device. On a USB error it shows the failure icon and
    ''' leaves the box and label untouched.
    ''' </summary>
    Private Sub btnRead_Click(sender As System.Object, e As System.EventArgs) Handles btnRead.Click

        Dim PMBusWordBuffer As Byte() = New Byte(1) {}
        ' The stored 7-bit address is shifted left one bit into the 8-bit form passed to
        ' pmbReadWord.
        Dim DeviceAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        PMBusWordBuffer = pmbReadWord(DeviceAddress, &H25)

        If UsbError = 0 Then

            picRead.Image = My.Resources.Ok

            'Command read ok, check if we need to read vout and update Nud

            Dim FbVoltage, VoutCommand As Single
            Dim Vout, VoutCode As Integer

            ' The returned word is low byte first: index 0 is low, index 1 is high. It is scaled
            ' only after the Select, using the exponent field rather than re-reading VOUT_MODE.
            FbVoltage = PMBusWordBuffer(1) * 256 + PMBusWordBuffer(0)

            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

                ' Unlike the live margin word, the reference still comes from the cached read
                ' buffer.
                Case "Comanche", "M2"

                    VoutCode = UtilityModule.CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "READ_VOUT")
                    Vout = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer((VoutCode), 2) * 256 + Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer((VoutCode), 1)
                    VoutCommand = Vout * 2 ^ exponent

                Case Else

                    VoutCode = UtilityModule.CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_COMMAND")
                    Vout = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer((VoutCode), 2) * 256 + Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer((VoutCode), 1)
                    VoutCommand = Vout * 2 ^ exponent

            End Select

            FbVoltage = FbVoltage * 2 ^ exponent

            If FbVoltage > 128 Then
                UtilityModule.SetValue(nudVout, 128)
            Else
                UtilityModule.SetValue(nudVout, FbVoltage)
            End If

            ' Same ratio rule as UpdateUC, applied to the box value after the 128 clamp.
            If VoutCommand > 0 Then
                Dim PercentHiFault As Single = (Convert.ToSingle(nudVout.Value) - VoutCommand) / VoutCommand
                'Update the Margin fields 
                Select Case PercentHiFault
                    Case Is = 0 'Equal
                        lblPercent.Text = "Margin High = Vout"
                    Case Is > 0 'Greater than
                        lblPercent.Text = Format(PercentHiFault, "#0.0%") & " above Vout"
                    Case Else  'Less than
                        lblPercent.Text = Format(-PercentHiFault, "#0.0%") & " below Vout"
                End Select
            Else
                lblPercent.Text = "Vout = 0 V"

            End If

            picRead.Image = My.Resources.Ok

        Else
            picRead.Image = My.Resources.Close

        End If


    End Sub

    ''' <summary>
    ''' Converts the box value back to a raw code and writes it as a word to command 0x25.
    ''' pmbWriteWord returning 0 is treated as success.
    ''' </summary>
    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        Dim RegAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim FbVoltage As Single
        Dim SetVolt As Integer
        Dim MsbDlb As Byte
        Dim LsbDlb As Byte

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Divides by 2^exponent and rounds; Math.Round rounds exact halves to even. Example: 1.2 V
        ' with exponent -8 gives 307.2, which rounds to 307.
        FbVoltage = CSng(Math.Round(nudVout.Value / 2 ^ exponent))

        ' Splits the code low byte first: 307 gives LSB 51 and MSB 1. The high byte must fit a
        ' Byte, so the code has to stay below 65536.
        LsbDlb = CByte(FbVoltage Mod 256)
        MsbDlb = CByte(FbVoltage \ 256)

        SetVolt = pmbWriteWord(RegAddress, &H25, LsbDlb, MsbDlb)


        If SetVolt = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close

        End If

    End Sub

    ''' <summary>
    ''' Fills the read-only help text and only then wires ValueChanged, so value changes made before
    ''' the control loads do not update the label.
    ''' </summary>
    Private Sub C25UC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim TextHelp As String
        TextHelp = "This is a command that is used to set the output voltage when the Operation command is set to Margin High. The exponent is set by VOUT_MODE." + vbNewLine
        UtilityModule.AppendRegularText(txtHelp, TextHelp)

        TextHelp = "During startup and shutdown the output voltage ramps up and ramps down to and from the voltage defined by VOUT_MARGIN_HIGH in a time defined by (VOUT_MARGIN_HIGH*TON_RISE)/VOUT_COMMAND and (VOUT_MARGIN_HIGH*TOFF_FALL)/VOUT_COMMAND respectively. However, if this command is issued when the output is up and in steady state, the time to transition to the new commanded voltage (provided the OPERATION command is set to Margin High) is dictated by VOUT_TRANSITION_RATE." + vbNewLine
        UtilityModule.AppendRegularText(txtHelp, TextHelp)

        TextHelp = "VOUT_MARGIN_HIGH is inactivated upon the negative going edge of the ENABLE pin. Upon an ensuing positive going edge on ENABLE the output will ramp to the OTP VBOOT value, and await a new VOUT_COMMAND or MARGIN command." + vbNewLine
        UtilityModule.AppendRegularText(txtHelp, TextHelp)

        AddHandlers()
        txtHelp.ReadOnly = True
    End Sub

    Sub AddHandlers()
        AddHandler nudVout.ValueChanged, AddressOf nudVout_ValueChanged
    End Sub

    ''' <summary>
    ''' Recomputes the margin label whenever the box value changes, but only while the loop's
    ''' PMBusOK equals 2. Otherwise the label keeps its previous text.
    ''' </summary>
    Private Sub nudVout_ValueChanged(sender As System.Object, e As System.EventArgs)

        Dim Vout, ExpectedVout As Single
        Dim VoutCode As Integer
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Loopnumber(GlobalVariables.SelectedLoopIndex).PMBusOK = 2 Then

            ' This local hides the class field, so the handler does not depend on UpdateUC having
            ' run. For a family in neither case it stays 0, giving a scale of 1.
            Dim exponent As Single
            Dim DevFamily As String = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

            Select Case DevFamily

                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    exponent = -8

                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Baxter", "Comanche", "Salem", "Rocky", "RockyR2", "M2"
                    VoutCode = UtilityModule.CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    Dim ExponentWord As String = UtilityModule.Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Loopnumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(VoutCode, 1))
                    ExponentWord = ExponentWord.Substring(3)
                    exponent = UtilityModule.Sbin2Sng(ExponentWord)

            End Select

            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

                Case "Comanche", "M2"

                    VoutCode = UtilityModule.CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "READ_VOUT")
                    ExpectedVout = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Loopnumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer((VoutCode), 2) * 256 + GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Loopnumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer((VoutCode), 1)
                    Vout = ExpectedVout * 2 ^ exponent

                Case Else

                    VoutCode = UtilityModule.CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_COMMAND")
                    ExpectedVout = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Loopnumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer((VoutCode), 2) * 256 + GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Loopnumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer((VoutCode), 1)
                    Vout = ExpectedVout * 2 ^ exponent

            End Select


            If Vout > 0 Then

                Dim PercentHiFault As Single = (Convert.ToSingle(nudVout.Value) - Vout) / Vout
                'Update the Margin fields 
                Select Case PercentHiFault
                    Case Is = 0 'Equal
                        lblPercent.Text = "Margin High = Vout"
                    Case Is > 0 'Greater than
                        lblPercent.Text = Format(PercentHiFault, "#0.0%") & " above Vout"
                    Case Else  'Less than
                        lblPercent.Text = Format(-PercentHiFault, "#0.0%") & " below Vout"
                End Select
            Else
                lblPercent.Text = "Vout = 0 V"


            End If

        End If
    End Sub

    ''' <summary>
    ''' Controls(1) is the NumericUpDown's text box. If the user clears it, the value is set to 0 so
    ''' the box is not left blank.
    ''' </summary>
    Private Sub nudVout_LostFocus1(sender As Object, e As EventArgs) Handles nudVout.LostFocus

        If nudVout.Controls(1).Text = "" Then

            UtilityModule.SetValue(nudVout, 0)
        End If

    End Sub
End Class
