''' <summary>
''' The buttons of the map-view comparator: under each grid Load Config, Read Reg and Load CRC32
''' for that map, and Compare under the second grid.
''' </summary>
Partial Public Class ManhattanMapViewComparator

    Friend WithEvents btnLoadConfig1 As New Button With {.Text = "Load Config"}
    Friend WithEvents btnReadReg1 As New Button With {.Text = "Read Reg"}
    Friend WithEvents btnLoadCRC321 As New Button With {.Text = "Load CRC32"}
    Friend WithEvents btnLoadConfig2 As New Button With {.Text = "Load Config"}
    Friend WithEvents btnReadReg2 As New Button With {.Text = "Read Reg"}
    Friend WithEvents btnLoadCRC322 As New Button With {.Text = "Load CRC32"}
    Friend WithEvents btnCompare As New Button With {.Text = "Compare"}

    Private Sub AddButtons(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim groups()() As Button = {New Button() {btnLoadConfig1, btnReadReg1, btnLoadCRC321}, New Button() {btnLoadConfig2, btnReadReg2, btnLoadCRC322, btnCompare}}
        Dim boxes() As GroupBox = {grp1, grp2}
        For g As Integer = 0 To 1
            For i As Integer = 0 To groups(g).Length - 1
                groups(g)(i).Font = Me.Font
                groups(g)(i).Size = New Size(95, 25)
                groups(g)(i).Location = New Point(10 + i * 100, boxes(g).Height - 35)
                boxes(g).Controls.Add(groups(g)(i))
            Next
        Next
    End Sub

End Class
