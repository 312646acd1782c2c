''' <summary>
''' Shows two register-map controls side by side and marks every cell where their values differ.
''' Load creates both controls and scales their positions by Xscale and Yscale. Compare walks the
''' same cells in each grid, colouring mismatches Tomato and clearing that colour where the values
''' now agree.
''' </summary>
Public Class AcadiaR2Comparator
    Private f1 As AcadiaR2ComparatorUC
    Private f2 As AcadiaR2ComparatorUC

    Private Sub AcadiaR2Comparator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        f1 = New AcadiaR2ComparatorUC
        ' The design-time offset is scaled, and CInt rounds the result: with an Xscale of 1.25,
        ' 467 becomes 583.75, which rounds to 584.
        f1.Location = New System.Drawing.Point(CInt(12 * Xscale), CInt(12 * Yscale))
        Controls.Add(f1)

        f2 = New AcadiaR2ComparatorUC
        f2.Location = New System.Drawing.Point(CInt(467 * Xscale), CInt(12 * Yscale))
        Controls.Add(f2)
    End Sub

    Private Sub btnCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompare.Click
        ' This walks 192 rows and 8 value columns; col + 1 skips grid column 0, so both grids need
        ' at least 192 rows and 9 columns.
        For row As Integer = 0 To 191
            For col As Integer = 0 To 7
                If f1.dgvRegisterMap(col + 1, row).Value.ToString = f2.dgvRegisterMap(col + 1, row).Value.ToString Then
                    ' A mismatch mark left by an earlier comparison is cleared; region colours stay.
                    If f1.dgvRegisterMap(col + 1, row).Style.BackColor = Color.Tomato Then f1.dgvRegisterMap(col + 1, row).Style.BackColor = Color.Empty
                    If f2.dgvRegisterMap(col + 1, row).Style.BackColor = Color.Tomato Then f2.dgvRegisterMap(col + 1, row).Style.BackColor = Color.Empty
                Else
                    ' Both cells are marked so the difference shows in either grid.
                    f1.dgvRegisterMap(col + 1, row).Style.BackColor = Color.Tomato
                    f2.dgvRegisterMap(col + 1, row).Style.BackColor = Color.Tomato
                End If
            Next
        Next
    End Sub


End Class
