''' <summary>
''' Lets the user view and change an output overcurrent fault response byte on the selected device
''' loop through PMBus command &amp;H47. Each device family string has its own table linking byte
''' values to the four radio buttons. UpdateUC, btnRead_Click and btnWrite_Click repeat the same
''' tables, so a change to one must be made in all three. CustomizeUC sets which buttons are visible
''' for the selected family and loop, and that limits what a later write can send. picRead and
''' picWrite show Ok or Close for the last operation and are cleared when a new one starts.
''' </summary>
Public Class C47UC

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Takes a byte array whose first element is the stored response code and ticks the matching
    ''' radio button. For example, &amp;HF0 (240) on an Acadia-group device ticks radHC3Times, but
    ''' on Baxter or Salem it matches nothing. Unknown codes and unknown families leave the buttons
    ''' as they were, and an empty array fails at value(0).
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value() As Byte)
            Select Case Device(SelectedDeviceIndex).Family
                Case "Baxter", "Salem"
                    Select Case value(0)
                        Case 192
                            Me.radShutdown.Checked = True
                        Case 216
                            Me.radHC3Times.Checked = True
                        Case 248
                            Me.radHCForever.Checked = True
                    End Select
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2"
                    Select Case value(0)
                        Case 0
                            Me.radIgnore.Checked = True
                        Case 192
                            Me.radShutdown.Checked = True
                        Case 240
                            Me.radHC3Times.Checked = True
                        Case 248
                            Me.radHCForever.Checked = True
                    End Select
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    Select Case value(0)
                        Case &H80
                            Me.radShutdown.Checked = True
                        Case &HB8
                            Me.radHCForever.Checked = True
                    End Select
                Case Else

            End Select
            ' Clears both status icons so a result from an earlier read or write is not shown
            ' beside values loaded here.
            Me.picRead.Image = Nothing
            Me.picWrite.Image = Nothing
        End Set
    End Property
    Private Sub btnRead_Click(sender As Object, e As System.EventArgs) Handles btnRead.Click
        Dim CodeRead As Byte
        ' The loop's PMBus address is doubled, a one-bit left shift, before it is used as the bus
        ' address. For example, &H40 becomes &H80, and the result has to fit in a Byte.
        Dim DA As Byte = ((Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress) * 2)
        Me.picRead.Image = Nothing
        Me.picWrite.Image = Nothing
        CodeRead = pmbReadByte(DA, &H47)
        ' Success is judged from the shared UsbError value after the read, not from the returned
        ' byte, so CodeRead is only used when UsbError is 0.
        If UsbError = 0 Then
            'Command was well executed
            'Update Read Icon with Good icon
            Me.picRead.Image = My.Resources.Ok
            ' Unrecognized codes leave the previous selection in place, so the buttons can then
            ' show a state the device does not hold.
            Select Case Device(SelectedDeviceIndex).Family
                Case "Baxter", "Salem"
                    Select Case CodeRead
                        Case 192
                            Me.radShutdown.Checked = True
                        Case 216
                            Me.radHC3Times.Checked = True
                        Case 248
                            Me.radHCForever.Checked = True
                    End Select
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2"
                    Select Case CodeRead
                        Case 0
                            Me.radIgnore.Checked = True
                        Case 192
                            Me.radShutdown.Checked = True
                        Case 240
                            Me.radHC3Times.Checked = True
                        Case 248
                            Me.radHCForever.Checked = True
                    End Select
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    Select Case CodeRead
                        Case &H80
                            Me.radShutdown.Checked = True
                        Case &HB8
                            Me.radHCForever.Checked = True
                    End Select
                Case Else
            End Select
        Else
            'Command failed
            'Update Read icon with error icon
            Me.picRead.Image = My.Resources.Close
        End If
    End Sub
    Private Sub btnWrite_Click(sender As Object, e As System.EventArgs) Handles btnWrite.Click
        Dim DA As Byte = ((Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress) * 2)
        Dim DataByte As Byte
        Dim Result As Integer
        Me.picRead.Image = Nothing
        Me.picWrite.Image = Nothing
        ' Builds the byte from whichever button is checked, testing them in order, so the final
        ' Else catches every other state. For example, on Baxter or Salem a checked radIgnore
        ' falls through to &HF8.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter", "Salem"
                If Me.radShutdown.Checked = True Then
                    DataByte = &HC0
                ElseIf Me.radHC3Times.Checked = True Then
                    DataByte = &HD8
                Else
                    DataByte = &HF8
                End If
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2"
                If Me.radIgnore.Checked = True Then
                    DataByte = &H0
                ElseIf Me.radShutdown.Checked = True Then
                    DataByte = &HC0
                ElseIf Me.radHC3Times.Checked = True Then
                    DataByte = &HF0
                Else
                    DataByte = &HF8
                End If
            ' For the Manhattan families any choice other than Shutdown sends &HB8.
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                If Me.radShutdown.Checked = True Then
                    DataByte = &H80
                Else
                    DataByte = &HB8
                End If
            ' Families without a table get the error icon, and nothing is sent to the device.
            Case Else
                Me.picWrite.Image = My.Resources.Close
                Exit Sub
        End Select
        Result = pmbWriteByte(DA, &H47, DataByte)
        ' A return of 0 from pmbWriteByte shows Ok; any other value shows the error icon.
        If Result = 0 Then
            Me.picWrite.Image = My.Resources.Ok
        Else
            Me.picWrite.Image = My.Resources.Close
        End If
    End Sub
    Public Sub CustomizeUC()
        ' The help box is cleared first so text from an earlier family is not kept and appended
        ' to.
        Me.txtHelp.Clear()
        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter", "Salem"
                Me.radHC3Times.Text = "Hiccup 3 times, then shutdown"
                AppendRegularText(Me.txtHelp, "The IOUT_OC_FAULT_RESPONSE command determines the action taken in response to an output overcurrent fault. ")
                Me.radHC3Times.Visible = True
                Me.radHCForever.Visible = True
                Me.radIgnore.Visible = False
            Case "Rocky", "RockyR2"
                Me.radHC3Times.Text = "Hiccup 6 times, then shutdown"
                AppendRegularText(Me.txtHelp, "The IOUT_OC_FAULT_RESPONSE command determines the action taken in response to an output overcurrent fault. ")
                ' On Rocky devices at loop index 4, and on the Acadia group at loop index 2, only
                ' Ignore and Shutdown are offered. Other loops offer Shutdown and both hiccup
                ' choices, and radShutdown is never hidden here.
                If SelectedLoopIndex = 4 Then
                    Me.radHC3Times.Visible = False
                    Me.radHCForever.Visible = False
                    Me.radIgnore.Visible = True
                Else
                    Me.radHC3Times.Visible = True
                    Me.radHCForever.Visible = True
                    Me.radIgnore.Visible = False
                End If
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                Me.radHC3Times.Text = "Hiccup 6 times, then shutdown"
                AppendRegularText(Me.txtHelp, "The IOUT_OC_FAULT_RESPONSE command determines the action taken in response to an output overcurrent fault. ")
                If SelectedLoopIndex = 2 Then
                    Me.radHC3Times.Visible = False
                    Me.radHCForever.Visible = False
                    Me.radIgnore.Visible = True
                Else
                    Me.radHC3Times.Visible = True
                    Me.radHCForever.Visible = True
                    Me.radIgnore.Visible = False
                End If
            ' Other families, Manhattan included, keep both hiccup buttons visible and get no help
            ' text. radHC3Times keeps whatever caption was set last.
            Case Else
                Me.radHC3Times.Visible = True
                Me.radHCForever.Visible = True
                Me.radIgnore.Visible = False
        End Select
        Me.txtHelp.ReadOnly = True
    End Sub
End Class
