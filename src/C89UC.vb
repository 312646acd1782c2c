''' <summary>
''' Shows a 16-bit PMBus reading as a number followed by Unit. The word either arrives through
''' UpdateUC or is read by btnRead from the selected device and loop with CommandCode. Both paths
''' decode the same way: the first five characters of the binary text become the exponent and the
''' other eleven the mantissa, and the label shows mantissa times two to that power. picRead shows
''' the status of a direct read. CustomizeUC fills a read-only help box whose text depends on the
''' device family.
''' </summary>
Public Class C89UC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &H89
    Protected Unit As String = " A"
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal IB() As Byte)
            Dim fdbk, mdbk As String

            ' IB(1) is put first so the high byte's bits lead the text. For example, a mantissa of
            ' 40 and an exponent of -3 display as 40 * 2^-3 = "5.000 A".
            Dim Val As String = Byte2Bin(IB(1)) & Byte2Bin(IB(0))
            mdbk = Val.Substring(5)
            fdbk = Val.Substring(0, 5)

            lblVout.Text = Format(Sbin2Sng(mdbk) * 2 ^ Sbin2Sng(fdbk), "#0.000") & Unit

            ' The value came from outside this control, so any earlier read status would be stale.
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim Bytes(1) As Byte                ' array to hold read values
        Dim SlaveAddress As Byte            ' PMBus slave address

        ' Doubling shifts the stored address left by one bit to form the address byte passed to
        ' the read.
        SlaveAddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        ' Cleared first so that a failed read never leaves an older Ok icon showing.
        picRead.Image = Nothing

        Bytes = pmbReadWord(SlaveAddress, CommandCode)

        ' When UsbError is nonzero, the label keeps its previous value and only the icon changes.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok

            Dim fdbk, mdbk As String
            Dim Val As String = Byte2Bin(Bytes(1)) & Byte2Bin(Bytes(0))
            mdbk = Val.Substring(5)
            fdbk = Val.Substring(0, 5)

            lblVout.Text = Format(Sbin2Sng(mdbk) * 2 ^ Sbin2Sng(fdbk), "#0.000") & Unit
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    ''' <summary>
    ''' Overridable, so a control that reuses this layout can supply its own help text.
    ''' </summary>
    Public Overridable Sub CustomizeUC()
        Dim Selection As String
        Dim Value As Boolean

        txtHelp.Clear()
        Selection = Device(SelectedDeviceIndex).Family

        Select Case Selection
            Case "Rocky", "RockyR2"

                ' For the Rocky families, the internal-driver register selects which ranges and
                ' exponents the help text describes.
                Value = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, Rocky.L0_INTERNAL_DRIVER))

                If Value Then
                    AppendRegularText(txtHelp, "The READ_IIN command returns the input current in amperes." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For switchers with an internal driver the range is -16 to +15.992 A and the resolution is 0.0078A, with an exponent of -7." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For the LDO, the range is -2 to +1.998 A and the resolution is 0.0019 A, with an exponent of -9." & vbCrLf & vbCrLf)
                Else

                    AppendRegularText(txtHelp, "The READ_IIN command returns the input current in amperes." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For switchers with an external driver the range is -127 to +127.9375 A and the resolution is 0.0625A, with an exponent of -4." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For the LDO, the range is -2 to +1.998 A and the resolution is 0.0019 A, with an exponent of -9." & vbCrLf & vbCrLf)
                End If


            Case "Baxter", "Salem"
                AppendRegularText(txtHelp, "The READ_IIN command returns the input current in amperes. The two data bytes are formatted in the 11 Bit Linear Data format. Resolution is 1/32 A.")

            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0"
                AppendRegularText(txtHelp, "The READ_IIN command returns the input current in amperes with a resolution of 1/32A for loop 1 and 1/64 for loop 2. The two data bytes are formatted in the 11 Bit Linear Data format.  ")

            Case "AcadieR0"
                AppendRegularText(txtHelp, "The READ_IIN command returns the input current in amperes with a resolution of 1/16A. The two data bytes are formatted in the 11 Bit Linear Data format.  ")
        End Select

        ' A family that no case matches leaves the box empty but still read-only.
        txtHelp.ReadOnly = True
    End Sub
End Class
