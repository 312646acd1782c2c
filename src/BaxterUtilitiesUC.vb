''' <summary>
''' Utilities tab of the Baxter device panel: one tile (icon, header and subheader) per Baxter
''' utility form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class BaxterUtilitiesUC
    Inherits ManhattanUtilitiesUC

    ''' <summary>
    ''' The spread-spectrum tile opens no form; BaxterDeviceUC handles its click.
    ''' </summary>
    Friend Const SpreadSpectrumTile As Integer = 3

    Public Sub New()
        MyBase.New({"Config Checker", "Programmer", "Security", "Spread Spectrum"},
                   {"Check the configuration against a VR standard", "Program the MTP configuration", "Lock and protect the configuration", "Switching frequency spread spectrum on or off"},
                   {My.Resources.CheckI2C, My.Resources.ProgramDevice, My.Resources.BaxterWriteProtectAll, My.Resources.Mode},
                   New Func(Of Form)() {Function() New BaxterChecker, Function() New BaxterProgrammer, Function() New BaxterSecurity, Function() Nothing})
        ' Subheaders without a tile are blank text boxes, so the device panel may clear any of them.
        For k = HeaderString.Length To IconSubheader.Length - 1
            IconSubheader(k) = New TextBox
        Next
    End Sub

End Class
