Imports System.Xml.Serialization

Partial Public Class AcadiaR2RegisterMapUC
    Inherits UserControl


    ''' <summary>
    ''' Writes the stored register image of one device back to the hardware in five batches, in
    ''' ascending page order: 0x20-0x5D, 0x420-0x447, a set of single registers on pages 6 and 7,
    ''' 0x820-0x847, then the same single offsets on pages 0xA and 0xB. deviceIndex must be a valid
    ''' index into GlobalVariables.Device. That device's Buffer is indexed by the full address, not
    ''' by page and offset, so it must reach at least index 0xBF4, the highest address read here.
    ''' Each Buffer entry is expected to hold hex digits without a prefix.
    ''' </summary>
    Private Sub WriteTahoeDevice(deviceIndex As Integer)
        ' Each batch result is assigned here, and every later batch assigns it again.
        Dim ErrorCount As Integer

        ' d always refers to the entry being filled. Each block below gives it a fresh
        ' BufferClass, then sets Page, Address and DataByte, and ends with BList.Add, so one block
        ' yields one list entry.
        Dim d As BufferClass
        ' One list is reused for every batch. It is cleared after each send so a batch holds only
        ' its own registers.
        Dim BList As New System.Collections.Generic.List(Of BufferClass)
        ' addr serves as the counter of the range loops and also as the address of each single
        ' register. Every entry takes its page and offset from addr, so addr must be set before
        ' the entry is built.
        Dim addr As Integer = 0

        ' Page 0 range, 62 registers (0x5D - 0x20 + 1). All of them share page 0, because every
        ' address is below 0x100.
        For addr = &H20 To &H5D
            ' A new instance is made for every address, so no two iterations fill the same object.
            ' The loop appends 62 entries, from 0x20 up to 0x5D in that order.
            d = New BufferClass
            ' The high part of the address selects the page, using integer division. Example: 0x5D
            ' \ 256 = 0.
            d.Page = addr \ 256
            ' The low byte is the offset within the page, always 0 to 255. Example: 0x5D Mod 256 =
            ' 0x5D.
            d.Address = addr Mod 256
            ' The stored text is hex digits without a prefix. Adding "&H" lets Visual Basic read
            ' it as a hexadecimal number. For example, "3F" becomes "&H3F", which is 63 and not
            ' the decimal 3F. Leaving out the prefix would parse digits such as "10" as decimal 10
            ' instead of 16.
            d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
            ' Add appends, so list order follows loop order. The first entry is offset 0x20 and
            ' the last is 0x5D, and WriteBufferList receives them in ascending offset order.
            BList.Add(d)
        Next
        ' Sends the page 0 batch before the list is reused.
        ErrorCount = WriteBufferList(deviceIndex, BList)
        ' WriteBufferList has just put its result into ErrorCount, and nothing tests that value.
        ' The page 4 batch is therefore built and sent whatever the page 0 send reported. Without
        ' this Clear, the next send would carry the 62 page 0 entries again plus the 40 page 4
        ' entries, 102 in all.
        BList.Clear()

        ' Page 4 range, 40 registers (0x447 - 0x420 + 1). Example split: 0x42A gives page 4 and
        ' offset 0x2A. The page 8 range further down covers the same offsets 0x20-0x47. An edit to
        ' one range usually needs the same edit to the other.
        For addr = &H420 To &H447
            ' When the previous loop ended, addr held 0x5E, one past its last value. This For
            ' statement resets it to 0x420 before anything reads it.
            d = New BufferClass
            ' Example: 0x420 \ 256 = 4 and 0x420 Mod 256 = 0x20.
            d.Page = addr \ 256
            ' The last iteration gives 0x447 Mod 256 = 0x47. The page 4 offsets therefore run from
            ' 0x20 to 0x47, the same span as the page 8 loop.
            d.Address = addr Mod 256
            ' Buffer is read at the full address, 0x420 to 0x447, which is 1056 to 1095 in
            ' decimal. It is not read at the offset 0x20 to 0x47 that goes into Address.
            d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
            ' These 40 entries are the only ones in the list, because it was cleared after the
            ' page 0 send.
            BList.Add(d)
        Next
        ' Sends the page 4 batch. The single registers that follow form one batch that spans pages
        ' 6 and 7.
        ErrorCount = WriteBufferList(deviceIndex, BList)
        ' Without this Clear, the page 6/7 batch would start with the 40 page 4 entries and carry
        ' 111 entries instead of 71.
        BList.Clear()

        ' These single registers are listed one by one because the addresses are not contiguous.
        ' Pages 6 and 7 go out together in one batch. The page 0xA and 0xB list below repeats
        ' these offsets exactly, shifted by 0x400 (for example 0x64E and 0xA4E). Keep the two
        ' lists in step when adding or removing a register.
        addr = &H602
        d = New BufferClass
        ' Example: 0x602 \ 256 = 6 and 0x602 Mod 256 = 0x02.
        d.Page = addr \ 256
        ' Address takes only the remainder, so it stays within 0 to 255 even though addr itself is
        ' 0x602, or 1538 in decimal.
        d.Address = addr Mod 256
        ' Buffer is read at index 1538 here. A Buffer entry of "FF" becomes "&HFF", which reads as
        ' 255. An entry that already begins with "&H" would end up with the prefix twice.
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        ' Every block ends with Add, so a block's position in this sequence is its register's
        ' position in the page 6/7 batch. To add a register, copy a whole block, change only the
        ' addr value and put it where it belongs in the order.
        BList.Add(d)

        addr = &H602
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H620
        ' 0x620 splits into page 6 and offset 0x20 (32). From here the page 6 addresses rise with
        ' each block, up to 0x6CA.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H640
        ' 0x640 gives offset 0x40 (64). 0x640, 0x642 and 0x643 stay separate blocks because 0x641
        ' is not in this list.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H642
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H643
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0x648 and 0x649 give offsets 0x48 and 0x49 (72 and 73). The page 4 and page 8 loops stop
        ' at offset 0x47, so offset 0x48 is written only here and at 0xA48.
        addr = &H648
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H649
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' Example split: 0x64E gives page 6 and offset 0x4E (78).
        addr = &H64E
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H64F
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H650
        ' 0x650 and 0x651 continue the run that starts at 0x64E. Consecutive addresses still get a
        ' block each, since only the three ranges use a loop.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H651
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H666
        ' 0x666 gives offset 0x66 (102).
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H667
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H66A
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H66C
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H670
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H672
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H680
        ' 0x680 to 0x682 and 0x684 to 0x68A are nearly unbroken runs. 0x683 is not in the list,
        ' which is why these stay as single blocks rather than a loop.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H681
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H682
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H684
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H685
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H686
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H687
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H688
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H689
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H68A
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H68C
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H68D
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H68E
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H694
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H695
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H69E
        ' 0x69E gives offset 0x9E (158).
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6A0
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6A2
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H6AA
        ' 0x6AA through 0x6AC give offsets 0xAA to 0xAC (170 to 172). 0x7AA, later in this same
        ' batch, also has offset 0xAA, but with Page 7 instead of 6.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H6AB
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H6AC
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H6B0
        ' 0x6B0 gives offset 0xB0 (176).
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6B1
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0x6BA through 0x6C0 form an unbroken run of seven addresses, offsets 0xBA (186) to 0xC0
        ' (192). Each one still has its own block.
        addr = &H6BA
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6BB
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6BC
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6BD
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6BE
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6BF
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6C0
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        ' 0x6C2 to 0x6CA step by two, covering the even offsets 0xC2 to 0xCA (194 to 202).
        addr = &H6C2
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6C4
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6C6
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6C8
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H6CA
        ' 0x6CA is the last page 6 register below offset 0xF5. Its counterpart 0xACA sits at the
        ' same position in the page 0xA list.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' Offsets 0xF5-0xFD are odd-numbered, every second address. The entries at 0xAF5-0xAFD
        ' match them.
        addr = &H6F5
        ' 0x6F5 gives offset 0xF5 (245). That is still below 256, so the page stays 6.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H6F7
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H6F9
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &H6FB
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0x6FD gives offset 0xFD (253), the highest page 6 offset written in this method.
        addr = &H6FD
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' The list crosses into page 7 here. Example: 0x701 \ 256 = 7 and 0x701 Mod 256 = 0x01.
        ' This batch therefore carries two page numbers.
        addr = &H701
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H701
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        ' The remaining page 7 registers are in the upper half of the page, 0xA2 through 0xF4. The
        ' entries at 0xBA2-0xBF4 match them.
        addr = &H7A2
        ' 0x7A2 gives page 7 and offset 0xA2 (162), and Buffer is read at index 1954.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H7A4
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H7AA
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        ' 0x7B0 has offset 0xB0, the same as 0x6B0 earlier in this batch. The two entries differ
        ' only in Page, 7 against 6.
        addr = &H7B0
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H7C6
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        ' 0x7CA has offset 0xCA, matching 0x6CA. Again only Page tells the two entries apart in
        ' the batch.
        addr = &H7CA
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H7CC
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        ' 0x7E0 gives offset 0xE0 (224).
        addr = &H7E0
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H7E6
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)


        addr = &H7F2
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' This is the last register of the page 6/7 batch. The batch is sent right after it.
        addr = &H7F4
        ' Buffer is read at 0x7F4, index 2036, the highest index read before the page 8 loop.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        ' After this Add the list holds 71 entries: 58 with Page 6 and 13 with Page 7.
        BList.Add(d)

        ' Sends the combined page 6 and 7 batch. Every entry added since the previous Clear goes
        ' out in this one call.
        ErrorCount = WriteBufferList(deviceIndex, BList)
        ' This Clear keeps the 71 page 6/7 entries out of the page 8 send, which would otherwise
        ' grow to 111 entries.
        BList.Clear()

        ' Page 8 range, 40 registers, with the same offsets 0x20-0x47 as the page 4 range.
        ' Example: 0x820 \ 256 = 8 and 0x820 Mod 256 = 0x20.
        For addr = &H820 To &H847
            ' A fresh entry is made for each page 8 address, from 0x820 to 0x847, or 2080 to 2119
            ' in decimal.
            d = New BufferClass
            d.Page = addr \ 256
            ' The offsets match the page 4 loop exactly. Only Page differs, 8 instead of 4.
            d.Address = addr Mod 256
            d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
            ' The list holds just these 40 entries, because the page 6/7 entries were cleared
            ' after their send.
            BList.Add(d)
        Next
        ' Sends the page 8 batch before the page 0xA/0xB list is built in the same list.
        ErrorCount = WriteBufferList(deviceIndex, BList)
        ' Without this Clear, the final send would also repeat the 40 page 8 entries ahead of the
        ' page 0xA/0xB registers.
        BList.Clear()

        ' These single registers on pages 0xA and 0xB mirror the page 6/7 list: the same offsets
        ' in the same order, at addresses 0x400 higher. Example: 0xA02 \ 256 = 10 and 0xA02 Mod
        ' 256 = 0x02.
        addr = &HA02
        ' Buffer is read at index 2562 here. This batch is built only after the page 8 send, so if
        ' reading Buffer fails anywhere in this list, the first four batches have already been
        ' written.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA02
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xA20 pairs with 0x620. Address is 0x20 in both, and Page is 10 here against 6 there.
        addr = &HA20
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xA40 gives offset 0x40, paired with 0x640. 0xA41 is left out, just as 0x641 is.
        addr = &HA40
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA42
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA43
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA48
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA49
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' Example split: 0xA4E gives page 10 and offset 0x4E. This matches 0x64E in the page 6
        ' list.
        addr = &HA4E
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA4F
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xA50 gives offset 0x50 (80), paired with 0x650.
        addr = &HA50
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA51
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA66
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA67
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA6A
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA6C
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA70
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA72
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xA80 starts the runs 0xA80 to 0xA82 and 0xA84 to 0xA8A. These have the same gap as on
        ' page 6, with no 0xA83.
        addr = &HA80
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA81
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA82
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA84
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA85
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA86
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA87
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA88
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA89
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA8A
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA8C
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA8D
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA8E
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xA94 and 0xA95 give offsets 0x94 and 0x95 (148 and 149), matching 0x694 and 0x695.
        addr = &HA94
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA95
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HA9E
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xAA0 gives offset 0xA0 (160).
        addr = &HAA0
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAA2
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAAA
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAAB
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAAC
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAB0
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAB1
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xABA through 0xAC0 repeat the seven-address run 0x6BA to 0x6C0, offsets 0xBA to 0xC0.
        addr = &HABA
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HABB
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HABC
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HABD
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HABE
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HABF
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAC0
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAC2
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAC4
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAC6
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAC8
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xACA gives offset 0xCA (202), the last page 0xA register below offset 0xF5.
        addr = &HACA
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' These are odd offsets 0xF5-0xFD, matching 0x6F5-0x6FD.
        addr = &HAF5
        ' 0xAF5 gives page 10 and offset 0xF5 (245), and Buffer is read at index 2805.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAF7
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAF9
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xAFB gives offset 0xFB (251).
        addr = &HAFB
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HAFD
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' The list crosses into page 0xB here. Example: 0xB01 \ 256 = 11 and 0xB01 Mod 256 = 0x01.
        addr = &HB01
        ' Buffer is read at index 2817. From here to the end, every entry has Page 11.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HB01
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' These page 0xB offsets match the page 7 entries 0x7A2-0x7F4.
        addr = &HBA2
        ' 0xBA2 gives offset 0xA2 (162), and Buffer is read at index 2978.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HBA4
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xBAA has offset 0xAA, the same as 0xAAA earlier in this batch. The two entries differ
        ' only in Page, 11 against 10.
        addr = &HBAA
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HBB0
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HBC6
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xBCA gives offset 0xCA (202), matching 0x7CA.
        addr = &HBCA
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HBCC
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HBE0
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        addr = &HBE6
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xBF2 gives offset 0xF2 (242).
        addr = &HBF2
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' 0xBF4 is the highest address read from Buffer in this method.
        addr = &HBF4
        ' This block closes the list at 71 entries, the same count as the page 6/7 batch: 58 with
        ' Page 10 and 13 with Page 11.
        d = New BufferClass
        d.Page = addr \ 256
        d.Address = addr Mod 256
        ' Buffer is read at 0xBF4, which is index 3060, so a zero-based Buffer needs at least 3061
        ' positions.
        d.DataByte = "&H" & GlobalVariables.Device(deviceIndex).Buffer(addr)
        BList.Add(d)

        ' Sends the combined page 0xA and 0xB batch. The list is cleared afterwards, so nothing
        ' from this method remains in it.
        ErrorCount = WriteBufferList(deviceIndex, BList)
        ' By this point the five sends have carried 62 + 40 + 71 + 40 + 71 = 284 list entries in
        ' total. BList is created by the Dim at the top of each call, so a later call starts from
        ' an empty list either way.
        BList.Clear()

    End Sub

End Class
