''' <summary>
''' Lets the user pick a capacitor type from ListView1 and copy its capacitance, ESR and ESL into
''' one of four banks on the calling BaxterPIDUC. Selecting a row caches its three numbers in
''' fields, and each bank button passes those cached values to SetValue with that bank's three
''' controls on myCaller. myCaller must be assigned and a row selected before any bank button copies
''' anything.
''' </summary>
Public Class AcadiaPIDHelpCapacitor
    ''' <summary>
    ''' Target of every bank transfer; while it is Nothing, the four bank buttons do nothing.
    ''' </summary>
    Public myCaller As BaxterPIDUC
    ''' <summary>
    ''' Values of the row last selected in ListView1, in the list's units of uF, mΩ and pH. The bank
    ''' buttons copy these cached values rather than re-reading the selection.
    ''' </summary>
    Private lvwCap, lvwESR, lvwESL As Single

    ''' <summary>
    ''' Copies the cached row into bank 1's Cap, ESR and ESL controls, in that order.
    ''' </summary>
    Private Sub btnBank1_Click(sender As System.Object, e As System.EventArgs) Handles btnBank1.Click
        If Not myCaller Is Nothing Then
            If ListView1.SelectedItems.Count > 0 Then
                Call SetValue(myCaller.nudBank1Cap, lvwCap)
                Call SetValue(myCaller.nudBank1ESR, lvwESR)
                Call SetValue(myCaller.nudBank1ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above"
            Else
                tssMessage.Text = "Select a capacitor type from the list above"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same as bank 1, but targets bank 2's controls.
    ''' </summary>
    Private Sub btnBank2_Click(sender As System.Object, e As System.EventArgs) Handles btnBank2.Click
        If Not myCaller Is Nothing Then
            If ListView1.SelectedItems.Count > 0 Then
                Call SetValue(myCaller.nudBank2Cap, lvwCap)
                Call SetValue(myCaller.nudBank2ESR, lvwESR)
                Call SetValue(myCaller.nudBank2ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above"
            Else
                tssMessage.Text = "Select a capacitor type from the list above"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same transfer into bank 3's controls.
    ''' </summary>
    Private Sub btnBank3_Click(sender As System.Object, e As System.EventArgs) Handles btnBank3.Click
        If Not myCaller Is Nothing Then
            If ListView1.SelectedItems.Count > 0 Then
                Call SetValue(myCaller.nudBank3Cap, lvwCap)
                Call SetValue(myCaller.nudBank3ESR, lvwESR)
                Call SetValue(myCaller.nudBank3ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above"
            Else
                tssMessage.Text = "Select a capacitor type from the list above"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same transfer into bank 4's controls.
    ''' </summary>
    Private Sub btnBank4_Click(sender As System.Object, e As System.EventArgs) Handles btnBank4.Click
        If Not myCaller Is Nothing Then
            If ListView1.SelectedItems.Count > 0 Then
                Call SetValue(myCaller.nudBank4Cap, lvwCap)
                Call SetValue(myCaller.nudBank4ESR, lvwESR)
                Call SetValue(myCaller.nudBank4ESL, lvwESL)
                tssMessage.Text = "Select a capacitor type from the list above"
            Else
                tssMessage.Text = "Select a capacitor type from the list above"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Handles SelectedIndexChanged as well as Click, so keyboard selection also refreshes the
    ''' cache that the bank buttons read.
    ''' </summary>
    Private Sub ListView1_click(sender As System.Object, e As System.EventArgs) Handles ListView1.Click, ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count > 0 Then
            tssMessage.Text = "Click a Bank button to transfer the capacitor values to GUI"
            ' Only the first selected row is read; CSng throws if a column holds non-numeric text,
            ' e.g. sub-items "1000", "5", "800" give lvwCap=1000, lvwESR=5, lvwESL=800.
            With ListView1.SelectedItems(0)
                lvwCap = CSng(.SubItems.Item(1).Text)
                lvwESR = CSng(.SubItems.Item(2).Text)
                lvwESL = CSng(.SubItems.Item(3).Text)
            End With
        End If
    End Sub

    Private Sub HelpCapacitor_Load(sender As Object, e As System.EventArgs) Handles Me.Load

    End Sub


End Class
