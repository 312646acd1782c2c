Public Class AcadiaR1PIDHelpCapacitor
    ''' <summary>
    ''' This must be set by the calling screen; while it is Nothing the bank buttons do nothing.
    ''' </summary>
    Public myCaller As BaxterPIDUC
    ''' <summary>
    ''' These keep the row last selected and change only in ListView1_click, so a bank button sends
    ''' those values.
    ''' </summary>
    Dim lvwCap, lvwESR, lvwESL As Single

    Private Sub btnBank1_Click(sender As Object, e As EventArgs) Handles btnBank1.Click
        '***********************
        ' Button click to put the caps into the GUI.  If you click too fast you could be in trouble, but relax
        ' It should be fine.
        '***********************
        If Not myCaller Is Nothing Then
            ' With no row selected nothing is sent and the user is asked to pick one.
            If ListView1.SelectedItems.Count > 0 Then
                SetValue(myCaller.nudBank1Cap, lvwCap)
                SetValue(myCaller.nudBank1ESR, lvwESR)
                SetValue(myCaller.nudBank1ESL, lvwESL)
                ' After a transfer the status line goes back to the first prompt so another type
                ' can be picked for another bank.
                tssMessage.Text = "Select a capacitor type from the list above" ' Give the user a hint
            Else
                tssMessage.Text = "Select a capacitor type from the list above" ' Give the user a hint
            End If
        End If
    End Sub

    Private Sub btnBank2_Click(sender As Object, e As EventArgs) Handles btnBank2.Click
        '***********************
        ' Button click to put the caps into the GUI.  If you click too fast you could be in trouble, but relax
        ' It should be fine.
        '***********************
        If Not myCaller Is Nothing Then
            If ListView1.SelectedItems.Count > 0 Then
                SetValue(myCaller.nudBank2Cap, lvwCap)
                SetValue(myCaller.nudBank2ESR, lvwESR)
                SetValue(myCaller.nudBank2ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above" ' Give the user a hint
            Else
                tssMessage.Text = "Select a capacitor type from the list above" ' Give the user a hint
            End If
        End If
    End Sub

    Private Sub btnBank3_Click(sender As Object, e As EventArgs) Handles btnBank3.Click
        '***********************
        ' Button click to put the caps into the GUI.  If you click too fast you could be in trouble, but relax
        ' It should be fine.
        '***********************
        If Not myCaller Is Nothing Then
            If ListView1.SelectedItems.Count > 0 Then
                SetValue(myCaller.nudBank3Cap, lvwCap)
                SetValue(myCaller.nudBank3ESR, lvwESR)
                SetValue(myCaller.nudBank3ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above" ' Give the user a hint
            Else
                tssMessage.Text = "Select a capacitor type from the list above" ' Give the user a hint
            End If
        End If
    End Sub

    Private Sub btnBank4_Click(sender As Object, e As EventArgs) Handles btnBank4.Click
        '***********************
        ' Button click to put the caps into the GUI.  If you click too fast you could be in trouble, but relax
        ' It should be fine.
        '***********************
        If Not myCaller Is Nothing Then
            If ListView1.SelectedItems.Count > 0 Then
                SetValue(myCaller.nudBank4Cap, lvwCap)
                SetValue(myCaller.nudBank4ESR, lvwESR)
                SetValue(myCaller.nudBank4ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above" ' Give the user a hint
            Else
                tssMessage.Text = "Select a capacitor type from the list above" ' Give the user a hint
            End If
        End If
    End Sub

    Private Sub ListView1_click(sender As Object, e As EventArgs) Handles ListView1.Click, ListView1.SelectedIndexChanged
        '***********************
        'Any time the mouse or keyboard changes you list box, show him something to say click a bank
        'OR show the first element.  The shit can happen here.
        '***********************
        If ListView1.SelectedItems.Count > 0 Then
            tssMessage.Text = "Click a Bank button to transfer the capacitor values to GUI"
            ' Only the first selected row is read.
            Dim lstLst As ListViewItem = ListView1.SelectedItems(0)
            ' The text is converted to Single implicitly. Subitem 1 is capacitance in uF, 2 is ESR
            ' in mΩ and 3 is ESL in pH, following the column order, so row "MLCC 1206" gives 47, 2
            ' and 60.
            lvwCap = lstLst.SubItems(1).Text
            lvwESR = lstLst.SubItems(2).Text
            lvwESL = lstLst.SubItems(3).Text
        End If
    End Sub

    Private Sub HelpCapacitor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
