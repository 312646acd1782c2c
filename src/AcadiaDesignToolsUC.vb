''' <summary>
''' Design Tools tab of the Acadia R0 device panel: one tile (icon, header, subheader) per tool form
''' of the family, built on the tile pattern of ManhattanSVIDRegMapNonPMBusUC.AddControls. A click
''' on any part of a tile opens its tool. The Design Tools and Utilities tabs of the AcadiaR1,
''' AcadiaR2 and Evsanor panels inherit the tiles and give their own lists through HeaderString,
''' SubHeaderString, Icon and OpenTool.
''' </summary>
Public Class AcadiaDesignToolsUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Room for ten tiles; every part of a tile carries the tile index in Tag.
    ''' </summary>
    Public PicBox(9) As PictureBox
    Public IconHeader(9) As Label
    Public IconSubheader(9) As TextBox
    Private ReadOnly IconColor As Color = Color.FromArgb(251, 176, 65)

    Public Sub New()
        Me.BackColor = Color.White
        Me.Dock = DockStyle.Fill
        Me.AutoScroll = True
        AddControls()
    End Sub

    Protected Overridable Function HeaderString() As String()
        Return New String() {"Device Mode", "PID Tuning", "Power Saving"}
    End Function

    Protected Overridable Function SubHeaderString() As String()
        Return New String() {"VR mode, Intel CPU or MPOL, VID step and Vout source", _
                             "Compensation, Bode plot and output impedance per loop", _
                             "Dynamic phase control, diode emulation and driver mode"}
    End Function

    Protected Overridable Function Icon() As Image()
        Return New Image() {My.Resources.Mode, My.Resources.Load_Model, My.Resources.Power_State}
    End Function

    ''' <summary>
    ''' Opens tool index of the selected device. Tools are shown modal, so SelectedDeviceIndex stays
    ''' the device the tool was opened for.
    ''' </summary>
    Protected Overridable Sub OpenTool(ByVal index As Integer)
        Select Case index
            Case 0
                ShowTool(New AcadiaDeviceMode)
            Case 1
                ShowPID()
            Case 2
                ShowTool(New AcadiaPowerSaving)
        End Select
    End Sub

    Protected Shared Sub ShowTool(ByVal tool As Form)
        tool.ShowDialog()
        tool.Dispose()
    End Sub

    ''' <summary>
    ''' The PID user controls report to My.Forms.AcadiaPID, so the PID host is shown through its
    ''' default instance, and disposed after use so the next opening builds the loops again.
    ''' </summary>
    Protected Shared Sub ShowPID()
        My.Forms.AcadiaPID.ShowDialog()
        My.Forms.AcadiaPID.Dispose()
    End Sub

    Private Sub AddControls()
        Dim headers() As String = HeaderString()
        Dim subHeaders() As String = SubHeaderString()
        Dim icons() As Image = Icon()
        For k As Integer = 0 To headers.Length - 1
            Dim Link As New PictureBox
            Link.BorderStyle = BorderStyle.None
            Link.Location = New Point(CInt((37 + 340 * (k Mod 2)) * Xscale), CInt((25 + 80 * (k \ 2)) * Yscale))
            Link.Size = New Size(CInt(300 * Xscale), CInt(60 * Yscale))
            Link.Tag = k
            Link.Image = icons(k)
            Link.Name = "picBox" & k.ToString
            AddHandler Link.Click, AddressOf GUIpicBox_Click
            AddHandler Link.MouseEnter, AddressOf GUIpicBox_MouseEnter
            AddHandler Link.MouseLeave, AddressOf GUIpicBox_MouseLeave
            PicBox(k) = Link
            Me.Controls.Add(Link)

            Dim Header As New Label
            Header.AutoSize = False
            Header.Size = New Size(CInt(240 * Xscale), CInt(24 * Yscale))
            Header.BackColor = IconColor
            Header.Font = New Font("Arial Narrow", 14 * Xscale, FontStyle.Bold, GraphicsUnit.Point, 0)
            Header.ForeColor = Color.White
            Header.Location = New Point(CInt(60 * Xscale), 0)
            Header.Text = headers(k)
            Header.Tag = k
            AddHandler Header.Click, AddressOf GUIpicBox_Click
            AddHandler Header.MouseEnter, AddressOf GUIpicBox_MouseEnter
            AddHandler Header.MouseLeave, AddressOf GUIpicBox_MouseLeave
            IconHeader(k) = Header
            Link.Controls.Add(Header)

            Dim SubHeader As New TextBox
            SubHeader.ReadOnly = True
            SubHeader.BorderStyle = BorderStyle.None
            SubHeader.BackColor = Color.White
            SubHeader.Size = New Size(CInt(240 * Xscale), CInt(38 * Yscale))
            SubHeader.WordWrap = True
            SubHeader.Multiline = True
            SubHeader.Font = New Font("Arial", 11 * Xscale, FontStyle.Regular, GraphicsUnit.Point, 0)
            SubHeader.ForeColor = Color.Black
            SubHeader.Location = New Point(CInt(60 * Xscale), CInt(24 * Yscale))
            SubHeader.Text = subHeaders(k)
            SubHeader.Tag = k
            AddHandler SubHeader.Click, AddressOf GUIpicBox_Click
            AddHandler SubHeader.MouseEnter, AddressOf GUIpicBox_MouseEnter
            AddHandler SubHeader.MouseLeave, AddressOf GUIpicBox_MouseLeave
            IconSubheader(k) = SubHeader
            Link.Controls.Add(SubHeader)
        Next
    End Sub

    Private Sub GUIpicBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim index As Integer = CInt(CType(sender, Control).Tag)
        PicBox(index).BackColor = Color.LightGray
        IconHeader(index).BackColor = Color.LightGray
        IconHeader(index).ForeColor = Color.Blue
        IconSubheader(index).BackColor = Color.LightGray
    End Sub

    Private Sub GUIpicBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim index As Integer = CInt(CType(sender, Control).Tag)
        PicBox(index).BackColor = Color.White
        IconHeader(index).BackColor = IconColor
        IconHeader(index).ForeColor = Color.White
        IconSubheader(index).BackColor = Color.White
    End Sub

    Private Sub GUIpicBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenTool(CInt(CType(sender, Control).Tag))
    End Sub

End Class
