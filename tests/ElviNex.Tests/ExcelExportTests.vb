Imports System.IO
Imports Microsoft.Office.Interop

' Excel export: a register-map decoder exports its decoded list to an .xlsx (through the
' Excel stand-in), and the Compare Config window reads such a workbook back.
Public Class ExcelExportTests

    ' Each decoder (Utilities tile of its family): Export writes the header row and every decoded row.
    <Fact>
    Public Sub DecoderExportsWriteTheDecodedRows()
        Dim decoders() As Tuple(Of String, Func(Of Form)) = {
            Tuple.Create(Of String, Func(Of Form))("IR3570A", Function() New ComancheUtilitiesUC().ToolForm(2)),
            Tuple.Create(Of String, Func(Of Form))("IR3588", Function() New KatahdinUtilitiesUC().ToolForm(4)),
            Tuple.Create(Of String, Func(Of Form))("IR35201", Function() New SalemUtilitiesUC().ToolForm(3)),
            Tuple.Create(Of String, Func(Of Form))("IR3595", Function() New MeldaraUtilitiesUC().ToolForm(4))}
        For Each decoder In decoders
            UseDevice(decoder.Item1)
            Dim temp = IO.Path.GetTempFileName()
            Dim path = temp & ".xlsx"
            Try
                Using f = decoder.Item2()()
                    f.Show()
                    ChooseFile(Sub() Button(f, "btnExportToXLS").PerformClick(), path)
                    Dim book = New Excel.Application().Workbooks.Open(path)
                    Dim sheet As Excel.Worksheet = book.Worksheets(1)
                    Assert.Equal("Register", CStr(sheet.Cells(1, 1).Value))
                    Assert.Equal("Decoded Meaning", CStr(sheet.Cells(1, 3).Value))
                    Dim rows = DirectCast(Find(f, "lvwRegDecode"), ListView).Items
                    Assert.NotEqual(0, rows.Count)
                    For r = 0 To rows.Count - 1
                        For c = 0 To 2
                            ' a cell keeps a line break as LF only
                            Assert.Equal(rows(r).SubItems(c).Text.Replace(vbCr, ""), If(CStr(sheet.Cells(r + 2, c + 1).Value), ""))
                        Next
                    Next
                    book.Close()
                End Using
            Finally
                File.Delete(path)
                File.Delete(temp)
            End Try
        Next
    End Sub

    ' Compare Config reads back the workbook the PMBus loop panel saves (Save Config as .xlsx): one
    ' row per command of the loop.
    <Fact>
    Public Sub CompareConfigReadsTheLoopPanelsWorkbookBack()
        UseDevice("IR35201")
        Dim temp = IO.Path.GetTempFileName()
        Dim path = temp & ".xlsx"
        Try
            Using host = Hosted(New PMBusLoopUC)
                DirectCast(host.Controls(0), PMBusLoopUC).SavePMBusConfigExcel(path)
            End Using
            Dim sheet As Excel.Worksheet = New Excel.Application().Workbooks.Open(path).Worksheets(1)
            Using compare As New PMBusConfigComparison
                compare.Show()
                ChooseFile(Sub() compare.btnLoadConfig1.PerformClick(), path)
                Dim list = AllControls(compare).OfType(Of ListView)().First()
                Assert.NotEqual(0, list.Items.Count)
                Assert.Equal(CStr(sheet.Cells(2, 2).Value), list.Items(0).SubItems(1).Text)
            End Using
        Finally
            File.Delete(path)
            File.Delete(temp)
        End Try
    End Sub

    ' A decoder's export (Manhattan IR38064, one loop) loads in Compare Config: the exported rows
    ' read back in order (register as code, value as name, "0x" & decoded meaning as data) up to
    ' the first row with no value, SMBALERT_MASK's heading row, where Compare Config stops.
    <Fact>
    Public Sub CompareConfigReadsADecoderExportBack()
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice() ' as the program does at its start; fills the Manhattan address map
        UseDevice("IR38064")
        Dim temp = IO.Path.GetTempFileName()
        Dim path = temp & ".xlsx"
        Try
            Using decoder = New ManhattanUtilitiesUC().ToolForm(2), compare As New PMBusConfigComparison
                decoder.Show()
                ChooseFile(Sub() Button(decoder, "btnExportToXLS").PerformClick(), path)
                compare.Show()
                ChooseFile(Sub() compare.btnLoadConfig1.PerformClick(), path)
                Dim rows = DirectCast(Find(decoder, "lvwRegDecode"), ListView).Items
                Dim list = AllControls(compare).OfType(Of ListView)().First()
                Dim read = rows.Cast(Of ListViewItem)().TakeWhile(Function(row) row.SubItems(1).Text <> "").Count()
                Assert.Equal("SMBALERT_MASK", rows(read).Text)
                Assert.Equal(read, list.Items.Count)
                For r = 0 To read - 1
                    Assert.Equal(rows(r).SubItems(0).Text, list.Items(r).SubItems(0).Text)
                    Assert.Equal(rows(r).SubItems(1).Text, list.Items(r).SubItems(1).Text)
                    Assert.Equal("0x" & rows(r).SubItems(2).Text, list.Items(r).SubItems(2).Text)
                Next
            End Using
        Finally
            File.Delete(path)
            File.Delete(temp)
        End Try
    End Sub

End Class
