' Keeps the register-map tree view and its value editor in step. Selecting a register node looks
' up its row in the shared reg table, sets the editor's range, shows its address and description,
' reads its value and checks input warnings. Editing the value, or pressing Enter in the editor,
' redraws the address label, hex text and decoded meaning for the same row, found through the
' shared trvIndex. Six registers split across two device registers get combined address labels and
' wider ranges; every other register uses the address, bit offset and width columns of its reg
' row. The status strip's orange color doubles as a busy flag that blocks re-entrant selection.
Imports ElviNex.UtilityModule

Partial Public Class SalemRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Acts only on Enter. It redraws the same labels as the value-change handler for the row at
    ''' trvIndex but does not recheck input warnings. Other keys pass through untouched.
    ''' </summary>
    Private Sub nudTreeValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudTreeValue.KeyPress

        If Asc(e.KeyChar) = 13 Then
            Dim Value As Integer
            Value = CInt(nudTreeValue.Value)
            ' Current scale is 13 bits wide: the five low bits of the MSB register followed by all
            ' eight bits of the LSB register. The hex text is therefore padded to four digits, at
            ' most x1FFF, and shown raw rather than decoded.
            If reg(trvIndex, 3) = "loop_1_iscale_lsb" Then
                lblTreeAddress.Text = "x" & Hex(Salem.LOOP_1_ISCALE_MSB.Address) & "[4:0] + x" & Hex(Salem.LOOP_1_ISCALE_LSB.Address) & "[7:0]"
                lblValueHex.Text = "x" & Hex(Value).PadLeft(4, "0"c).ToUpper
                txtRegisterDecoder.Text = "x" & Hex(Value)
            ElseIf reg(trvIndex, 3) = "loop_2_iscale_lsb" Then
                lblTreeAddress.Text = "x" & Hex(Salem.LOOP_2_ISCALE_MSB.Address) & "[4:0] + x" & Hex(Salem.LOOP_2_ISCALE_LSB.Address) & "[7:0]"
                lblValueHex.Text = "x" & Hex(Value).PadLeft(4, "0"c).ToUpper
                txtRegisterDecoder.Text = "x" & Hex(Value)
            ElseIf reg(trvIndex, 3) = "loop_1_manual_vid" Then
                ' The VID values are nine bits: the whole first register plus one bit of the LSB
                ' register. That bit's index is 7 minus its offset, because offsets count down
                ' from the top bit. Hex is padded to three digits, at most x1FF.
                lblTreeAddress.Text = "x" & Hex(Salem.LOOP_1_MANUAL_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_1_MANUAL_VID_LSB.Address) & "[" & (7 - Salem.LOOP_1_MANUAL_VID_LSB.Offset).ToString & "]"
                lblValueHex.Text = "x" & Hex(Value).PadLeft(3, "0"c).ToUpper
                txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), CInt(nudTreeValue.Value), Nothing)
            ElseIf reg(trvIndex, 3) = "loop_2_manual_vid" Then
                lblTreeAddress.Text = "x" & Hex(Salem.LOOP_2_MANUAL_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_2_MANUAL_VID_LSB.Address) & "[" & (7 - Salem.LOOP_2_MANUAL_VID_LSB.Offset).ToString & "]"
                lblValueHex.Text = "x" & Hex(Value).PadLeft(3, "0"c).ToUpper
                txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), CInt(nudTreeValue.Value), Nothing)
            ElseIf reg(trvIndex, 3) = "loop_1_gamer_vid" Then
                lblTreeAddress.Text = "x" & Hex(Salem.LOOP_1_GAMER_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_1_GAMER_VID_LSB.Address) & "[" & (7 - Salem.LOOP_1_GAMER_VID_LSB.Offset).ToString & "]"
                lblValueHex.Text = "x" & Hex(Value).PadLeft(3, "0"c).ToUpper
                txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), CInt(nudTreeValue.Value), Nothing)
            ElseIf reg(trvIndex, 3) = "loop_2_gamer_vid" Then
                lblTreeAddress.Text = "x" & Hex(Salem.LOOP_2_GAMER_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_2_GAMER_VID_LSB.Address) & "[" & (7 - Salem.LOOP_2_GAMER_VID_LSB.Offset).ToString & "]"
                lblValueHex.Text = "x" & Hex(Value).PadLeft(3, "0"c).ToUpper
                txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), CInt(nudTreeValue.Value), Nothing)
            Else
                ' Single-register fields use column 4 as the address, column 5 as the offset from
                ' bit 7 and column 6 as the width. For offset 2 and width 3 the label reads [5:3],
                ' since 7-2 = 5 and 8-2-3 = 3.
                lblTreeAddress.Text = "x" & Hex(CInt(reg(trvIndex, 4))) & " [" & (7 - CInt(reg(trvIndex, 5))).ToString & ":" & (8 - CInt(reg(trvIndex, 5)) - CInt(reg(trvIndex, 6))).ToString & "]"
                lblValueHex.Text = "x" & Hex(Value).PadLeft(2, "0"c).ToUpper
                txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), CInt(nudTreeValue.Value), Nothing)
            End If

            ' Marks the Enter key as consumed so the control does not process it further.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every value change, including one caused when the selection handler lowers Maximum
    ''' below the current value. It therefore relies on trvIndex already pointing at the newly
    ''' selected row.
    ''' </summary>
    Private Sub nudTreeValue_ValueChanged(sender As Object, e As System.EventArgs) Handles nudTreeValue.ValueChanged
        Dim Value As Integer = CInt(nudTreeValue.Value)
        If reg(trvIndex, 3) = "loop_1_iscale_lsb" Then
            lblTreeAddress.Text = "x" & Hex(Salem.LOOP_1_ISCALE_MSB.Address) & "[4:0] + x" & Hex(Salem.LOOP_1_ISCALE_LSB.Address) & "[7:0]"
            lblValueHex.Text = "x" & Hex(Value).PadLeft(4, "0"c).ToUpper
            txtRegisterDecoder.Text = "x" & Hex(Value)
        ElseIf reg(trvIndex, 3) = "loop_2_iscale_lsb" Then
            lblTreeAddress.Text = "x" & Hex(Salem.LOOP_2_ISCALE_MSB.Address) & "[4:0] + x" & Hex(Salem.LOOP_2_ISCALE_LSB.Address) & "[7:0]"
            lblValueHex.Text = "x" & Hex(Value).PadLeft(4, "0"c).ToUpper
            txtRegisterDecoder.Text = "x" & Hex(Value)
        ElseIf reg(trvIndex, 3) = "loop_1_manual_vid" Then
            lblTreeAddress.Text = "x" & Hex(Salem.LOOP_1_MANUAL_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_1_MANUAL_VID_LSB.Address) & "[" & (7 - Salem.LOOP_1_MANUAL_VID_LSB.Offset).ToString & "]"
            lblValueHex.Text = "x" & Hex(Value).PadLeft(3, "0"c).ToUpper
            txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), CInt(nudTreeValue.Value), Nothing)
        ElseIf reg(trvIndex, 3) = "loop_2_manual_vid" Then
            lblTreeAddress.Text = "x" & Hex(Salem.LOOP_2_MANUAL_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_2_MANUAL_VID_LSB.Address) & "[" & (7 - Salem.LOOP_2_MANUAL_VID_LSB.Offset).ToString & "]"
            lblValueHex.Text = "x" & Hex(Value).PadLeft(3, "0"c).ToUpper
            txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), CInt(nudTreeValue.Value), Nothing)
        ElseIf reg(trvIndex, 3) = "loop_1_gamer_vid" Then
            lblTreeAddress.Text = "x" & Hex(Salem.LOOP_1_GAMER_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_1_GAMER_VID_LSB.Address) & "[" & (7 - Salem.LOOP_1_GAMER_VID_LSB.Offset).ToString & "]"
            lblValueHex.Text = "x" & Hex(Value).PadLeft(3, "0"c).ToUpper
            txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), CInt(nudTreeValue.Value), Nothing)
        ElseIf reg(trvIndex, 3) = "loop_2_gamer_vid" Then
            lblTreeAddress.Text = "x" & Hex(Salem.LOOP_2_GAMER_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_2_GAMER_VID_LSB.Address) & "[" & (7 - Salem.LOOP_2_GAMER_VID_LSB.Offset).ToString & "]"
            lblValueHex.Text = "x" & Hex(Value).PadLeft(3, "0"c).ToUpper
            txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), CInt(nudTreeValue.Value), Nothing)
        Else
            lblTreeAddress.Text = "x" & Hex(CInt(reg(trvIndex, 4))) & " [" & (7 - CInt(reg(trvIndex, 5))).ToString & ":" & (8 - CInt(reg(trvIndex, 5)) - CInt(reg(trvIndex, 6))).ToString & "]"
            lblValueHex.Text = "x" & Hex(Value).PadLeft(2, "0"c).ToUpper
            txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), CInt(nudTreeValue.Value), Nothing)
        End If

        ' Unlike the Enter path, this re-evaluates the write-button warning each time the value
        ' moves.
        CheckUserInputWarnings(reg(trvIndex, 3))
    End Sub
    ''' <summary>
    ''' Shows or clears a warning icon on the write button through the error provider; an empty
    ''' message hides it.
    ''' </summary>
    Private Sub CheckUserInputWarnings(ByVal regName As String)
        Select Case regName
            Case "loop_1_manual_vid", "loop_2_manual_vid"
                If Device(SelectedDeviceIndex).DeviceMode = "AMD" Then
                    ' Only values 2 through 30 warn, while 0, 1 and 31 or above clear the warning.
                    ' In any other device mode, the manual VID case leaves the existing warning
                    ' unchanged.
                    If nudTreeValue.Value > 1 And nudTreeValue.Value < 31 Then
                        ' The message is set only when the button carries none yet, so an existing
                        ' message is kept.
                        If ErrorProviderRegMap.GetError(btnTreeWrite) = "" Then
                            ErrorProviderRegMap.SetError(btnTreeWrite, "When Manual VID is smaller than 0.2V, phase current imbalance fault may occur.")
                        End If
                    Else
                        ErrorProviderRegMap.SetError(btnTreeWrite, "")
                    End If
                End If
            ' Any other register clears the warning, so moving off a VID register removes it.
            Case Else
                ErrorProviderRegMap.SetError(btnTreeWrite, "")
        End Select
    End Sub
    ''' <summary>
    ''' Selecting a child node loads that register into the editor and reads its value. A level 0
    ''' header node only enables the buttons and sets the selection flag.
    ''' </summary>
    Private Sub trvRegister_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvRegister.AfterSelect

        ' Orange means a selection is already being processed. Returning here stops a second
        ' selection from re-entering before this one finishes.
        If tssMessage.BackColor = Color.Orange Then Exit Sub

        tssMessage.BackColor = Color.Orange
        Try
            btnTreeRead.Enabled = True
            btnTreeWrite.Enabled = True
            treeViewSelected = True

            If trvRegister.SelectedNode.Level <> 0 Then

                ' regHashTable maps the node's display text to its row in reg, so node texts must
                ' be unique. trvIndex is shared with the value handlers and the description
                ' routine.
                trvIndex = CInt(regHashTable(trvRegister.SelectedNode.Text))
                lblRegName.Text = reg((trvIndex), 3)
                If reg((trvIndex), 3) = "loop_1_iscale_lsb" Then
                    lblRegName.Text = "loop_1_iscale"
                    lblTreeAddress.Text = "x" & Hex(Salem.LOOP_1_ISCALE_MSB.Address) & "[4:0] + x" & Hex(Salem.LOOP_1_ISCALE_LSB.Address) & "[7:0]"
                    ' Thirteen bits give a range of 0 to 8191.
                    nudTreeValue.Maximum = 8191
                ElseIf reg((trvIndex), 3) = "loop_2_iscale_lsb" Then
                    lblRegName.Text = "loop_2_iscale"
                    lblTreeAddress.Text = "x" & Hex(Salem.LOOP_2_ISCALE_MSB.Address) & "[4:0] + x" & Hex(Salem.LOOP_2_ISCALE_LSB.Address) & "[7:0]"
                    nudTreeValue.Maximum = 8191
                ElseIf reg(trvIndex, 3) = "loop_1_manual_vid" Then
                    lblTreeAddress.Text = "x" & Hex(Salem.LOOP_1_MANUAL_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_1_MANUAL_VID_LSB.Address) & "[" & (7 - Salem.LOOP_1_MANUAL_VID_LSB.Offset).ToString & "]"
                    ' Nine bits give a range of 0 to 511.
                    nudTreeValue.Maximum = 511
                ElseIf reg(trvIndex, 3) = "loop_2_manual_vid" Then
                    lblTreeAddress.Text = "x" & Hex(Salem.LOOP_2_MANUAL_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_2_MANUAL_VID_LSB.Address) & "[" & (7 - Salem.LOOP_2_MANUAL_VID_LSB.Offset).ToString & "]"
                    nudTreeValue.Maximum = 511
                ElseIf reg(trvIndex, 3) = "loop_1_gamer_vid" Then
                    lblTreeAddress.Text = "x" & Hex(Salem.LOOP_1_GAMER_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_1_GAMER_VID_LSB.Address) & "[" & (7 - Salem.LOOP_1_GAMER_VID_LSB.Offset).ToString & "]"
                    nudTreeValue.Maximum = 511
                ElseIf reg(trvIndex, 3) = "loop_2_gamer_vid" Then
                    lblTreeAddress.Text = "x" & Hex(Salem.LOOP_2_GAMER_VID.Address) & "[7:0] + x" & Hex(Salem.LOOP_2_GAMER_VID_LSB.Address) & "[" & (7 - Salem.LOOP_2_GAMER_VID_LSB.Offset).ToString & "]"
                    nudTreeValue.Maximum = 511
                Else
                    lblTreeAddress.Text = "x" & Hex(CInt(reg(trvIndex, 4))) & " [" & (7 - CInt(reg(trvIndex, 5))).ToString & ":" & (8 - CInt(reg(trvIndex, 5)) - CInt(reg(trvIndex, 6))).ToString & "]"
                    ' The range is 2^width - 1; for example, width 3 gives 7. Lowering Maximum can
                    ' clamp the current value and raise ValueChanged, which is why trvIndex is set
                    ' first.
                    nudTreeValue.Maximum = CDec(Math.Pow(2, CSng(reg(trvIndex, 6))) - 1)
                End If
                nudTreeValue.Minimum = 0

                ' Must follow the trvIndex assignment, because the description is read from that
                ' row.
                SetRegisterDescription(reg(trvIndex, 3))

                ReadTreeViewReg(trvIndex)

                ' Runs after the read, on whatever value the editor then holds.
                CheckUserInputWarnings(reg(trvIndex, 3))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' The exception is caught and reported, so this line always runs and the busy flag is
        ' always cleared.
        tssMessage.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Fills the description box. Only the loops configuration register gets part-specific text,
    ''' and an unlisted part falls back to the table text. The argument chooses the case, but the
    ''' fallback text comes from column 7 of the trvIndex row, not from the name.
    ''' </summary>
    Private Sub SetRegisterDescription(ByVal registerName As String)

        Select Case registerName
            Case "loops_configuration"
                Dim sPartNumber As String
                sPartNumber = Device(SelectedDeviceIndex).PartNumber
                Select Case sPartNumber
                    Case "IR35203"
                        txtTreeDescription.Text = "Loops configuration. 2. 6+0, 3. 5+0, 4. 4+0, 5. 3+0, 6. 2+0, 7. 1+0, 8. 6+1, 9. 5+1, 10. 4+1, 11. 3+1, 12. 2+1, 13. 1+1. All other combinations reserved."
                    Case "IR35204"
                        txtTreeDescription.Text = "Loops configuration. 5. 3+0, 6. 2+0, 7. 1+0, 11. 3+1, 12. 2+1, 13. 1+1. All other combinations reserved."
                    Case Else
                        txtTreeDescription.Text = reg(trvIndex, 7)
                End Select
            Case Else
                txtTreeDescription.Text = reg(trvIndex, 7)
        End Select
    End Sub

    Private Sub trvRegister_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvRegister.MouseDown
        ' Clearing the selection on mouse down makes a click on the already selected node count as
        ' a new selection. AfterSelect then fires again and the register is read again.
        trvRegister.SelectedNode = Nothing
    End Sub
End Class
