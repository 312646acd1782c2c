''' <summary>
''' MTP help of the register maps (right click on a register): the colour legend of the register
''' grid, one line per MTP region, as the register maps colour their labels. page names the help
''' page; "Common" is the legend shared by all families.
''' </summary>
Public Class HelpMTP
    Inherits System.Windows.Forms.Form

    Private ReadOnly RegionColors() As Color = {Color.Khaki, Color.PeachPuff, Color.LightBlue, Color.BurlyWood, Color.LightSteelBlue, Color.WhiteSmoke, Color.YellowGreen}
    Private ReadOnly RegionText() As String = {"Trim registers (factory MTP)", "User registers (user MTP)", "Manufacturer registers (MTP)", "Read-only registers", "Read/write registers (not stored in MTP)", "Unused address", "Changed by the last read, write or load"}

    Public Sub New(ByVal page As String)
        Me.Text = "MTP Help - " & page
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.CenterParent
        Me.BackColor = Color.White
        Me.ClientSize = New Size(360, 30 + 28 * RegionText.Length)
        For i As Integer = 0 To RegionText.Length - 1
            Dim swatch As New Label
            swatch.BorderStyle = BorderStyle.FixedSingle
            swatch.BackColor = RegionColors(i)
            swatch.Location = New Point(15, 15 + 28 * i)
            swatch.Size = New Size(30, 20)
            Me.Controls.Add(swatch)
            Dim caption As New Label
            caption.Text = RegionText(i)
            caption.Location = New Point(55, 18 + 28 * i)
            caption.Size = New Size(295, 20)
            Me.Controls.Add(caption)
        Next
    End Sub

End Class
