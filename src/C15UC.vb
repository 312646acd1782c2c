''' <summary>
''' User control that sends one command byte with no data to the selected device loop and shows help
''' text about that command. btnWrite_Click works out the write address from the selected device and
''' loop, sends CommandCode through pmbWriteCommand, and shows an Ok or Close image depending on the
''' result. UpdateUC clears that image. CustomizeUC fills txtHelp with text chosen by the device
''' family. It is overridable, so a control that reuses this layout with another CommandCode can
''' supply its own text.
''' </summary>
Public Class C15UC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &H15

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Public Sub UpdateUC()
        ' Clears the last result so a stale Ok or Close image is not left showing.
        picWrite.Image = Nothing
    End Sub

    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click

        Dim PMBusAddress As Byte
        Dim Res As Integer

        ' Doubles the stored 7-bit address into its 8-bit bus form, so &H40 becomes &H80. The
        ' doubled value must fit in a Byte, so the stored address must not exceed 127.
        PMBusAddress = CType(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2, Byte)

        'Clear 
        picWrite.Image = Nothing

        Res = pmbWriteCommand(PMBusAddress, CommandCode)

        ' Only a zero return counts as success; any other value shows the Close image.
        If Res = 0 Then   'Correct
            picWrite.Image = My.Resources.Resources.Ok
        Else
            picWrite.Image = My.Resources.Resources.Close
        End If

    End Sub

    Overridable Sub CustomizeUC()

        ' Cleared first because the help is appended, so repeated calls would otherwise stack
        ' copies of the text.
        txtHelp.Clear()

        Select Case Device(SelectedDeviceIndex).Family

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                AppendRegularText(txtHelp, "Write-only command that incites Acadia to program the contents of the NVM-backed USER registers into the NVM array. " & _
                                  "The duration of the program operation varies based on the number of '1' bits in the registsers (approx. 51 usec per '1' bit). " & _
                                  "When the programming is complete, nvm_command[15] will be set to 1 by the hardware." & vbCrLf & vbCrLf)

            Case Else

                AppendRegularText(txtHelp, "The STORE_USER_ALL command allows the user to copy the entire contents of the user section of the Operating Memory registers to " & _
                    "the matching locations in the non-volatile multi-time programmable memory (MTP).  Any items in Operating Memory that do not have " & _
                    "matching locations in the MTP User Store are ignored." & vbCrLf & vbCrLf)


                AppendRegularText(txtHelp, "It is permitted to use the STORE_USER_ALL command while the device is operating. " & _
                    "However, the device may be unresponsive during the copy operation; " & _
                    "in such an event, the BUSY bit in STATUS_BYTE will be set, and it is strongly recommended that the user " & _
                    "should pause reading from or writing to the device until the BUSY bit is reset, indicating completion of the copy operation." & _
                    vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "This command is Write only and has no command bytes.")

        End Select

        txtHelp.ReadOnly = True
    End Sub

    Private Sub C15UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
