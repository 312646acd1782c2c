Public Class KatahdinHelpCapacitor
    ''' <summary>
    ''' This must be set by whoever opens this form (the Katahdin PID form, or a Meldara PID panel
    ''' through MeldaraPIDHelpCapacitor); while it is Nothing the bank buttons do nothing, not even
    ''' update the status text.
    ''' </summary>
    Public myCaller As Object
    ''' <summary>
    ''' These hold the last selected row and stay 0 until a row is selected.
    ''' </summary>
    Dim lvwCap As Single
    Dim lvwESR As Single
    Dim lvwESL As Single

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btnBank1.Click, Button1.Click
        If Not myCaller Is Nothing Then
            ' With no row selected, the bank keeps its current values.
            If ListView1.SelectedItems.Count > 0 Then
                SetValue(myCaller.nudBank1Cap, lvwCap)
                SetValue(myCaller.nudBank1ESR, lvwESR)
                SetValue(myCaller.nudBank1ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above"
            Else
                tssMessage.Text = "Select a capacitor type from the list above"
            End If
        End If
    End Sub

    Private Sub btnBank2_Click(sender As System.Object, e As System.EventArgs) Handles btnBank2.Click
        If Not myCaller Is Nothing Then
            If ListView1.SelectedItems.Count > 0 Then
                SetValue(myCaller.nudBank2Cap, lvwCap)
                SetValue(myCaller.nudBank2ESR, lvwESR)
                SetValue(myCaller.nudBank2ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above"
            Else
                tssMessage.Text = "Select a capacitor type from the list above"
            End If
        End If
    End Sub

    Private Sub btnBank3_Click(sender As System.Object, e As System.EventArgs) Handles btnBank3.Click
        If Not myCaller Is Nothing Then
            If ListView1.SelectedItems.Count > 0 Then
                SetValue(myCaller.nudBank3Cap, lvwCap)
                SetValue(myCaller.nudBank3ESR, lvwESR)
                SetValue(myCaller.nudBank3ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above"
            Else
                tssMessage.Text = "Select a capacitor type from the list above"
            End If
        End If
    End Sub

    Private Sub btnBank4_Click(sender As System.Object, e As System.EventArgs) Handles btnBank4.Click
        If Not myCaller Is Nothing Then
            If ListView1.SelectedItems.Count > 0 Then
                SetValue(myCaller.nudBank4Cap, lvwCap)
                SetValue(myCaller.nudBank4ESR, lvwESR)
                SetValue(myCaller.nudBank4ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above"
            Else
                tssMessage.Text = "Select a capacitor type from the list above"
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click or a change of selection refreshes the cached values, so the bank buttons copy the
    ''' selected row.
    ''' </summary>
    Private Sub ListView1_click(sender As System.Object, e As System.EventArgs) Handles ListView1.Click, ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count > 0 Then
            tssMessage.Text = "Click a Bank button to transfer the capacitor values to GUI"
            Dim myListViewdetails As ListViewItem = ListView1.SelectedItems(0)
            ' The subitem indexes follow the column order Type, Capacitance uF, ESR mΩ, ESL pH;
            ' the "MLCC 1206" row gives 47, 2 and 60.
            lvwCap = CSng(myListViewdetails.SubItems(1).Text)
            lvwESR = CSng(myListViewdetails.SubItems(2).Text)
            lvwESL = CSng(myListViewdetails.SubItems(3).Text)
        End If
    End Sub
End Class
