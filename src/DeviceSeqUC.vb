''' <summary>
''' Builds a stack of per-loop LoopSeqUC rows for one device, with the number of rows chosen by the
''' family of GlobalVariables.Device(index). The constructor first sizes LoopSeq, then calls one Add
''' helper. That helper sets this control's size, creates one LoopSeqUC per loop index, places each
''' row below the last, and stores it in both LoopSeq and Controls. A family that matches no case
''' leaves LoopSeq as Nothing and adds no rows.
''' </summary>
Public Class DeviceSeqUC

    ''' <summary>
    ''' Holds the loop rows by loop index. The ReDim bound in the constructor must cover every index
    ''' the chosen helper fills; for example, ReDim LoopSeq(4) gives the five slots 0 to 4 that
    ''' AddRockySeq uses.
    ''' </summary>
    Public LoopSeq() As LoopSeqUC

    Public Sub New(ByVal index As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Select Case GlobalVariables.Device(index).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                ReDim LoopSeq(0)
                Call AddManhattanSeq(index)
            Case "Rocky", "RockyR2"
                ReDim LoopSeq(4)
                Call AddRockySeq(index)
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                ReDim LoopSeq(1)
                Call AddAcadiaSeq(index)
            Case "Comanche"
                ReDim LoopSeq(1)
                Call AddComancheSeq(index)
            Case "Baxter"
                ReDim LoopSeq(1)
                Call AddBaxterSeq(index)
            Case "Salem"
                ReDim LoopSeq(1)
                Call AddSalemSeq(index)
        End Select
    End Sub

    Private Sub AddManhattanSeq(ByVal index As Integer)
        'Manhattan only has a single loop
        Width = 704
        ' There is a single 20-high row at the origin, so no Yscale offset is needed.
        Height = 20
        Dim frm As New LoopSeqUC(index, 0)
        frm.Location = New Point(0, 0)
        LoopSeq(0) = frm
        Me.Controls.Add(frm)
    End Sub

    Private Sub AddRockySeq(ByVal index As Integer)
        'Rocky have 5 loops
        Width = 704
        Height = 100
        For i = 0 To 4
            Dim frm As New LoopSeqUC(index, i)
            ' Rows are spaced 20 apart, scaled by Yscale and rounded by CInt; with Yscale 1.5,
            ' loop 3 lands at CInt(20*3*1.5) = 90.
            frm.Location = New Point(0, CInt(20 * i * Yscale))
            LoopSeq(i) = frm
            Me.Controls.Add(frm)
        Next i
    End Sub

    Private Sub AddAcadiaSeq(ByVal index As Integer)
        'Acadia have 2 loops
        Width = 704
        Height = 40
        For i = 0 To 1
            Dim frm As New LoopSeqUC(index, i)
            frm.Location = New Point(0, CInt(20 * i * Yscale))
            LoopSeq(i) = frm
            Me.Controls.Add(frm)
        Next i
    End Sub

    Private Sub AddComancheSeq(ByVal index As Integer)
        'Comanche have 2 loops
        Width = 704
        Height = 40
        For i = 0 To 1
            Dim frm As New LoopSeqUC(index, i)
            frm.Location = New Point(0, CInt(20 * i * Yscale))
            LoopSeq(i) = frm
            Me.Controls.Add(frm)
        Next i
    End Sub

    Private Sub AddBaxterSeq(ByVal index As Integer)
        'Baxter have 2 loops
        Width = 704
        Height = 40
        For i = 0 To 1
            Dim frm As New LoopSeqUC(index, i)
            frm.Location = New Point(0, CInt(20 * i * Yscale))
            LoopSeq(i) = frm
            Me.Controls.Add(frm)
        Next i
    End Sub

    Private Sub AddSalemSeq(ByVal index As Integer)
        'Salem have 2 loops
        Width = 704
        Height = 40
        For i = 0 To 1
            Dim frm As New LoopSeqUC(index, i)
            frm.Location = New Point(0, CInt(20 * i * Yscale))
            LoopSeq(i) = frm
            Me.Controls.Add(frm)
        Next i
    End Sub

End Class
