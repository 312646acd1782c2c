''' <summary>
''' Fills a list view with 256 rows, each mapping a hex VID code to two values.
''' </summary>
Public Class VIDTable
    Dim lvwlistItem(256, 2) As String
    Public lvwlist As ListView
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        GenerateVIDTable()

    End Sub
    Private Sub GenerateVIDTable()

        lvwlistItem(0, 0) = "00"
        lvwlistItem(0, 1) = "0.000"
        lvwlistItem(0, 2) = "0.000"

        Dim objItem As ListViewItem

        For i As Integer = 1 To 255

            lvwlistItem(i, 0) = Hex(i).PadLeft(2, "0") ' In Hex offset

            ' Codes 1 to 255 map linearly with an offset of 49. Code 01 gives 50 × 0.005 = 0.250
            ' and 50 × 0.01 = 0.500. Code FF gives 1.520 and 3.040. Code 00 is fixed at 0.000
            ' above.
            lvwlistItem(i, 1) = Format((i + 49) * 0.005, "0.000")
            lvwlistItem(i, 2) = Format((i + 49) * 0.01, "0.000")

        Next

        For i = 0 To 255
            objItem = lvwRegDecode.Items.Add(lvwlistItem(i, 0))
            objItem.SubItems.Add(lvwlistItem(i, 1))
            objItem.SubItems.Add(lvwlistItem(i, 2))
            objItem.SubItems(0).BackColor = Color.LightYellow
            objItem.SubItems(1).BackColor = Color.LightYellow
            objItem.SubItems(2).BackColor = Color.LightYellow


        Next i

    End Sub
End Class
