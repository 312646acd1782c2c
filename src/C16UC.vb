''' <summary>
''' User control that sends the fixed command byte &amp;H16, with no data, to the selected device
''' loop and shows help text for it. btnWrite_Click works out the write address from the selected
''' device and loop and sends the byte through pmbWriteCommand. It then shows Ok on a zero result or
''' Close otherwise, and UpdateUC clears that image. CustomizeUC fills txtHelp by device family.
''' Unlike in C15UC, it is not overridable, and the command byte is written directly in the click
''' handler.
''' </summary>
Public Class C16UC

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub UpdateUC()
        picWrite.Image = Nothing
    End Sub

    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click

        Dim PMBusAddress As Byte
        Dim Res As Integer

        ' Uses the same address doubling as C15UC, so &H30 becomes &H60, and the doubled value
        ' must fit in a Byte.
        PMBusAddress = CType(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2, Byte)

        'Clear 
        picWrite.Image = Nothing


        Res = pmbWriteCommand(PMBusAddress, &H16)


        If Res = 0 Then   'Correct
            picWrite.Image = My.Resources.Resources.Ok
        Else
            picWrite.Image = My.Resources.Resources.Close
        End If

    End Sub

    Sub CustomizeUC()

        txtHelp.Clear()

        Select Case Device(SelectedDeviceIndex).Family

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                AppendRegularText(txtHelp, "Write-only command that causes Acadia to restore the contents of the most recent USER image from NVM into the registers. " & _
                                  "Note that the function of this command is identical to RESTORE_DEFAULT_ALL. " & _
                                  "The restore operation takes approximately 50 usec." & vbCrLf & vbCrLf)

                ' Only the listed families get this warning, added in bold after the description;
                ' all other families get regular text only.
                AppendBoldText(txtHelp, "Do not use this command while VR is processing power.")

            Case Else
                AppendRegularText(txtHelp, "The RESTORE_USER_ALL command allows the user to load the " & _
                                "entire contents of the user section of the non-volatile multi-time programmable memory (MTP) " & _
                                "into the corresponding locations in the user section of the Operating memory.  Any items in MTP User " & _
                                "Store that do not have matching locations in in Operating Memory are ignored." & vbCrLf & vbCrLf)


                AppendRegularText(txtHelp, "It is permitted, but not recommended to use the RESTORE_USER_ALL command while the device is operating. " & _
                    "The device may be unresponsive during the copy operation; " & _
                    "in such an event, the BUSY bit in STATUS_BYTE will be set, and it is " & _
                    "strongly recommended that the user should pause reading from or writing to the device until the BUSY bit is reset, " & _
                    "indicating completion of the copy operation." & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "This command is Write only and has no command bytes.")
        End Select


        ' Made read-only once filled so the help cannot be edited in the control.
        txtHelp.ReadOnly = True
    End Sub

    Private Sub C16UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
