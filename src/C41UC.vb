''' <summary>
''' A user control that shows and changes one PMBus byte register through two radio buttons, where
''' 0x00 maps to radIgnore and 0x80 maps to radShutdown. The read and write handlers find the target
''' from the device and loop selected in GlobalVariables. They call UsbCommandModule with
''' CommandCode and report the outcome with an Ok or Close image. UpdateUC lets a caller push in a
''' byte it has already read. CustomizeUC fills the read-only help box and relabels radIgnore to
''' suit the selected device's Family and PartNumber.
''' </summary>
Public Class C41UC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &H41

#Region " Sub & Functions "

    ''' <summary>
    ''' Only the first element of the array is used, so an empty array fails on value(0). The byte
    ''' is turned into two-digit hex text: &amp;H80 gives "80" and checks radShutdown, while &amp;H5
    ''' gives "05", which matches neither case and leaves the radio buttons as they were. Both
    ''' result images are cleared so that an earlier read or write icon is not shown against the new
    ''' value.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())

            'Register Radio buttons
            Select Case Hex(value(0)).PadLeft(2, "0"c)
                Case "00"
                    radIgnore.Checked = True
                Case "80"
                    radShutdown.Checked = True
            End Select

            'reset pics
            picRead.Image = Nothing
            picWrite.Image = Nothing

        End Set
    End Property

    ''' <summary>
    ''' Reads the register from the selected device and loop, then shows the result on picRead and
    ''' the radio buttons.
    ''' </summary>
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        Dim Data As Byte
        Dim ErrStatus As Integer

        ' Doubling moves the 7-bit PMBus address up one bit to form the bus address byte, so 0x40
        ' becomes 0x80. The product must still fit in a Byte.
        Dim SlaveAddress As Byte = (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress) * 2
        'reset pics
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' pmbReadByte returns only the data byte, and its success is taken from UsbError straight
        ' after the call. Data is only used when that status is 0.
        Data = UsbCommandModule.pmbReadByte(SlaveAddress, CommandCode)
        ErrStatus = UsbCommandModule.UsbError

        If ErrStatus = 0 Then
            picRead.Image = My.Resources.Ok

            'Register Radio buttons
            Select Case Hex(Data).PadLeft(2, "0"c)
                ' A successful read of any value other than 0x00 or 0x80 still shows the Ok image,
                ' but it leaves the radio buttons unchanged.
                Case "00"
                    radIgnore.Checked = True
                Case "80"
                    radShutdown.Checked = True
            End Select

        Else
            picRead.Image = My.Resources.Close
        End If

    End Sub

    ''' <summary>
    ''' Writes the byte chosen by the radio buttons to the selected device and loop, then shows the
    ''' result on picWrite.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        Dim ErrStatus As Integer
        Dim Data As Byte
        Dim SlaveAddress As Byte = (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress) * 2

        'reset pics
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' If neither button is checked, Data keeps its default of 0, so the Ignore code is
        ' written.
        If (radIgnore.Checked) Then
            Data = &H0
        ElseIf (radShutdown.Checked) Then
            Data = &H80
        End If

        ' Unlike the read, the write returns its status directly, and 0 means success.
        ErrStatus = UsbCommandModule.pmbWriteByte(SlaveAddress, CommandCode, Data)

        If ErrStatus = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If

    End Sub

#End Region

    ''' <summary>
    ''' This handler does nothing. The text and labels are set only when CustomizeUC is called.
    ''' </summary>
    Private Sub C41UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Overridable so that a control reusing this layout with its own CommandCode can supply its
    ''' own help and labels. The help box is cleared first so that repeated calls do not pile up
    ''' text. A Family not named in any case leaves the help empty and radIgnore's label as it was.
    ''' </summary>
    Public Overridable Sub CustomizeUC()

        txtHelp.Clear()

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            ' Family names are matched as exact, case-sensitive strings, so a spelling here must
            ' equal the stored value for the case to apply.
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Rocky", "RockyR2"


                AppendRegularText(txtHelp, "The VOUT_OV_FAULT_RESPONSE command determines the action taken in response to an output overvoltage fault. The data byte is in the format given in Section 10.5.1 of the PMBUs Spec.")

                radIgnore.Text = "Ignore"

            Case "Baxter"


                AppendRegularText(txtHelp, "The VOUT_OV_FAULT_RESPONSE command determines the action taken in response to an output overvoltage fault. The data byte is in the format given in Section 10.5.1 of the PMBUs Spec." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Baxter only supports two responses, ignore and shutdown.In response to VOUT_OV_FAULT the device also:" & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "   • Sets the VOUT_OV_FAULT bit in the STATUS_BYTE," & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the VOUT bit in the STATUS_WORD," & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the VOUT_OV_FAULT bit in the STATUS_VOUT register, and" & vbCrLf)
                AppendRegularText(txtHelp, "   • Notifies the host as described in Section 10.2.2 of the PMBus spec.")

                radIgnore.Text = "Ignore"

            Case "Salem"


                AppendRegularText(txtHelp, "The VOUT_OV_FAULT_RESPONSE command determines the action taken in response to an output overvoltage fault. The data byte is in the format given in Section 10.5.1 of the PMBUs Spec." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Salem only supports two responses, ignore and shutdown.In response to VOUT_OV_FAULT the device also:" & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "   • Sets the VOUT_OV_FAULT bit in the STATUS_BYTE," & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the VOUT bit in the STATUS_WORD," & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the VOUT_OV_FAULT bit in the STATUS_VOUT register, and" & vbCrLf)
                AppendRegularText(txtHelp, "   • Notifies the host as described in Section 10.2.2 of the PMBus spec.")

                radIgnore.Text = "Ignore"

            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"


                AppendRegularText(txtHelp, "The VOUT_OV_FAULT_RESPONSE command determines the action taken in response to an output overvoltage fault. The data byte is in the format given in Section 10.5.1 of the PMBUs Spec." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Baxter only supports two responses, ignore and shutdown.In response to VOUT_OV_FAULT the device also:" & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "   • Sets the VOUT_OV_FAULT bit in the STATUS_BYTE," & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the VOUT bit in the STATUS_WORD," & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the VOUT_OV_FAULT bit in the STATUS_VOUT register, and" & vbCrLf)
                AppendRegularText(txtHelp, "   • Notifies the host as described in Section 10.2.2 of the PMBus spec." & vbCrLf)
                AppendRegularText(txtHelp, "   • Pulls PGood low" & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "These bits can be cleared only if one or more of the following occur, irrespective of whether the fault condition persists:" & vbCrLf)
                AppendRegularText(txtHelp, "   a) CLEAR_FAULTS command is issued" & vbCrLf)
                AppendRegularText(txtHelp, "   b) Vcc, ENABLE or Operation is cycled" & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "In the Ignore mode, the converter keeps running without interruption. In the shutdown mode, the converter is disabled. If the overvoltage was caused because Vout exceeded VOUT_OV_FAULT_LIMIT, the sync FET, is kept on until Vout drops below VOUT_OV_FAULT_LIMIT, following which the sync FET is turned off as well.  However, if the overvoltage condition was flagged because VOUT_COMMAND  is more than VOUT_OV_FAULT_LIMIT, the converter is disabled without turning on the sync FET." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "In the shutdown mode, the converter can be enabled only by cycling Vcc, Enable or the OPERATION command." & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "Any attempt to command a response type other than those defined in the table above will be rejected and will result in an invalid data CML fault as follows:" & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "   • NACK the unsupported/invalid data bytes received before the next STOP condition, " & vbCrLf)
                AppendRegularText(txtHelp, "   • Flush or ignore the received command code and any received data, " & vbCrLf)
                AppendRegularText(txtHelp, "   • Set the CML bit in the STATUS_BYTE, " & vbCrLf)
                AppendRegularText(txtHelp, "   • Set the Invalid Or Unsupported Data Received bit in the STATUS_CML register " & vbCrLf)
                AppendRegularText(txtHelp, "   • Notify the host by pulling down SAlert")


                ' Within the Manhattan families, the part number changes only the caption of
                ' radIgnore. The byte written for that button is still 0x00.
                Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                    Case "IR38263", "IR38263R1"
                        radIgnore.Text = "Non-Latching"

                    Case Else
                        radIgnore.Text = "Ignore"
                End Select



        End Select

        ' Set after the text is appended, so the user can read the help but cannot edit it.
        txtHelp.ReadOnly = True

    End Sub

End Class
