''' <summary>
''' Design Tools tab of the Rocky device panel: one tile (icon, header, subheader) per tool form,
''' laid out as in ManhattanSVIDRegMapNonPMBusUC.AddControls; a click opens the tool.
''' The shared AddTiles/ShowTool also build the other Rocky and RockyR2 tile hosts.
''' </summary>
Public Class RockyrDesignToolsUC
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        AddTiles(Me, {"Device Mode"}, {"Combined C+D mode and external driver of switcher A"}, {My.Resources.Mode}, AddressOf GUIpicBox_Click)
    End Sub

    Private Sub GUIpicBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        Select Case CInt(sender.Tag)
            Case 0
                ShowTool(New RockyDeviceMode)
        End Select
    End Sub

    ''' <summary>
    ''' Adds one tile per header to host, two per row; every part of tile k has Tag k and raises click.
    ''' </summary>
    Friend Shared Sub AddTiles(ByVal host As Control, ByVal headers() As String, ByVal subHeaders() As String, ByVal icons() As Image, ByVal click As EventHandler)
        Dim IconColor As Color = Color.FromArgb(251, 176, 65)
        Dim x As Single = If(GlobalVariables.Xscale = 0, 1, GlobalVariables.Xscale)
        Dim y As Single = If(GlobalVariables.Yscale = 0, 1, GlobalVariables.Yscale)
        host.Size = New Size(705 * x, Math.Max(600, 40 + ((headers.Length + 1) \ 2) * 80) * y)
        For k As Integer = 0 To headers.Length - 1
            Dim Link As New PictureBox
            Link.BorderStyle = BorderStyle.None
            Link.BackColor = Color.White
            Link.Location = New Point((37 + (k Mod 2) * 330) * x, (30 + (k \ 2) * 80) * y)
            Link.Size = New Size(300 * x, 60 * y)
            Link.Tag = k
            Link.Image = icons(k)
            Link.Name = "picBox" & k.ToString

            Dim Header As New Label
            Header.AutoSize = False
            Header.Size = New Size(240 * x, 24 * y)
            Header.BackColor = IconColor
            Header.Font = New Font("Arial Narrow", 14 * x, FontStyle.Bold, GraphicsUnit.Point, 0)
            Header.ForeColor = Color.White
            Header.Location = New Point(60 * x, 0)
            Header.Text = headers(k)
            Header.Tag = k

            Dim SubHeader As New TextBox
            SubHeader.ReadOnly = True
            SubHeader.BorderStyle = BorderStyle.None
            SubHeader.BackColor = Color.White
            SubHeader.AutoSize = False
            SubHeader.Size = New Size(240 * x, 36 * y)
            SubHeader.WordWrap = True
            SubHeader.Multiline = True
            SubHeader.Font = New Font("Arial", 9 * x, FontStyle.Regular, GraphicsUnit.Point, 0)
            SubHeader.Location = New Point(60 * x, 24 * y)
            SubHeader.Text = subHeaders(k)
            SubHeader.Tag = k

            Dim highlight As EventHandler = Sub(s, e) SetTileColor(Link, Header, SubHeader, Color.LightGray, Color.LightGray, Color.Blue)
            Dim normal As EventHandler = Sub(s, e) SetTileColor(Link, Header, SubHeader, Color.White, IconColor, Color.White)
            For Each c As Control In New Control() {Link, Header, SubHeader}
                AddHandler c.Click, click
                AddHandler c.MouseEnter, highlight
                AddHandler c.MouseLeave, normal
            Next
            Link.Controls.Add(Header)
            Link.Controls.Add(SubHeader)
            host.Controls.Add(Link)
        Next
    End Sub

    Private Shared Sub SetTileColor(ByVal tile As Control, ByVal header As Control, ByVal subHeader As Control, ByVal back As Color, ByVal headerBack As Color, ByVal headerFore As Color)
        tile.BackColor = back
        subHeader.BackColor = back
        header.BackColor = headerBack
        header.ForeColor = headerFore
    End Sub

    ''' <summary>
    ''' Shows a tool form modally and disposes it once it is closed.
    ''' </summary>
    Friend Shared Sub ShowTool(ByVal tool As Form)
        tool.ShowDialog()
        tool.Dispose()
    End Sub

End Class
