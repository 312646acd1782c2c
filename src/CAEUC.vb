''' <summary>
''' IC_DEVICE_REV: the layout, data format and read of CADUC (IC_DEVICE_ID) with its own command code.
''' </summary>
Public Class CAEUC
    Inherits CADUC

    Public Sub New()
        CommandCode = cmdIC_DEVICE_REV
        lblVout.Text = "Revision : x"
    End Sub

    ''' <summary>Runs after CADUC's own Load, so this help replaces the IC_DEVICE_ID text.</summary>
    Private Sub CAEUC_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtHelp.Clear()
        AppendRegularText(txtHelp, "The IC_DEVICE_REV command is used to read the revision of the device controller IC. It is read only.")
    End Sub
End Class
