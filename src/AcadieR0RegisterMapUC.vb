' Copies chosen entries of one device's in-memory buffer out through WriteBufferList, in five
' batches. Each flat buffer index is split into a page (index \ 256) and an in-page offset (index
' Mod 256). That pair and the entry's text, prefixed with "&H", go into a BufferClass object, and
' the objects are collected in one list that every batch reuses. The batches go in rising page
' order: page 0 offsets 0x20–0x5D, page 4 offsets 0x20–0x47, a scattered set on pages 6 and 7,
' page 8 offsets 0x20–0x47, and a scattered set on pages 10 and 13. The list is cleared after each
' WriteBufferList call, so each call gets only its own batch.
Imports ElviNex.GlobalVariables


Partial Public Class AcadieR0RegisterMapUC
    Inherits UserControl

    ''' <summary>
    ''' deviceIndex picks both the source, Device(deviceIndex).Buffer, and the target passed to
    ''' every WriteBufferList call, so data always goes back to the device it was read from.
    ''' deviceIndex must be a valid index into Device, and that device's Buffer must reach index
    ''' &amp;HD4C (3404), the highest one read here. There is no Try block. An index that is too
    ''' short, or an exception from WriteBufferList, ends the method at that point: batches already
    ''' sent stay written and later ones are not sent. For example, a Buffer ending below &amp;H820
    ''' lets the first three batches go out and then throws.
    ''' </summary>
    Private Sub WriteTahoeDevice(ByVal deviceIndex As Integer)

        Dim NumbOfWrittenBytes As Integer
        ' A fresh object is created for every entry and never reused after it is added. If
        ' BufferClass is a reference type, changing one shared instance would leave every list
        ' item showing the last page, address and data set.
        Dim myBuffer As BufferClass

        ' This is a flat index into Device(deviceIndex).Buffer, not a device address. It is only
        ' split into page and offset for the outgoing entry, so buffer index N goes to page N \
        ' 256, offset N Mod 256.
        Dim TempAddress As Integer

        ' The one list serves all five batches. It is filled, handed to WriteBufferList, then
        ' emptied before the next batch starts.
        Dim myBufferList As New List(Of BufferClass)

        '*******************************************************************************
        TempAddress = &H20
        ' The range 0x20 through 0x5D is inclusive, which gives 62 entries. Every index is below
        ' 256, so all of them land on page 0 with offset equal to the index.
        For TempAddress = &H20 To &H5D

            myBuffer = New BufferClass
            ' Integer division \ truncates, so the page is the index's high part: 0x5D (93) gives
            ' 0, 0x447 (1095) gives 4 and 0xD4C (3404) gives 13.
            myBuffer.Page = TempAddress \ 256
            ' Mod 256 keeps the low byte, which always lies in 0–255: 93 Mod 256 = 93 (0x5D), 1095
            ' Mod 256 = 71 (0x47). Page * 256 + Address gives back the index, since every index
            ' used here is positive.
            myBuffer.Address = TempAddress Mod 256

            ' DataByte is built by joining text: the "&H" prefix is placed in front of the buffer
            ' entry. If the entry is "3F", DataByte becomes "&H3F", the VB hex-literal form that
            ' conversions such as CInt read as 63.
            myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
            ' Entries are appended in loop order, so this batch reaches WriteBufferList in
            ' ascending offset order.
            myBufferList.Add(myBuffer)
        Next
        ' The first batch, 62 page-0 entries, is handed to WriteBufferList in a single call for
        ' the device that supplied the data.
        NumbOfWrittenBytes = WriteBufferList(deviceIndex, myBufferList)
        ' Emptying the shared list here keeps the page-4 batch from also carrying the 62 page-0
        ' entries that were just sent.
        myBufferList.Clear()

        TempAddress = &H420
        ' Page 4 batch: 0x420 (1056) maps to page 4, offset 0x20, and 0x447 (1095) maps to page 4,
        ' offset 0x47. That is 40 contiguous entries.
        For TempAddress = &H420 To &H447
            myBuffer = New BufferClass
            myBuffer.Page = TempAddress \ 256
            myBuffer.Address = TempAddress Mod 256

            myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
            myBufferList.Add(myBuffer)
        Next
        ' The second batch, 40 page-4 entries, is sent in one call.
        NumbOfWrittenBytes = WriteBufferList(deviceIndex, myBufferList)
        ' The list is cleared so the scattered third batch starts empty.
        myBufferList.Clear()



        ' The third batch is built from single hard-coded indices rather than a loop, because the
        ' chosen offsets are not contiguous. Every entry is gathered before the one
        ' WriteBufferList call that follows them. The first, 0x602 (1538), gives page 6, offset 2.
        TempAddress = &H602
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H602
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x620 (1568) gives page 6, offset 0x20. Only the indices listed in this block are sent;
        ' the gaps between them are not written by this batch.
        TempAddress = &H620
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H640
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H642
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        TempAddress = &H643
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x648 (1608) and 0x649 give page 6, offsets 0x48 and 0x49, two neighbouring entries sent
        ' side by side.
        TempAddress = &H648
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H649
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        ' 0x64E through 0x651 form a run of four neighbouring offsets, from page 6 offset 0x4E to
        ' 0x51, written as separate entries.
        TempAddress = &H64E
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H64F
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        TempAddress = &H650
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H651
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H668
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H669
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x670 and 0x671 give page 6, offsets 0x70 and 0x71; the list keeps ascending order
        ' within the page.
        TempAddress = &H670
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H671
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x676 through 0x679 give four consecutive page-6 offsets, 0x76–0x79, each added by its
        ' own block.
        TempAddress = &H676
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H677
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H678
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H679
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H67E
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x684 (1668) gives page 6, offset 0x84; from here on the offsets are above 0x7F but
        ' still within one byte.
        TempAddress = &H684
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H685
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H694
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6A0
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6A2
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6AA
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6AB
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x6C0 starts a dense run up to 0x6CD. 0x6C3 and 0x6CB are not in it, so those two buffer
        ' entries are not written by this batch.
        TempAddress = &H6C0
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6C1
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6C2
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6C4
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6C5
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6C6
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6C7
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        TempAddress = &H6C8
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6C9
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6CA
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6CC
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        TempAddress = &H6CD
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x6D6 (1750) gives page 6, offset 0xD6. 1750 \ 256 = 6 and 1750 - 1536 = 214 = 0xD6.
        TempAddress = &H6D6
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6DA
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6DB
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6E0
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6E1
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6EA
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6EC
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H6EE
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x6F0 and the next entry, 0x6F2, are the last page-6 offsets. After them the indices
        ' move into page 7.
        TempAddress = &H6F0
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        TempAddress = &H6F2
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x715 (1813) crosses into page 7: 1813 \ 256 = 7 and 1813 Mod 256 = 21 (0x15). Each
        ' entry carries its own page, so one list can mix page-6 and page-7 entries.
        TempAddress = &H715
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H717
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H719
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H71B
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H71C
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x722 (1826) gives page 7, offset 0x22; 0x726 follows with offset 0x26.
        TempAddress = &H722
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H726
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &H730
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0x734 (1844) is the last index of the third batch: page 7, offset 0x34.
        TempAddress = &H734
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        ' The whole scattered page-6 and page-7 set goes to WriteBufferList in one call.
        NumbOfWrittenBytes = WriteBufferList(deviceIndex, myBufferList)
        ' The list is cleared again so the page-8 loop adds only its own entries.
        myBufferList.Clear()

        TempAddress = &H820
        ' Page 8 uses the same 0x20–0x47 offset span as the page-4 batch. 0x820 (2080) gives page
        ' 8, offset 0x20, and 0x847 gives offset 0x47, 40 entries in all.
        For TempAddress = &H820 To &H847
            myBuffer = New BufferClass
            myBuffer.Page = TempAddress \ 256
            myBuffer.Address = TempAddress Mod 256

            myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
            myBufferList.Add(myBuffer)
        Next
        ' The fourth batch, 40 page-8 entries, is sent in one call.
        NumbOfWrittenBytes = WriteBufferList(deviceIndex, myBufferList)
        ' Clearing here makes the fifth batch start from an empty list.
        myBufferList.Clear()

        '*******************************************************************************

        TempAddress = &HA02
        ' The fifth batch begins. 0xA02 (2562) gives page 10, offset 2. Its first seven offsets,
        ' 0x02, 0x20, 0x40, 0x42, 0x43, 0x48 and 0x49, match those at the start of the page-6 set.
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA02
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA20
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA40
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA42
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        TempAddress = &HA43
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0xA48 (2632) gives page 10, offset 0x48, followed by 0xA49 at offset 0x49.
        TempAddress = &HA48
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA49
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0xA60 (2656) gives page 10, offset 0x60. The batch then continues with 0xA62 and 0xA63.
        TempAddress = &HA60
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA62
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA63
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA68
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA69
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0xA6E through 0xA71 form a run of four consecutive page-10 offsets, 0x6E–0x71.
        TempAddress = &HA6E
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA6F
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        TempAddress = &HA70
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HA71
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0xAC0 (2752) gives page 10, offset 0xC0 (192). The next entry jumps to 0xAC6, so offsets
        ' 0xC1–0xC5 are not sent.
        TempAddress = &HAC0
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HAC6
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' From 0xACA to 0xAD8, every second offset is sent: 0xACA, 0xACC, 0xACE, 0xAD0, 0xAD2,
        ' 0xAD4, 0xAD6 and 0xAD8, eight entries. The odd offsets between them are skipped.
        TempAddress = &HACA
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HACC
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HACE
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HAD0
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        TempAddress = &HAD2
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HAD4
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HAD6
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HAD8
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0xD32 (3378) jumps to page 13: 3378 \ 256 = 13 and 3378 Mod 256 = 50 (0x32). No index on
        ' pages 11 or 12 is written by this method.
        TempAddress = &HD32
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HD37
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0xD46 through 0xD4C step by two, adding page-13 offsets 0x46, 0x48, 0x4A and 0x4C.
        TempAddress = &HD46
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HD48
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        TempAddress = &HD4A
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)

        ' 0xD4C (3404) is the highest index read anywhere in the method, so
        ' Device(deviceIndex).Buffer must hold at least 3405 entries.
        TempAddress = &HD4C
        myBuffer = New BufferClass
        myBuffer.Page = TempAddress \ 256
        myBuffer.Address = TempAddress Mod 256
        myBuffer.DataByte = "&H" & Device(deviceIndex).Buffer(TempAddress)
        myBufferList.Add(myBuffer)


        ' The fifth batch, with page-10 and page-13 entries in one list, is sent in a single call
        ' and ends the writes for this device.
        NumbOfWrittenBytes = WriteBufferList(deviceIndex, myBufferList)
        myBufferList.Clear()


    End Sub
    '****************************************************************************************


End Class
