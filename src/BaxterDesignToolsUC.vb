''' <summary>
''' Design Tools tab of the Baxter device panel: one tile (icon, header and subheader) per Baxter
''' design tool form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class BaxterDesignToolsUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Device Mode", "Loadline & NTC", "PID / Bode Plot", "Ripple"},
                   {"VR mode, nVidia PWM, GPU, MPOL or Intel CPU", "Loadline and thermal compensation", "Compensation per loop and Bode plot", "Output ripple calculator"},
                   {My.Resources.Mode, My.Resources.TOUT, My.Resources.Load_Model, My.Resources.LC},
                   New Func(Of Form)() {Function() New BaxterDeviceMode, Function() New BaxterLoadlineNTC, Function() New BaxterPID, Function() New BaxterRipple}, Color.FromArgb(251, 176, 65))
    End Sub

End Class
