''' <summary>
''' Utilities tab of the Manhattan device panel, and the tile host the other Manhattan and
''' ManhattanSVID tool tabs (and those of Baxter, Comanche, Katahdin, M2, Meldara and Salem) are
''' built on: one tile (icon, header and subheader) per tool form, laid
''' out in two columns on the pattern of ManhattanSVIDRegMapNonPMBusUC.AddControls. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class ManhattanUtilitiesUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Room for ten tiles; the handlers index these arrays by the sender's Tag.
    ''' </summary>
    Friend PicBox(9) As PictureBox
    Friend IconHeader(9) As Label
    Friend IconSubheader(9) As TextBox
    Protected HeaderString() As String
    Protected SubHeaderString() As String
    ''' <summary>
    ''' One form maker per tile; a maker may return Nothing (the tool is not opened).
    ''' </summary>
    Protected ToolForms() As Func(Of Form)
    Protected IconColor As Color = Color.FromArgb(0, 114, 198)

    Public Sub New()
        Me.New({"Configuration Comparator", "Map View Comparator", "Register Map Decoder"},
               {"Compare two register maps from device or files", "Compare two maps side by side in 16 x 16 grids", "Decoded register list, export to Excel"},
               {My.Resources.CheckI2C, My.Resources.ReadRegister, My.Resources.SaveAs},
               New Func(Of Form)() {Function() New ManhattanComparator, Function() New ManhattanMapViewComparator, Function() New ManhattanRegMapDecoder})
    End Sub

    Protected Sub New(ByVal headers() As String, ByVal subHeaders() As String, ByVal icons() As Image, ByVal forms() As Func(Of Form), Optional ByVal tileColor As Color = Nothing)
        If Not tileColor.IsEmpty Then IconColor = tileColor
        HeaderString = headers
        SubHeaderString = subHeaders
        ToolForms = forms
        Me.Dock = DockStyle.Fill
        Me.AutoScroll = True
        Me.BackColor = Color.White
        AddControls(icons)
    End Sub

    Private Sub AddControls(ByVal Icon() As Image)
        For k = 0 To HeaderString.Length - 1 'runs for each picture Box
            Dim Link As New PictureBox
            Link.BorderStyle = BorderStyle.None
            Link.Location = New Point((37 + 330 * (k Mod 2)) * GlobalVariables.Xscale, (20 + 80 * (k \ 2)) * GlobalVariables.Yscale)
            Link.Size = New Size(300 * GlobalVariables.Xscale, 60 * GlobalVariables.Yscale)
            Link.Tag = k
            Link.Image = Icon(k)
            Link.Name = "picBox" & k.ToString
            AddHandler Link.Click, AddressOf GUIpicBox_Click
            AddHandler Link.MouseEnter, AddressOf GUIpicBox_MouseEnter
            AddHandler Link.MouseLeave, AddressOf GUIpicBox_MouseLeave
            PicBox(k) = Link
            Me.Controls.Add(Link)

            Dim Header As New Label
            Header.AutoSize = False
            Header.Size = New Size(240 * GlobalVariables.Xscale, 24 * GlobalVariables.Yscale)
            Header.BackColor = IconColor
            Header.Anchor = AnchorStyles.None
            Header.Font = New Font("Arial Narrow", Math.Max(14 * GlobalVariables.Xscale, 1), FontStyle.Bold, GraphicsUnit.Point, 0)
            Header.ForeColor = Color.White
            Header.Location = New Point(60 * GlobalVariables.Xscale, 0)
            Header.Text = HeaderString(k)
            AddHandler Header.MouseEnter, AddressOf GUIpicBox_MouseEnter
            AddHandler Header.MouseLeave, AddressOf GUIpicBox_MouseLeave
            AddHandler Header.Click, AddressOf GUIpicBox_Click
            Header.Tag = k
            IconHeader(k) = Header
            PicBox(k).Controls.Add(Header)

            Dim SubHeader As New TextBox
            SubHeader.ReadOnly = True
            SubHeader.BorderStyle = BorderStyle.None
            SubHeader.BackColor = Color.White
            SubHeader.AutoSize = False
            SubHeader.Size = New Size(240 * GlobalVariables.Xscale, 38 * GlobalVariables.Yscale)
            SubHeader.WordWrap = True
            SubHeader.Multiline = True
            SubHeader.Anchor = AnchorStyles.None
            SubHeader.Font = New Font("Arial", Math.Max(11 * GlobalVariables.Xscale, 1), FontStyle.Regular, GraphicsUnit.Point, 0)
            SubHeader.ForeColor = Color.Black
            SubHeader.Location = New Point(60 * GlobalVariables.Xscale, 24 * GlobalVariables.Yscale)
            SubHeader.Text = SubHeaderString(k)
            AddHandler SubHeader.MouseEnter, AddressOf GUIpicBox_MouseEnter
            AddHandler SubHeader.MouseLeave, AddressOf GUIpicBox_MouseLeave
            AddHandler SubHeader.Click, AddressOf GUIpicBox_Click
            SubHeader.Tag = k
            IconSubheader(k) = SubHeader
            PicBox(k).Controls.Add(SubHeader)
        Next
    End Sub

    Private Sub GUIpicBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim index As Integer = sender.tag
        PicBox(index).BackColor = Color.LightGray
        IconHeader(index).BackColor = Color.LightGray
        IconHeader(index).ForeColor = Color.Blue
        IconSubheader(index).BackColor = Color.LightGray
    End Sub

    Private Sub GUIpicBox_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim index As Integer = sender.tag
        PicBox(index).BackColor = Color.White
        IconHeader(index).BackColor = IconColor
        IconHeader(index).ForeColor = Color.White
        IconSubheader(index).BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The form behind tile index, in the order of HeaderString; Nothing for an index without a tile.
    ''' </summary>
    Friend Function ToolForm(ByVal index As Integer) As System.Windows.Forms.Form
        If index < 0 OrElse index >= ToolForms.Length Then Return Nothing
        Return ToolForms(index)()
    End Function

    Private Sub GUIpicBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Showform As System.Windows.Forms.Form = ToolForm(sender.tag)
        If Showform Is Nothing Then Exit Sub
        Showform.ShowDialog()
        ' ShowDialog does not dispose the form when it closes, so it is disposed here.
        Showform.Dispose()
    End Sub

End Class
