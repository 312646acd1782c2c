''' <summary>
''' Design Tools tab of the Meldara device panel: one tile (icon, header and subheader) per Meldara
''' design tool form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class MeldaraDesignToolsUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"ATA", "Loadline & NTC", "PID / Bode Plot", "Ripple"},
                   {"Adaptive transient algorithm per loop", "Loadline and thermal compensation", "Compensation per loop and Bode plot", "Output ripple calculator"},
                   {My.Resources.ATAUC, My.Resources.TOUT, My.Resources.Load_Model, My.Resources.LC},
                   New Func(Of Form)() {Function() New MeldaraATA, Function() New MeldaraLoadLineNTC, Function() New MeldaraPID, Function() New MeldaraRipple}, Color.FromArgb(251, 176, 65))
    End Sub

End Class
