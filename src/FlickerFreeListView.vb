Public Class FlickerFreeListView
    Inherits System.Windows.Forms.ListView

    Public Sub New()
        ' Opaque and AllPaintingInWmPaint skip separate background painting, and double buffering
        ' draws off-screen first.
        SetStyle(ControlStyles.Opaque, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' This must stay set, or OnNotifyMessage below is never called.
        SetStyle(ControlStyles.EnableNotifyMessage, True)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = &H14 Then
            'Swallow the 0x14 (WM_ERASEBKGND) message before it is processed so the background is not
            'erased before painting, which stops the list from flickering.
            Return
        End If
        MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub OnNotifyMessage(ByVal m As Message)
        If m.Msg = &H14 Then
            'The 0x14 (WM_ERASEBKGND) message is swallowed in WndProc, so it is not passed on here.
            'Any other message is passed on to the base class.
        Else
            MyBase.OnNotifyMessage(m)
        End If
    End Sub
End Class
