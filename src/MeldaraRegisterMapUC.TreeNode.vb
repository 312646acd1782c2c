Partial Public Class MeldaraRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds the register tree from reg: one top-level node per heading (column 1) holding the
    ''' register names (column 2), with the Loop2 rows only while LOOPS_CONFIGURATION turns the
    ''' second loop on (above 7). regHashTable maps each name shown to its row in reg.
    ''' </summary>
    Sub AddRegTreeNode()
        Dim groupCounter As Integer = 0

        If GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOPS_CONFIGURATION) > 7 Then
            loop2On = True
        Else
            loop2On = False
        End If

        trvRegister.Nodes.Clear()
        trvRegister.BeginUpdate()
        trvRegister.Nodes.Add(New TreeNode(reg(0, 1)))
        trvRegister.Nodes(groupCounter).Nodes.Add(reg(0, 2))
        regHashTable.Clear()
        regHashTable.Add(reg(0, 2), 0)
        For regCount As Integer = 1 To reg.Length / 8 - 1
            If reg(regCount, 0) = "Common" Or (reg(regCount, 0) = "Loop2" And loop2On = True) Then
                If reg(regCount, 1) <> reg(regCount - 1, 1) Then
                    groupCounter += 1
                    trvRegister.Nodes.Add(reg(regCount, 1))
                End If
                trvRegister.Nodes(groupCounter).Nodes.Add(reg(regCount, 2))
                regHashTable.Add(reg(regCount, 2), regCount)
            End If
        Next

        trvRegister.EndUpdate()
    End Sub

End Class
