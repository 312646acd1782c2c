' Responds to a change in the command combo box in three steps: it finds the selected PMBus
' command's code, copies that command's bytes out of the selected device and loop's read cache,
' and shows the panel that belongs to that code. The combo box index picks an entry in PMBcommand.
' That entry's Code becomes the two-digit hex text in txtPMBcode, and that text then picks the
' panel. Each branch hides the panel held in currentControl, updates the new panel either with the
' copied bytes or with no argument, stores it in currentControl and shows it. So currentControl
' must already refer to a panel before the first selection change. Some codes choose among panels
' by device family, board customer or user level, and some codes show nothing at all.
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class PMBusCommandUC
    Inherits System.Windows.Forms.UserControl

#Region "Pop up the UC of the PMBus Command when the selected PMBus command changed"
    ''' <summary>
    ''' Runs on every change of the selected index, whether the user makes it or code sets it. It
    ''' reads SelectedDeviceIndex and SelectedLoopIndex as they stand at that moment, so both must
    ''' already point at the device and loop whose cached bytes should be shown. The whole display
    ''' decision rests on the two-digit hex text written into txtPMBcode, not on the item text.
    ''' </summary>
    Private Sub cboPMBcommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPMBcommand.SelectedIndexChanged
        ' When Selected index changed, the related PMBus User Control will display in the main form
        ' Suppose that higher layer do not call this. Cosider to seperate into another module
        Dim MyPMBCommand As GlobalVariables.stPMBusCommand
        ' Row of the selected device and loop's PMBusReadBuffer that holds this command's cached
        ' bytes. UtilityModule.CommandName2Index finds it by command name, so it need not equal
        ' the combo box position.
        Dim CommandIndex As Integer
        ' Bytes handed to every panel whose UpdateUC is assigned. It starts zeroed and is
        ' overwritten only where the cache copy or the code 1B family loops run.
        Dim data As Byte()
        ' Shared counter for the generic cache copy and for the column loops in the 1B branch.
        Dim i As Integer

        ' Any item whose text contains a hyphen ends the handler before anything is read, written
        ' or hidden. The code box and the visible panel then keep whatever the last accepted
        ' command set.
        If cboPMBcommand.SelectedItem.ToString.Contains("-") Then
            Exit Sub

        End If

        ' This Select on the item text has only a Case Else, so every item that passes the hyphen
        ' check takes the one path below. The real per-command choice is made later from the hex
        ' code.
        Select Case cboPMBcommand.SelectedItem.ToString
            Case Else
                'if the command is not in above category, then do the simple way

                'get related PMBus command code
                'this is an issue when the PMBCommand command is a uc with no code, set code for text box to empty
                txtPMBcode.Text = Hex(PMBcommand(cboPMBcommand.SelectedIndex).Code).PadLeft(2, "0")

                'Read data for the related PMBus command: get Data (pass by referenced to avoid PMBusReadBuffer returned to 0)

                CommandIndex = UtilityModule.CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, PMBcommand(cboPMBcommand.SelectedIndex).Command)

                ' The entry is looked up by SelectedIndex here and in the two statements above.
                ' The handler relies on the combo box items lining up one-for-one with PMBcommand,
                ' so item n describes PMBcommand(n).
                MyPMBCommand = PMBcommand(cboPMBcommand.SelectedIndex)

                ' An upper bound of NumberOfBytes - 1 gives exactly NumberOfBytes zeroed elements.
                ' For example, 2 bytes gives data(0) and data(1), and 0 bytes gives an empty
                ' array.
                ReDim data(MyPMBCommand.NumberOfBytes - 1)
                ' SMBALERT_MASK always gets six elements, whatever NumberOfBytes says. The copy
                ' loop below still fills only NumberOfBytes of them, so when that count is smaller
                ' the remaining elements stay zero.
                If MyPMBCommand.Command = "SMBALERT_MASK" Then
                    ReDim data(5)
                End If

                ' The cache is copied only for commands that UtilityModule.isStandardPMBusCommand
                ' accepts and whose Type is not "W". Otherwise every data-taking panel gets the
                ' zeroed array. VB's And evaluates both operands, so the standard-command check
                ' runs even for "W" commands.
                If UtilityModule.isStandardPMBusCommand(SelectedDeviceIndex, SelectedLoopIndex, MyPMBCommand) And MyPMBCommand.Type <> "W" Then
                    For i = 0 To MyPMBCommand.NumberOfBytes - 1
                        ' Type "B" entries start at cache column 2 and all other types at column
                        ' 1, so column 0, and for "B" also column 1, is never copied. For example,
                        ' with NumberOfBytes = 2 a "B" command copies columns 2 and 3, and any
                        ' other type copies columns 1 and 2 into data(0) and data(1).
                        If MyPMBCommand.Type = "B" Then
                            data(i) = Device(SelectedDeviceIndex).Loopnumber(SelectedLoopIndex).PMBusReadBuffer(CommandIndex, i + 2)
                        Else
                            data(i) = Device(SelectedDeviceIndex).Loopnumber(SelectedLoopIndex).PMBusReadBuffer(CommandIndex, i + 1)
                        End If
                    Next
                End If

                'Display
                Select Case txtPMBcode.Text

                    ' Branch labels are compared with txtPMBcode.Text. Hex writes that text in
                    ' upper case and PadLeft widens it to two characters, so a code of 5 becomes
                    ' "05" and a code of 27 becomes "1B". Every label must use this same form. A
                    ' code above 255 yields three digits and matches no label.
                    Case "00"
                        ' Each branch keeps the same order: hide the old panel, update the new
                        ' one, record it in currentControl, then show it. Recording the panel
                        ' before showing it is what lets the next selection hide it.
                        Me.currentControl.Hide()
                        Me.pmbC00.UpdateUC = data
                        Me.currentControl = Me.pmbC00
                        Me.pmbC00.Show()
                    Case "01"
                        Me.currentControl.Hide()
                        ' For codes 01 and 02 only the exact family name "Manhattan" gets the M
                        ' panel. ManhattanSVID and ManhattanSVIDR1 fall to the default panel here,
                        ' unlike codes 40, 44 and 47, where they get the M panel.
                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            Case "Manhattan"
                                Me.pmbC01M.UpdateUC = data
                                currentControl = Me.pmbC01M
                                Me.pmbC01M.Show()
                            Case Else
                                Me.pmbC01.UpdateUC = data
                                currentControl = Me.pmbC01
                                Me.pmbC01.Show()
                        End Select
                    Case "02"
                        Me.currentControl.Hide()
                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            Case "Manhattan"
                                Me.pmbC02M.UpdateUC = data
                                Me.currentControl = Me.pmbC02M
                                Me.pmbC02M.Show()
                            Case Else
                                Me.pmbC02.UpdateUC = data
                                Me.currentControl = Me.pmbC02
                                Me.pmbC02.Show()
                        End Select

                    Case "03"
                        Me.currentControl.Hide()
                        ' A panel called as UpdateUC() gets nothing from data, so the sizing and
                        ' cache copy above do not affect what it shows. Codes 12, 15 and 16 below
                        ' work the same way.
                        Me.pmbC03.UpdateUC()
                        Me.currentControl = Me.pmbC03
                        Me.pmbC03.Show()

                    Case "10"
                        currentControl.Hide()
                        ' Code 10 and most codes below assign the array to the panel's UpdateUC,
                        ' so these panels see exactly the bytes copied from the cache, or zeros
                        ' when the copy was skipped.
                        Me.pmbC10.UpdateUC = data
                        Me.currentControl = Me.pmbC10
                        Me.pmbC10.Show()
                    Case "12"
                        currentControl.Hide()
                        Me.pmbC12.UpdateUC()
                        Me.currentControl = Me.pmbC12
                        Me.pmbC12.Show()
                    Case "15"
                        currentControl.Hide()
                        Me.pmbC15.UpdateUC()
                        currentControl = Me.pmbC15
                        Me.pmbC15.Show()
                    Case "16"
                        currentControl.Hide()
                        Me.pmbC16.UpdateUC()
                        currentControl = Me.pmbC16
                        Me.pmbC16.Show()
                    Case "19"
                        currentControl.Hide()
                        Me.pmbC19.UpdateUC = data
                        Me.currentControl = Me.pmbC19
                        Me.pmbC19.Show()

                    Case "1B"
                        currentControl.Hide()
                        ' For the listed families, the generic copy above is overwritten with
                        ' every third cache column, starting at column 2. The Manhattan and Rocky
                        ' group takes five values from columns 2, 5, 8, 11 and 14. The Acadia
                        ' group takes six and adds column 17. Families in neither list, including
                        ' TerminatorR0 and Evsanor, keep the bytes from the generic copy.
                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1", "Rocky", "RockyR2"
                                For i = 0 To 4
                                    data(i) = Device(SelectedDeviceIndex).Loopnumber(SelectedLoopIndex).PMBusReadBuffer(CommandIndex, i * 3 + 2)
                                Next
                            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Baxter", "Salem"
                                For i = 0 To 5
                                    data(i) = Device(SelectedDeviceIndex).Loopnumber(SelectedLoopIndex).PMBusReadBuffer(CommandIndex, i * 3 + 2)
                                Next
                        End Select
                        ' pmbC1B gets the same array whether or not a family loop ran. Those loops
                        ' read the cache directly, even for a non-standard or "W" command whose
                        ' generic copy was skipped. The loops write up to data(5), so they rely on
                        ' the array already being at least that long from the sizing above.
                        Me.pmbC1B.UpdateUC = data
                        currentControl = pmbC1B
                        Me.pmbC1B.Show()

                    Case "20"
                        currentControl.Hide()
                        Me.pmbC20.UpdateUC = data
                        currentControl = Me.pmbC20
                        Me.pmbC20.Show()
                    Case "21"
                        currentControl.Hide()
                        Me.pmbC21.UpdateUC = data
                        Me.currentControl = Me.pmbC21
                        Me.pmbC21.Show()
                    Case "22"
                        currentControl.Hide()
                        Me.pmbC22.UpdateUC = data
                        Me.currentControl = Me.pmbC22
                        Me.pmbC22.Show()

                    Case "24"
                        currentControl.Hide()
                        Me.pmbC24.UpdateUC = data
                        Me.currentControl = Me.pmbC24
                        Me.pmbC24.Show()
                    Case "25"
                        currentControl.Hide()
                        Me.pmbC25.UpdateUC = data
                        Me.currentControl = Me.pmbC25
                        Me.pmbC25.Show()
                    Case "26"
                        currentControl.Hide()
                        Me.pmbC26.UpdateUC = data
                        Me.currentControl = Me.pmbC26
                        Me.pmbC26.Show()
                    Case "27"
                        currentControl.Hide()
                        Me.pmbC27.UpdateUC = data
                        Me.currentControl = Me.pmbC27
                        Me.pmbC27.Show()
                    Case "28"
                        currentControl.Hide()
                        Me.pmbC28.UpdateUC = data
                        Me.currentControl = Me.pmbC28
                        Me.pmbC28.Show()
                    Case "29"
                        currentControl.Hide()
                        Me.pmbC29.UpdateUC = data
                        Me.currentControl = Me.pmbC29
                        Me.pmbC29.Show()
                    Case "33"
                        currentControl.Hide()
                        Me.pmbC33.UpdateUC = data
                        Me.currentControl = Me.pmbC33
                        Me.pmbC33.Show()
                    Case "35"
                        currentControl.Hide()
                        Me.pmbC35.UpdateUC = data
                        Me.currentControl = Me.pmbC35
                        Me.pmbC35.Show()
                    Case "36"
                        currentControl.Hide()
                        Me.pmbC36.UpdateUC = data
                        Me.currentControl = Me.pmbC36
                        Me.pmbC36.Show()
                    Case "37"
                        currentControl.Hide()
                        Me.pmbC37.UpdateUC = data
                        Me.currentControl = Me.pmbC37
                        Me.pmbC37.Show()
                    Case "38"
                        currentControl.Hide()
                        Me.pmbC38.UpdateUC = data
                        Me.currentControl = Me.pmbC38
                        Me.pmbC38.Show()
                    Case "39"
                        currentControl.Hide()
                        Me.pmbC39.UpdateUC = data
                        Me.currentControl = Me.pmbC39
                        Me.pmbC39.Show()
                    Case "40"
                        currentControl.Hide()

                        ' Hide runs before this family check, so a family in neither list ends
                        ' with no panel visible while currentControl still refers to the hidden
                        ' one. The next selection then calls Hide on that panel again before
                        ' showing its own.
                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                                Me.pmbC40M.UpdateUC = data
                                currentControl = Me.pmbC40M
                                Me.pmbC40M.Show()

                            ' This list and the one for code 44 include TerminatorR0 and Evsanor.
                            ' The Manhattan panel list is narrower than the one used for code 1B,
                            ' which also includes Rocky and RockyR2.
                            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Baxter", "Evsanor", "Rocky", "RockyR2", "Salem"
                                Me.pmbC40.UpdateUC = data
                                currentControl = Me.pmbC40
                                Me.pmbC40.Show()

                        End Select
                    Case "41"
                        currentControl.Hide()
                        Me.pmbC41.UpdateUC = data
                        currentControl = Me.pmbC41
                        Me.pmbC41.Show()
                    Case "42"
                        currentControl.Hide()
                        Me.pmbC42.UpdateUC = data
                        Me.currentControl = Me.pmbC42
                        Me.pmbC42.Show()
                    Case "43"
                        currentControl.Hide()
                        Me.pmbC43.UpdateUC = data
                        Me.currentControl = Me.pmbC43
                        Me.pmbC43.Show()
                    Case "44"
                        currentControl.Hide()
                        ' Uses the same family split as code 40. The three Manhattan names get
                        ' pmbC44M, the listed group gets pmbC44, and any other family, such as
                        ' Comanche, is left with nothing shown after the Hide above.
                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                                Me.pmbC44M.UpdateUC = data
                                currentControl = Me.pmbC44M
                                Me.pmbC44M.Show()

                            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Baxter", "Evsanor", "Rocky", "RockyR2", "Salem"
                                Me.pmbC44.UpdateUC = data
                                currentControl = Me.pmbC44
                                Me.pmbC44.Show()

                        End Select

                    Case "45"
                        currentControl.Hide()
                        Me.pmbC45.UpdateUC = data
                        Me.currentControl = Me.pmbC45
                        Me.pmbC45.Show()
                    Case "46"
                        currentControl.Hide()
                        Me.pmbC46.UpdateUC = data
                        Me.currentControl = Me.pmbC46
                        Me.pmbC46.Show()
                    Case "47"
                        currentControl.Hide()
                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                                Me.pmbC47M.UpdateUC = data
                                currentControl = Me.pmbC47M
                                Me.pmbC47M.Show()
                            ' Comanche matches this empty branch, so after the Hide above no panel
                            ' is shown for code 47 on that family. Any family named in neither
                            ' list ends the same way.
                            Case "Comanche"
                            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2", "Salem", "Baxter"
                                Me.pmbC47.UpdateUC = data
                                currentControl = Me.pmbC47
                                Me.pmbC47.Show()
                        End Select
                    Case "4A"
                        currentControl.Hide()
                        Me.pmbC4A.UpdateUC = data
                        Me.currentControl = Me.pmbC4A
                        Me.pmbC4A.Show()
                    Case "4F"
                        currentControl.Hide()
                        Me.pmbC4F.UpdateUC = data
                        Me.currentControl = Me.pmbC4F
                        Me.pmbC4F.Show()

                    Case "50"
                        currentControl.Hide()
                        Me.pmbC50.UpdateUC = data
                        Me.currentControl = Me.pmbC50
                        Me.pmbC50.Show()
                    Case "51"
                        currentControl.Hide()
                        Me.pmbC51.UpdateUC = data
                        Me.currentControl = Me.pmbC51
                        Me.pmbC51.Show()
                    Case "55"
                        currentControl.Hide()
                        Me.pmbC55.UpdateUC = data
                        Me.currentControl = Me.pmbC55
                        Me.pmbC55.Show()
                    Case "56"
                        currentControl.Hide()
                        Me.pmbC56.UpdateUC = data
                        Me.currentControl = Me.pmbC56
                        Me.pmbC56.Show()
                    Case "58"
                        currentControl.Hide()
                        Me.pmbC58.UpdateUC = data
                        Me.currentControl = Me.pmbC58
                        Me.pmbC58.Show()
                    Case "59"
                        currentControl.Hide()
                        Me.pmbC59.UpdateUC = data
                        Me.currentControl = Me.pmbC59
                        Me.pmbC59.Show()
                    Case "5D"
                        currentControl.Hide()
                        Me.pmbC5D.UpdateUC = data
                        Me.currentControl = Me.pmbC5D
                        Me.pmbC5D.Show()
                    Case "5E"
                        currentControl.Hide()
                        Me.pmbC5E.UpdateUC = data
                        Me.currentControl = Me.pmbC5E
                        Me.pmbC5E.Show()
                    Case "5F"

                        currentControl.Hide()
                        Me.pmbC5F.UpdateUC = data
                        Me.currentControl = Me.pmbC5F
                        Me.pmbC5F.Show()

                    Case "60"
                        currentControl.Hide()
                        Me.pmbC60.UpdateUC = data
                        Me.currentControl = Me.pmbC60
                        Me.pmbC60.Show()
                    Case "61"
                        currentControl.Hide()
                        Me.pmbC61.UpdateUC = data
                        Me.currentControl = Me.pmbC61
                        Me.pmbC61.Show()
                    Case "62"
                        currentControl.Hide()
                        Me.pmbC62.UpdateUC = data
                        Me.currentControl = Me.pmbC62
                        Me.pmbC62.Show()

                    Case "63"
                        currentControl.Hide()
                        Me.pmbC63.UpdateUC = data
                        Me.currentControl = Me.pmbC63
                        Me.pmbC63.Show()
                    Case "64"
                        currentControl.Hide()
                        Me.pmbC64.UpdateUC = data
                        Me.currentControl = Me.pmbC64
                        Me.pmbC64.Show()
                    Case "65"
                        currentControl.Hide()
                        Me.pmbC65.UpdateUC = data
                        Me.currentControl = Me.pmbC65
                        Me.pmbC65.Show()

                    Case "78"
                        currentControl.Hide()
                        Me.pmbC78.UpdateUC = data
                        Me.currentControl = Me.pmbC78
                        Me.pmbC78.Show()

                    Case "79"
                        currentControl.Hide()
                        Me.pmbC79.UpdateUC = data
                        Me.currentControl = Me.pmbC79
                        Me.pmbC79.Show()

                    Case "7A"
                        currentControl.Hide()
                        Me.pmbC7A.UpdateUC = data
                        Me.currentControl = Me.pmbC7A
                        Me.pmbC7A.Show()

                    Case "7B"
                        currentControl.Hide()
                        Me.pmbC7B.UpdateUC = data
                        Me.currentControl = Me.pmbC7B
                        Me.pmbC7B.Show()

                    Case "7C"
                        currentControl.Hide()
                        Me.pmbC7C.UpdateUC = data
                        Me.currentControl = Me.pmbC7C
                        Me.pmbC7C.Show()

                    Case "7D"
                        currentControl.Hide()
                        Me.pmbC7D.UpdateUC = data
                        Me.currentControl = Me.pmbC7D
                        Me.pmbC7D.Show()
                    Case "7E"
                        currentControl.Hide()
                        Me.pmbC7E.UpdateUC = data
                        Me.currentControl = Me.pmbC7E
                        Me.pmbC7E.Show()
                    Case "80"
                        currentControl.Hide()
                        Me.pmbC80.UpdateUC = data
                        Me.currentControl = Me.pmbC80
                        Me.pmbC80.Show()
                    ' A VB Case never falls through to the next one. So "86" and "87" run their
                    ' empty bodies and leave the previous panel visible; they do not reach the
                    ' code under "88".
                    Case "86"
                    Case "87"
                    Case "88"
                        currentControl.Hide()
                        Me.pmbC88.UpdateUC = data
                        Me.currentControl = Me.pmbC88
                        Me.pmbC88.Show()
                    Case "89"
                        currentControl.Hide()
                        Me.pmbC89.UpdateUC = data
                        Me.currentControl = Me.pmbC89
                        Me.pmbC89.Show()

                    Case "8B"
                        currentControl.Hide()
                        Me.pmbC8B.UpdateUC = data
                        Me.currentControl = Me.pmbC8B
                        Me.pmbC8B.Show()

                    Case "8C"
                        currentControl.Hide()
                        Me.pmbC8C.UpdateUC = data
                        Me.currentControl = Me.pmbC8C
                        Me.pmbC8C.Show()
                    Case "8D"
                        currentControl.Hide()
                        Me.pmbC8D.UpdateUC = data
                        Me.currentControl = Me.pmbC8D
                        Me.pmbC8D.Show()
                    Case "8E"
                        currentControl.Hide()
                        Me.pmbC8E.UpdateUC = data
                        Me.currentControl = Me.pmbC8E
                        Me.pmbC8E.Show()

                    Case "94"
                        currentControl.Hide()
                        Me.pmbC94.UpdateUC = data
                        Me.currentControl = Me.pmbC94
                        Me.pmbC94.Show()
                    Case "96"
                        currentControl.Hide()
                        Me.pmbC96.UpdateUC = data
                        Me.currentControl = Me.pmbC96
                        Me.pmbC96.Show()
                    Case "97"
                        currentControl.Hide()
                        Me.pmbC97.UpdateUC = data
                        Me.currentControl = Me.pmbC97
                        Me.pmbC97.Show()
                    Case "98"
                        currentControl.Hide()
                        Me.pmbC98.UpdateUC = data
                        Me.currentControl = Me.pmbC98
                        Me.pmbC98.Show()
                    Case "99"
                        currentControl.Hide()
                        Me.pmbC99.UpdateUC = data
                        Me.currentControl = Me.pmbC99
                        Me.pmbC99.Show()
                    Case "9A"
                        currentControl.Hide()
                        Me.pmbC9A.UpdateUC = data
                        Me.currentControl = Me.pmbC9A
                        Me.pmbC9A.Show()
                    Case "9B"
                        currentControl.Hide()
                        Me.pmbC9B.UpdateUC = data
                        Me.currentControl = Me.pmbC9B
                        Me.pmbC9B.Show()
                    Case "9D"
                        currentControl.Hide()
                        Me.pmbC9D.UpdateUC = data
                        Me.currentControl = Me.pmbC9D
                        Me.pmbC9D.Show()
                    ' Codes A3 through A5 use panels updated with no argument, so they receive
                    ' none of the bytes gathered above.
                    Case "A3"
                        currentControl.Hide()
                        Me.pmbHA3.UpdateUC()
                        Me.currentControl = Me.pmbHA3
                        Me.pmbHA3.Show()
                    Case "A4"
                        currentControl.Hide()
                        Me.pmbHA4.UpdateUC()
                        Me.currentControl = Me.pmbHA4
                        Me.pmbHA4.Show()
                    Case "A5"
                        currentControl.Hide()
                        Me.pmbHA5.UpdateUC()
                        Me.currentControl = Me.pmbHA5
                        Me.pmbHA5.Show()
                    Case "AD"
                        currentControl.Hide()
                        Me.pmbCAD.UpdateUC = data
                        Me.currentControl = Me.pmbCAD
                        Me.pmbCAD.Show()
                    Case "AE"
                        currentControl.Hide()
                        Me.pmbCAE.UpdateUC = data
                        Me.currentControl = Me.pmbCAE
                        Me.pmbCAE.Show()
                    Case "B0"
                        currentControl.Hide()
                        Me.pmbCB0.UpdateUC = data
                        Me.currentControl = Me.pmbCB0
                        Me.pmbCB0.Show()
                    Case "B1"
                        Me.currentControl.Hide()
                        Me.pmbCB1.UpdateUC = data
                        Me.currentControl = Me.pmbCB1
                        Me.pmbCB1.Show()
                    ' Code D1 also uses a no-argument panel, so the sizing and cache copy have no
                    ' effect on it.
                    Case "D1"
                        currentControl.Hide()
                        Me.pmbHD1.UpdateUC()
                        Me.currentControl = Me.pmbHD1
                        Me.pmbHD1.Show()
                    Case "D2"
                        ' Hide sits inside both branches, so every family still hides the old
                        ' panel. Comanche gets pmbCD2C and all other families get pmbDD2, and
                        ' neither panel is given the bytes.
                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            Case "Comanche"
                                currentControl.Hide()
                                Me.pmbCD2C.UpdateUC()
                                Me.currentControl = Me.pmbCD2C
                                Me.pmbCD2C.Show()
                            Case Else
                                currentControl.Hide()
                                Me.pmbDD2.UpdateUC()
                                Me.currentControl = Me.pmbDD2
                                Me.pmbDD2.Show()
                        End Select
                    ' Code D4 shows pmbDD4 for every family and passes it no data.
                    Case "D4"
                        currentControl.Hide()
                        Me.pmbDD4.UpdateUC()
                        Me.currentControl = Me.pmbDD4
                        Me.pmbDD4.Show()
                    Case "D5"
                        currentControl.Hide()
                        ' User level MOUNTAIN satisfies the customer test in both branches, so the
                        ' command name alone then chooses between pmbDD5 and pmbHD5. Because Hide
                        ' has already run, any other pairing leaves no panel visible. One example
                        ' is customer IXVEVO, a user level other than MOUNTAIN, and command
                        ' PMBUS_SVID_OFFSET.
                        If (GlobalVariables.Board.Customer = "TORRITIX" Or GlobalVariables.Board.UserLevel = "MOUNTAIN") And MyPMBCommand.Command = "PMBUS_SVID_OFFSET" Then
                            Me.pmbDD5.UpdateUC()
                            Me.currentControl = Me.pmbDD5
                            Me.pmbDD5.Show()
                        ElseIf (GlobalVariables.Board.Customer = "IXVEVO" Or GlobalVariables.Board.UserLevel = "MOUNTAIN") And MyPMBCommand.Command = "PMBUS_SVID_VOUT_OFFSET" Then
                            Me.pmbHD5.UpdateUC()
                            Me.currentControl = Me.pmbHD5
                            Me.pmbHD5.Show()
                        End If
                    ' Codes D6 and D7 pass the copied bytes to a single panel each, with no family
                    ' check.
                    Case "D6"
                        currentControl.Hide()
                        Me.pmbCD6.UpdateUC = data
                        Me.currentControl = Me.pmbCD6
                        Me.pmbCD6.Show()
                    Case "D7"
                        currentControl.Hide()
                        Me.pmbCD7.UpdateUC = data
                        Me.currentControl = Me.pmbCD7
                        Me.pmbCD7.Show()
                    Case "D8"

                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                                ' For an Acadia-group family without customer TORRITIX or user
                                ' level MOUNTAIN, nothing is hidden or shown, so the previous
                                ' panel stays visible. This is why Hide sits inside each branch
                                ' here and not before the Select.
                                If GlobalVariables.Board.Customer = "TORRITIX" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
                                    currentControl.Hide()
                                    Me.pmbDD8.UpdateUC()
                                    Me.currentControl = Me.pmbDD8
                                    Me.pmbDD8.Show()
                                End If
                            ' Comanche and M2 get pmbCD8C with the bytes, and any family outside
                            ' both lists gets pmbCD8 with the bytes. Only the Acadia group can
                            ' reach the no-argument pmbDD8.
                            Case "Comanche", "M2"
                                currentControl.Hide()
                                Me.pmbCD8C.UpdateUC = data
                                Me.currentControl = Me.pmbCD8C
                                Me.pmbCD8C.Show()
                            Case Else
                                currentControl.Hide()
                                Me.pmbCD8.UpdateUC = data
                                Me.currentControl = Me.pmbCD8
                                Me.pmbCD8.Show()
                        End Select

                    Case "D9"
                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            ' Code D9 gives Comanche and M2 pmbCD9C and every other family pmbCD9.
                            ' Both receive the bytes, and Hide runs in each branch, so a panel is
                            ' always shown.
                            Case "Comanche", "M2"
                                currentControl.Hide()
                                Me.pmbCD9C.UpdateUC = data
                                Me.currentControl = Me.pmbCD9C
                                Me.pmbCD9C.Show()
                            Case Else
                                currentControl.Hide()
                                Me.pmbCD9.UpdateUC = data
                                Me.currentControl = Me.pmbCD9
                                Me.pmbCD9.Show()
                        End Select

                    Case "DA"
                        ' Only Comanche and M2 have a branch here, and Hide sits inside it. For
                        ' every other family, code DA changes nothing on screen, though txtPMBcode
                        ' already shows DA.
                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            Case "Comanche", "M2"
                                currentControl.Hide()
                                Me.pmbCDAC.UpdateUC = data
                                Me.currentControl = Me.pmbCDAC
                                Me.pmbCDAC.Show()
                        End Select

                    Case "DB"
                        ' Hide runs before the family check, but both branches show a panel.
                        ' Comanche and M2 get pmbCDBC and every other family gets pmbCDB, each
                        ' with the bytes.
                        currentControl.Hide()
                        Select Case GlobalVariables.Device(SelectedDeviceIndex).Family
                            Case "Comanche", "M2"
                                Me.pmbCDBC.UpdateUC = data
                                Me.currentControl = Me.pmbCDBC
                                Me.pmbCDBC.Show()
                            Case Else
                                Me.pmbCDB.UpdateUC = data
                                Me.currentControl = Me.pmbCDB
                                Me.pmbCDB.Show()
                        End Select

                    ' Codes DC through DE pass the bytes to one panel each, the same for every
                    ' family.
                    Case "DC"
                        currentControl.Hide()
                        Me.pmbCDC.UpdateUC = data
                        Me.currentControl = Me.pmbCDC
                        Me.pmbCDC.Show()
                    Case "DD"
                        currentControl.Hide()
                        Me.pmbCDD.UpdateUC = data
                        Me.currentControl = Me.pmbCDD
                        Me.pmbCDD.Show()
                    Case "DE"
                        currentControl.Hide()
                        Me.pmbCDE.UpdateUC = data
                        Me.currentControl = Me.pmbCDE
                        Me.pmbCDE.Show()
                    ' Codes E0 through EF each show an H-prefixed panel refreshed with no
                    ' argument, so none of these panels reads the array built above.
                    Case "E0"
                        currentControl.Hide()
                        Me.pmbHE0.UpdateUC()
                        Me.currentControl = Me.pmbHE0
                        Me.pmbHE0.Show()
                    Case "E1"
                        currentControl.Hide()
                        Me.pmbHE1.UpdateUC()
                        Me.currentControl = Me.pmbHE1
                        Me.pmbHE1.Show()
                    Case "E2"
                        currentControl.Hide()
                        Me.pmbHE2.UpdateUC()
                        Me.currentControl = Me.pmbHE2
                        Me.pmbHE2.Show()
                    Case "E3"
                        currentControl.Hide()
                        Me.pmbHE3.UpdateUC()
                        Me.currentControl = Me.pmbHE3
                        Me.pmbHE3.Show()
                    Case "E4"
                        currentControl.Hide()
                        Me.pmbHE4.UpdateUC()
                        Me.currentControl = Me.pmbHE4
                        Me.pmbHE4.Show()

                    Case "E5"
                        currentControl.Hide()
                        Me.pmbHE5.UpdateUC()
                        Me.currentControl = Me.pmbHE5
                        Me.pmbHE5.Show()

                    Case "E6"
                        currentControl.Hide()
                        Me.pmbHE6.UpdateUC()
                        Me.currentControl = Me.pmbHE6
                        Me.pmbHE6.Show()

                    Case "E7"
                        currentControl.Hide()
                        Me.pmbHE7.UpdateUC()
                        Me.currentControl = Me.pmbHE7
                        Me.pmbHE7.Show()

                    Case "E8"
                        currentControl.Hide()
                        Me.pmbHE8.UpdateUC()
                        Me.currentControl = Me.pmbHE8
                        Me.pmbHE8.Show()

                    Case "E9"
                        currentControl.Hide()
                        Me.pmbHE9.UpdateUC()
                        Me.currentControl = Me.pmbHE9
                        Me.pmbHE9.Show()
                    Case "EA"
                        currentControl.Hide()
                        Me.pmbHEA.UpdateUC()
                        Me.currentControl = Me.pmbHEA
                        Me.pmbHEA.Show()
                    Case "EB"
                        currentControl.Hide()
                        Me.pmbHEB.UpdateUC()
                        Me.currentControl = Me.pmbHEB
                        Me.pmbHEB.Show()

                    Case "EC"
                        currentControl.Hide()
                        Me.pmbHEC.UpdateUC()
                        Me.currentControl = Me.pmbHEC
                        Me.pmbHEC.Show()

                    Case "ED"
                        currentControl.Hide()
                        Me.pmbHED.UpdateUC()
                        Me.currentControl = Me.pmbHED
                        Me.pmbHED.Show()

                    Case "EE"
                        currentControl.Hide()
                        Me.pmbHEE.UpdateUC()
                        Me.currentControl = Me.pmbHEE
                        Me.pmbHEE.Show()

                    Case "EF"
                        currentControl.Hide()
                        Me.pmbHEF.UpdateUC()
                        Me.currentControl = Me.pmbHEF
                        Me.pmbHEF.Show()
                    ' Codes F0 and F3 through FC also refresh their panels with no argument and
                    ' ignore the copied bytes.
                    Case "F0"
                        currentControl.Hide()
                        Me.pmbHF0.UpdateUC()
                        Me.currentControl = Me.pmbHF0
                        Me.pmbHF0.Show()
                    Case "F3"
                        currentControl.Hide()
                        Me.pmbDF3.UpdateUC()
                        Me.currentControl = Me.pmbDF3
                        Me.pmbDF3.Show()
                    Case "F6"
                        currentControl.Hide()
                        Me.pmbDF6.UpdateUC()
                        Me.currentControl = Me.pmbDF6
                        Me.pmbDF6.Show()
                    Case "F7"
                        currentControl.Hide()
                        Me.pmbDF7.UpdateUC()
                        Me.currentControl = Me.pmbDF7
                        Me.pmbDF7.Show()
                    Case "F8"

                        currentControl.Hide()
                        Me.pmbDF8.UpdateUC()
                        Me.currentControl = Me.pmbDF8
                        Me.pmbDF8.Show()
                    Case "F9"
                        currentControl.Hide()
                        Me.pmbDF9.UpdateUC()
                        Me.currentControl = Me.pmbDF9
                        Me.pmbDF9.Show()
                    Case "FA"
                        currentControl.Hide()
                        Me.pmbDFA.UpdateUC()
                        Me.currentControl = Me.pmbDFA
                        Me.pmbDFA.Show()
                    Case "FB"
                        currentControl.Hide()
                        Me.pmbDFB.UpdateUC()
                        Me.currentControl = Me.pmbDFB
                        Me.pmbDFB.Show()
                    Case "FC"
                        currentControl.Hide()
                        Me.pmbDFC.UpdateUC()
                        Me.currentControl = Me.pmbDFC
                        Me.pmbDFC.Show()
                    ' FD, FE and FF match but do nothing. So does any code with no label at all,
                    ' such as 04, 11 or B2, because this Select has no Case Else. In every such
                    ' case the previous panel stays visible, while txtPMBcode already holds the
                    ' new code.
                    Case "FD"
                    Case "FE"

                    Case "FF"

                End Select

        End Select

    End Sub
#End Region


End Class
