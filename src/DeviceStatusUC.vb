''' <summary>
''' Builds a status panel for one entry of the shared Device collection: a title strip naming the
''' part, with one LoopStatusUC stacked below it for each of the device's loops. The constructor
''' lets the designer set up the control first, then addDeviceStatus sizes the panel from the loop
''' count and the Xscale/Yscale factors, adds the title label and creates the loop panels. Callers
''' reach the loop panels through LoopStatus and the title through lblTitle.
''' </summary>
Public Class DeviceStatusUC
    ''' <summary>
    ''' The next three values are in unscaled units, multiplied by Xscale or Yscale when used: the
    ''' title strip height (33), the panel width (146) and the height each loop takes (130).
    ''' </summary>
    Dim formy As Integer = 33
    Dim formx As Integer = 146
    Dim loopy As Integer = 130
    ''' <summary>
    ''' The array holds indices 0 to 4, so there are five slots, filled from 0 in loop order; slots
    ''' past NumberOfLoops - 1 stay Nothing.
    ''' </summary>
    Public LoopStatus(4) As LoopStatusUC
    Public lblTitle As Label
    Public Sub New(ByVal deviceIterator As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        addDeviceStatus(deviceIterator)
    End Sub

    Private Sub addDeviceStatus(ByVal deviceIterator As Integer)
        Me.Width = CInt(formx * Xscale)
        ' For example, two loops give (33 + 130 * 2) = 293 units of height before scaling.
        Me.Height = CInt((formy + loopy * Device(deviceIterator).NumberOfLoops) * Yscale)

        Dim lbl As New Label
        lbl.AutoSize = False
        lbl.Anchor = AnchorStyles.None
        lbl.BorderStyle = BorderStyle.None
        lbl.Font = New Font("Arial Black", 9.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        lbl.BackColor = Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(213, Byte), Integer))
        lbl.ForeColor = Color.White
        lbl.Location = New System.Drawing.Point(CInt(3 * Xscale), CInt(3 * Yscale))
        lbl.Size = New System.Drawing.Size(CInt(140 * Xscale), CInt(30 * Yscale))
        ' A family not listed here leaves the label text empty.
        Select Case Device(deviceIterator).Family
            Case "Acadia", "AcadiaR1"
                lbl.Text = "Acadia_FPGA"
            Case "Baxter"
                lbl.Text = "IR3581"
            Case "Comanche"
                lbl.Text = "IR356x"
            Case "Katahdin"
                lbl.Text = "IR35xx"
            Case "Meldara", "MeldaraB"
                lbl.Text = "IR359x"
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                lbl.Text = "IR38xxx"
            Case "Salem"
                lbl.Text = "IR35201"
            Case "TerminatorR0"
                lbl.Text = "Terminator_FPGA"
            Case "Rocky", "RockyR2"
                lbl.Text = "IRPS5401"
        End Select
        ' The label is kept in lblTitle so callers can change the title after construction.
        lblTitle = lbl
        lbl.TextAlign = ContentAlignment.MiddleCenter
        Me.Controls.Add(lbl)
        For j = 0 To Device(deviceIterator).NumberOfLoops - 1
            Dim myLoop As New LoopStatusUC
            ' Loop j starts at 30 + 130 * j units, so loops sit at 30, 160, 290 and so on,
            ' directly below the 30-unit title label.
            myLoop.Location = New System.Drawing.Point(CInt(3 * Xscale), CInt((30 + 130 * j) * Yscale))
            LoopStatus(j) = myLoop
            Me.Controls.Add(myLoop)
        Next j
    End Sub
End Class
