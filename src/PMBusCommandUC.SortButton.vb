' Toggles the command list of this control between two load orders. Each click reads the selected
' device's Family and the selected loop index from GlobalVariables and builds a string key from
' them. It then passes that key to LoadPMBusCommandSorted or LoadPMBusCommand. The button's
' caption is the only state that records which order is active.
Partial Public Class PMBusCommandUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The caption after a click names the order just loaded: "A-Z" goes with the sorted load and
    ''' "123" with the plain load. Any caption other than exactly "123" takes the Else branch.
    ''' </summary>
    Private Sub btnSortCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortCommand.Click
        If btnSortCommand.Text = "123" Then
            btnSortCommand.Text = "A-Z"
            ' For the Rocky families, loop indexes 0 to 3 get the " Switcher" suffix and higher
            ' indexes get " LDO". For example, Family "RockyR2" with loop 4 gives the key "RockyR2
            ' LDO".
            If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Rocky" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "RockyR2" Then
                If GlobalVariables.SelectedLoopIndex < 4 Then
                    LoadPMBusCommandSorted(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family & " Switcher")
                Else
                    LoadPMBusCommandSorted(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family & " LDO")
                End If
            ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Acadia" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "AcadiaR1" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "AcadiaR2" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "AcadieR0" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "TerminatorR0" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Evsanor" Then
                ' This group splits at index 2 instead of 4. For example, Family "Acadia" with
                ' loop 1 gives "Acadia Switcher", and with loop 2 gives "Acadia LDO".
                If GlobalVariables.SelectedLoopIndex < 2 Then
                    LoadPMBusCommandSorted(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family & " Switcher")
                Else
                    LoadPMBusCommandSorted(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family & " LDO")
                End If
            Else
                ' Any other family is passed unsuffixed, whatever the loop index.
                LoadPMBusCommandSorted(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
            End If
        Else
            ' This branch mirrors the sorted branch above, so a family or threshold change must be
            ' made in both branches.
            btnSortCommand.Text = "123"
            If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Rocky" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "RockyR2" Then
                If GlobalVariables.SelectedLoopIndex < 4 Then
                    LoadPMBusCommand(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family & " Switcher")
                Else
                    LoadPMBusCommand(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family & " LDO")
                End If
            ElseIf GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Acadia" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "AcadiaR1" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "AcadiaR2" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "AcadieR0" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "TerminatorR0" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Evsanor" Then
                If GlobalVariables.SelectedLoopIndex < 2 Then
                    LoadPMBusCommand(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family & " Switcher")
                Else
                    LoadPMBusCommand(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family & " LDO")
                End If
            Else
                LoadPMBusCommand(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
            End If
        End If
    End Sub

End Class
