''' <summary>
''' Design Tools tab of the Katahdin device panel: one tile (icon, header and subheader) per Katahdin
''' design tool form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class KatahdinDesignToolsUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"ATA", "DVID", "Device Mode", "Offset", "PID / Bode Plot", "Power Saving", "Ripple"},
                   {"Adaptive transient algorithm, truncation and diode brake", "Fast and slow DVID slew rate", "VR mode and boot voltage", "Vout, Iout, Iin and temperature offsets", "Compensation, output filter and Bode plot", "Phase shedding and power states", "Output ripple calculator"},
                   {My.Resources.ATAUC, My.Resources.SlewRate, My.Resources.Mode, My.Resources.Vout, My.Resources.Load_Model, My.Resources.Power_State, My.Resources.LC},
                   New Func(Of Form)() {Function() New KatahdinATA, Function() New KatahdinDVID, Function() New KatahdinDeviceMode, Function() New KatahdinOffset, Function() New KatahdinPID, Function() New KatahdinPowerSaving, Function() New KatahdinRipple}, Color.FromArgb(251, 176, 65))
    End Sub

End Class
