''' <summary>
''' Design Tools tab of the Comanche device panel: one tile (icon, header and subheader) per Comanche
''' design tool form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class ComancheDesignToolsUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Device Mode", "Gamer Mode", "PID / Bode Plot", "Ripple"},
                   {"Personality and VR/SVI mode", "Gamer mode, type, loadline scale and voltage per loop", "Compensation per loop and Bode plot", "Output ripple calculator"},
                   {My.Resources.Mode, My.Resources.Power_State, My.Resources.Load_Model, My.Resources.LC},
                   New Func(Of Form)() {Function() New ComancheDeviceMode, Function() New ComancheGamer, Function() New ComanchePID, Function() New ComancheRipple}, Color.FromArgb(251, 176, 65))
    End Sub

End Class
