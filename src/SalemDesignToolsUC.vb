''' <summary>
''' Design Tools tab of the Salem device panel: one tile (icon, header and subheader) per Salem
''' design tool form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class SalemDesignToolsUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Device Mode", "Loadline & NTC", "PID / Bode Plot", "Ripple"},
                   {"Mode, VR mode and VID step per loop", "Loadline and thermal compensation", "Compensation per loop and Bode plot", "Output ripple calculator"},
                   {My.Resources.Mode, My.Resources.TOUT, My.Resources.Load_Model, My.Resources.LC},
                   New Func(Of Form)() {Function() New SalemDeviceMode, Function() New SalemLoadlineNTC, Function() New SalemPID, Function() New SalemRipple}, Color.FromArgb(251, 176, 65))
    End Sub

End Class
