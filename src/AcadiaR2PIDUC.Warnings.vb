Partial Public Class AcadiaR2PIDUC

    ''' <summary>
    ''' Shows the warning icon beside each gain whose code lies outside the range the AcadiaR2
    ''' configuration checker accepts for this loop, with that range in its tooltip, and hides it
    ''' otherwise.
    ''' </summary>
    Private Sub CheckWarnings()
        ' Loop 0 uses its own ranges, and every other _loopNumber falls to the Else set, where the
        ' P floor and the kpole ranges are lower and the D ceiling is higher.
        If _loopNumber = 0 Then
            ShowGainWarning(nudKp, picKp, kpWarningMsg, 30, 39, "Range of usual P setting")
            ShowGainWarning(nudKi, picKi, kiWarningMsg, 25, 40, "Range of usual I setting")
            ShowGainWarning(nudKd, picKd, kdWarningMsg, 38, 50, "Range of usual D setting")
            ShowGainWarning(nudKpole1, picKpole1, kpole1WarningMsg, 5, 10, "Range of usual kpole 1 setting")
            ShowGainWarning(nudKpole2, picKpole2, kpole2WarningMsg, 6, 11, "Range of usual kpole 2 setting")
        Else
            ShowGainWarning(nudKp, picKp, kpWarningMsg, 26, 39, "Range of usual P setting")
            ShowGainWarning(nudKi, picKi, kiWarningMsg, 25, 40, "Range of usual I setting")
            ShowGainWarning(nudKd, picKd, kdWarningMsg, 38, 53, "Range of usual D setting")
            ShowGainWarning(nudKpole1, picKpole1, kpole1WarningMsg, 2, 5, "Range of usual kpole 1 setting")
            ShowGainWarning(nudKpole2, picKpole2, kpole2WarningMsg, 2, 6, "Range of usual kpole 2 setting")
        End If
    End Sub

    ''' <summary>
    ''' warningMsg is ByRef, so a ToolTip created here is stored back into the caller's field and
    ''' reused on later calls.
    ''' </summary>
    Private Sub ShowGainWarning(ByVal nud As NumericUpDown, ByVal pic As PictureBox, ByRef warningMsg As ToolTip, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        If warningMsg Is Nothing Then warningMsg = New ToolTip()
        ' Both bounds are inclusive. With loop 0, Kp 30 or 39 hides the icon, while 29 or 40 shows
        ' it.
        If nud.Value < min Or nud.Value > max Then
            ' For example, this sets the text "Range of usual P setting: 30 to 39".
            warningMsg.SetToolTip(pic, reason & ": " & min & " to " & max)
            pic.Visible = True
            warningMsg.Active = True
        Else
            pic.Visible = False
            ' The tooltip text is kept, only switched off, until the value next goes out of range.
            warningMsg.Active = False
        End If
    End Sub

End Class
