' Builds a panel of per-loop voltage-output rows for one device. The constructor picks a row count
' from the device's family string, sizes the LoopVout array to match, and calls that family's Add
' routine. Each Add routine sets the panel size and creates one LoopVoutUC per loop, passing the
' device index and loop number. It stacks the rows vertically and stores each one in LoopVout at
' its loop index. The array and the panel's child controls therefore hold the same row objects.
Partial Public Class DeviceVoutUC
    Public LoopVout() As LoopVoutUC
    Public Sub New(ByVal index As Integer)


        ' This call is required by the designer.
        InitializeComponent()


        ' Family names are matched exactly, including case. A family not listed here leaves
        ' LoopVout as Nothing and the panel with no rows, so code that indexes LoopVout must allow
        ' for that.
        Select Case Device(index).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                ' ReDim takes the upper bound, not the length, so (0) gives one slot and (3) below
                ' gives four. Each Add routine fills indices 0 up to that bound.
                ReDim LoopVout(0)
                AddManhattanVout(index)
            Case "Rocky", "RockyR2"
                ReDim LoopVout(3)
                AddRockyVout(index)
            Case "Comanche"
                ReDim LoopVout(1)
                AddComancheVout(index)
            Case "Baxter"
                ReDim LoopVout(1)
                AddBaxterVout(index)
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                ReDim LoopVout(1)
                AddAcadiaVout(index)
            Case "Salem"
                ReDim LoopVout(1)
                AddSalemVout(index)
            Case "Meldara", "MeldaraB"
                ' With NumberOfLoops 0 this makes an empty array; AddMeldaraVout then adds no rows
                ' and sets height 0.
                ReDim LoopVout(Device(index).NumberOfLoops - 1)
                AddMeldaraVout(index)
            Case "Katahdin"
                ReDim LoopVout(0)
                AddKatahdinVout(index)
        End Select

    End Sub

#Region "Add..."

    ''' <summary>
    ''' Add one voltage output x20 rows (px)
    ''' </summary>
    Private Sub AddManhattanVout(ByVal index As Integer)
        ' Width is fixed at 604, and height counts 20 per row. Manhattan shows only loop 0.
        Me.Width = 604
        Me.Height = 20
        Dim p As New LoopVoutUC(index, 0)
        p.Location = New Point(0, 0)
        LoopVout(0) = p
        Me.Controls.Add(p)
    End Sub

    Private Sub AddRockyVout(ByVal index As Integer)
        Dim p As LoopVoutUC
        Dim i As Integer

        Me.Width = 604
        Me.Height = 100
        ' Rows land at y = 0, 20, 40 and 60 times Yscale for loops 0 to 3.
        For i = 0 To 3
            p = New LoopVoutUC(index, i)
            p.Location = New Point(0, (i * 20 * Yscale))
            LoopVout(i) = p
            Me.Controls.Add(p)
        Next

    End Sub

    Private Sub AddComancheVout(ByVal index As Integer)
        Dim p As LoopVoutUC
        Dim i As Integer

        Me.Width = 604
        Me.Height = 40
        ' Two loops, 0 and 1, with loop 1 placed 20 * Yscale below loop 0.
        For i = 0 To 1
            p = New LoopVoutUC(index, i)
            p.Location = New Point(0, (i * 20 * Yscale))
            LoopVout(i) = p
            Me.Controls.Add(p)
        Next

    End Sub

    Private Sub AddAcadiaVout(ByVal index As Integer)
        Dim p As LoopVoutUC
        Dim i As Integer

        Me.Width = 604
        Me.Height = 40
        For i = 0 To 1
            p = New LoopVoutUC(index, i)
            p.Location = New Point(0, (i * 20 * Yscale))
            LoopVout(i) = p
            Me.Controls.Add(p)
        Next
    End Sub

    Private Sub AddBaxterVout(ByVal index As Integer)
        Dim p As LoopVoutUC
        Dim i As Integer

        Me.Width = 604
        Me.Height = 40
        For i = 0 To 1
            p = New LoopVoutUC(index, i)
            p.Location = New Point(0, (i * 20 * Yscale))
            LoopVout(i) = p
            Me.Controls.Add(p)
        Next
    End Sub

    Private Sub AddSalemVout(ByVal index As Integer)
        Dim p As LoopVoutUC
        Dim i As Integer

        Me.Width = 604
        Me.Height = 40
        For i = 0 To 1
            p = New LoopVoutUC(index, i)
            p.Location = New Point(0, (i * 20 * Yscale))
            LoopVout(i) = p
            Me.Controls.Add(p)
        Next
    End Sub

    Private Sub AddMeldaraVout(ByVal index As Integer)
        Dim p As LoopVoutUC
        Dim i As Integer
        Me.Width = 604
        ' Height follows the loop count: 3 loops give 60, with rows at 0, 20 and 40 times Yscale.
        ' This relies on LoopVout having been sized from the same NumberOfLoops in the
        ' constructor.
        Me.Height = Device(index).NumberOfLoops * 20

        For i = 0 To Device(index).NumberOfLoops - 1
            p = New LoopVoutUC(index, i)
            p.Location = New Point(0, (i * 20 * Yscale))
            LoopVout(i) = p
            Me.Controls.Add(p)
        Next

    End Sub

    Private Sub AddKatahdinVout(ByVal index As Integer)
        Dim p As LoopVoutUC
        ' Katahdin keeps a single row but places it with the shared row formula, with i fixed at 0
        ' so it sits at the top.
        Dim i As Integer = 0
        Me.Width = 604
        Me.Height = 20
        p = New LoopVoutUC(index, i)
        p.Location = New Point(0, (i * 20 * Yscale))
        LoopVout(i) = p
        Me.Controls.Add(p)

    End Sub
#End Region


End Class
