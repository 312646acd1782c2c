<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadiaR2PowerSaving
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' These are plain Single fields, not controls, so no events fire when they change. Single
    ''' holds about seven significant digits, so a voltage kept here can differ in its last digit
    ''' from the decimal text it was parsed from.
    ''' </summary>
    Private loop1Vin As Single 'A.53.0000.0126 power saving to stop messing with limits
    Private loop1Vout As Single 'A.53.0000.0126 power saving to stop messing with limits
    Private loop2Vin As Single 'A.53.0000.0126 power saving to stop messing with limits
    Private loop2Vout As Single 'A.53.0000.0126 power saving to stop messing with limits

End Class
