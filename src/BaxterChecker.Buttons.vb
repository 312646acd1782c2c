' Lists configuration checker entries in a ListView and writes their proposed values back to
' registers. The load handler fills one row per CheckerList entry, numbering rows from 1 so that
' each row's text maps back to its CheckerList index, and leaves the last column empty as a mark.
' Clicking a row toggles an "X" mark in that column. The two fix buttons pass NewValue for the
' marked rows, or for all rows not marked "W", to UpdateRegisterValue, then call
' i2cWriteBlockRegister when the device's i2cOK is 2. Both fix handlers share the status strip's
' orange back colour as a busy flag, do nothing while it is set, and reset it to white at the end.
Partial Public Class BaxterChecker
    Inherits System.Windows.Forms.Form

    'Read and update checker list fix X
    Private Sub btnFixX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixX.Click
        Dim i As Integer
        Dim row As Integer
        Dim item As ListViewItem

        ' While the back colour is orange the handler skips all work, so an update already in
        ' progress is not started again.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
            For Each item In lvwChecker.Items
                If item.SubItems(6).Text = "X" Then
                    ' The first column holds the 1-based row number, so a row text of "3" maps to
                    ' CheckerList index 2.
                    row = CInt(CDbl(item.Text) - 1)
                    UpdateRegisterValue(CheckerList(row).Register, CheckerList(row).NewValue)
                End If
            Next

            ' The block write runs only when i2cOK equals 2; otherwise the register values are
            ' updated without it and the status simply returns to Ready.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i = i2cWriteBlockRegister(0, &H100)
                ' A return of 0 means success, -1 points to the USB link, and any other value
                ' points to device power or i2c addressing.
                If i = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf i = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                tssMessage.Text = "Ready"
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub

    'Read and update checker list fix All
    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click
        Dim i As Integer
        Dim row As Integer
        Dim item As ListViewItem

        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
            For Each item In lvwChecker.Items
                ' Unlike Fix X, this applies every row not marked "W", including rows with no
                ' mark.
                If item.SubItems(6).Text <> "W" Then
                    row = CInt(CDbl(item.Text) - 1)
                    UpdateRegisterValue(CheckerList(row).Register, CheckerList(row).NewValue)
                End If
            Next

            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                i = i2cWriteBlockRegister(0, &H100)
                If i = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf i = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                tssMessage.Text = "Ready"
            End If

            tssMessage.BackColor = Color.White
        End If
    End Sub

    'Close configuration checker form
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
        Me.Close()
    End Sub

    'Listview select and check during click
    Private Sub lvwChecker_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwChecker.Click
        Dim selItem As ListViewItem

        If Me.lvwChecker.SelectedItems.Count > 0 Then
            selItem = Me.lvwChecker.SelectedItems(0)
            ' Only "X" and empty marks toggle, so a "W" mark stays as it is, which also keeps that
            ' row out of Fix All.
            If selItem.SubItems(6).Text = "X" Then
                selItem.SubItems(6).Text = ""
            ElseIf selItem.SubItems(6).Text = "" Then
                selItem.SubItems(6).Text = "X"
            End If
        End If
    End Sub

    'Initialise values when configuration checker form is opened
    Private Sub ConfigurationChecker_Load(ByVal sender As Object, ByVal e As EventArgs)
        Dim a As Integer
        Dim newItem As ListViewItem
        Dim hexAddress As String
        Dim highBit As String
        Dim lowBit As String
        Dim backColors() As Color = {Color.White, Color.LightGray}

        For a = 0 To (TotalCheckerList - 1)
            newItem = Me.lvwChecker.Items.Add((a + 1).ToString)
            newItem.SubItems.Add(CheckerList(a).Register.Name)
            hexAddress = Hex(CheckerList(a).Register.Address)
            ' Offset counts down from bit 7, so with Offset 2 and Length 3, highBit is 5 and
            ' lowBit is 8-2-3 = 3; address 26 then shows as "x1A[5:3]".
            highBit = (7 - (CheckerList(a).Register.Offset)).ToString
            lowBit = (8 - CheckerList(a).Register.Offset - CheckerList(a).Register.Length).ToString
            newItem.SubItems.Add("x" & hexAddress & "[" & highBit & ":" & lowBit & "]")
            newItem.SubItems.Add(CheckerList(a).Value.ToString)
            newItem.SubItems.Add(CheckerList(a).NewValue.ToString)
            newItem.SubItems.Add(CheckerList(a).Explained)
            ' This empty mark column is what the click handler toggles and what both fix buttons
            ' read.
            newItem.SubItems.Add("")
            ' Using a Mod 2 alternates the first column between white and light gray, starting
            ' with white.
            newItem.SubItems.Item(0).BackColor = backColors(a Mod 2)
        Next a
    End Sub
End Class
