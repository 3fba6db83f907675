''' <summary>
''' Exercises opening and saving Intel HEX files, and everything the loaded buffer then drives: the
''' grids, configuration combos, checksum, recent-file menu, hex and assembly views, printing,
''' fills, clipboard, search, cell editing and display styles. Most tests start from Opened, which
''' selects PIC16F628A, shows the code tab and opens a temporary file through File › Open, with
''' FileAnswer answering the file dialog. Results are read back from the grids and boxes, from the
''' byte buffers FileOpenSave.Code and EEData, and from Device. Tests that change a menu option or a
''' flag set it back in Finally or at their end, because the window is shared.
''' </summary>
<Collection("Main window")>
Public Class HexFileTests

    ''' <summary>PIC16F628A words 3055 00A0 1683 0185 2800 from 0, config 3F50, EEPROM 12 34.</summary>
    Private Shared ReadOnly Program() As String = {":020000040000FA", ":0A0000005530A0008316850100288A", ":02400E00503F21", ":044200001200340074", ":00000001FF"}

    ''' <summary>Selects PIC16F628A and its program tab, then opens Lines through File › Open.</summary>
    Private Shared Function Opened(ByVal Lines() As String, Optional ByRef Messages As List(Of String) = Nothing) As Main
        Dim Form As Main = MainWindow()
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        ' The code tab is made current because fills and views act on the tab that is shown.
        Form.TabDevice.SelectedTab = Form.TabCode
        Dim Path As String = TempHex()
        IO.File.WriteAllLines(Path, Lines)
        ' Messages receives the texts that WithDialogs returns. It is Optional and ByRef, so
        ' callers that don't need them pass nothing.
        Messages = WithDialogs(Sub() Form.menuFileOpen.PerformClick(), FileAnswer(Path))
        Return Form
    End Function

    Private Shared Function TempHex() As String
        ' A GUID in the "N" format gives a unique name; the file itself is created only when a
        ' test writes to it.
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".hex")
    End Function

    ''' <summary>Raises a protected On… method of Target, as the control itself would.</summary>
    Private Shared Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As Object)
        ' The On… overload is found by the runtime type of Args among non-public instance methods.
        ' Invoking it raises the event as the control itself would, so the form's handlers run.
        Target.GetType().GetMethod(Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing).Invoke(Target, {Args})
    End Sub

    ''' <summary>
    ''' The file's five words fill words 0 to 4, and word 5 (column 6 of row 0) keeps the blank
    ''' value 3FFFh. The record at byte address 400Eh, which is word 2007h, sets the config word to
    ''' 3F50h and the FOSC combo with it. The path becomes entry 1 of the recent-file menu.
    ''' </summary>
    <Fact>
    Public Sub OpeningAFileFillsGridsConfigurationChecksumAndHistory()
        Dim Messages As List(Of String) = Nothing
        Dim Form As Main = Opened(Program, Messages)
        Assert.Empty(Messages)
        Assert.Equal("3055", Form.DataGridCode(1, 0).Value)
        Assert.Equal("3FFF", Form.DataGridCode(6, 0).Value)
        Assert.Equal("12", Form.DataGridEEPROM(1, 0).Value)
        Assert.Equal("4A52", Form.StatusCheckSum.Text)
        Assert.Equal(&H3F50, Device.Config1)
        Assert.Equal("INTOSC_NOCLKOUT", CType(Form.PanelCB.Controls(0), ComboBox).SelectedItem)
        Assert.Equal("1 " & FileOpenSave.ファイル名, Form.menuFileMruList_1.Text)
    End Sub

    ''' <summary>
    ''' While 書き込み中フラグ is set, ファイルを読み込む reloads the current file without using the open dialog. The
    ''' handler would cancel that dialog, yet the load reports True, and word 0 comes back from the
    ''' file.
    ''' </summary>
    <Fact>
    Public Sub AReloadDuringAWriteReadsTheCurrentFileWithoutAsking()
        Dim Form As Main = Opened(Program)
        ' Spoils word 0's low byte so the reload has something to restore.
        FileOpenSave.Code(0) = 0
        Dim Loaded As Boolean
        Form.書き込み中フラグ = True
        Try
            WithDialogs(Sub() Loaded = Form.ファイルを読み込む(), Function(Open)
                                                                   Open.DialogResult = DialogResult.Cancel
                                                                   Return True
                                                               End Function)
        Finally
            Form.書き込み中フラグ = False
        End Try
        Assert.True(Loaded)
        Assert.Equal("3055", Form.DataGridCode(1, 0).Value)
    End Sub

    ''' <summary>
    ''' A "G" in a checksum is refused with the program's message, and the file stays out of the
    ''' recent-file menu. A record cut off after its length gives the read-error line naming the
    ''' file. A file with no 400Eh record warns that the config word is missing and leaves 3FFFh,
    ''' not the part's 21FFh default.
    ''' </summary>
    <Fact>
    Public Sub TheLoaderRefusesBadCharactersAndBrokenRecordsAndWarnsOfAMissingConfigWord()
        Dim Messages As List(Of String) = Nothing
        Dim Form As Main = Opened({":0A0000005530A0008316850100288A", ":02400E00503F2G"}, Messages)
        Assert.Contains("不正な文字 'G' がHexファイル中に含まれています。", Messages)
        Assert.NotEqual("1 " & FileOpenSave.ファイル名, Form.menuFileMruList_1.Text)
        Opened({":0A"}, Messages)
        Assert.Contains(FileOpenSave.HexFileName & " の読み込みエラーです！", Form.詳細情報.Text)
        Assert.NotEqual("1 " & FileOpenSave.ファイル名, Form.menuFileMruList_1.Text)
        Opened({":0A0000005530A0008316850100288A", ":00000001FF"}, Messages)
        Assert.Contains("Hexファイル中にコンフィグワードがふくまれていません。", Messages)
        Assert.Equal(&H3FFF, Device.Config1)
    End Sub

    <Fact>
    Public Sub FourteenBitUserIDsFromAFileAreShownAndSavedAgain()
        ' Take(4) drops the end record, so the user-ID record at byte address 4000h (word 2000h)
        ' and a new end record follow the program.
        Dim Form As Main = Opened(Program.Take(4).Concat({":084000000100020003000400AE", ":00000001FF"}).ToArray())
        Assert.Equal({"01", "02", "03", "04"}, {Form.txtUserID1.Text, Form.txtUserID2.Text, Form.txtUserID3.Text, Form.txtUserID4.Text})
        Dim Path As String = TempHex()
        WithDialogs(Sub() Form.menuFileSave.PerformClick(), FileAnswer(Path))
        Assert.Contains(":084000000100020003000400AE", IO.File.ReadLines(Path))
    End Sub

    ''' <summary>
    ''' The first open holds only program bytes and gives a baseline checksum. The second adds
    ''' extended linear address records 0020h and 0030h, which put the user IDs at 200000h and the
    ''' config bytes at 300000h. The boxes show the IDs and the masked config bytes, the checksum
    ''' moves, and Save writes the config record back unchanged.
    ''' </summary>
    <Fact>
    Public Sub APIC18FilesUserIDsAndConfigurationAreShownCountedAndSavedAgain()
        Dim Form As Main = MainWindow()
        Dim Sum As String
        Form.PIC18Ffamily.SelectedItem = "PIC18F452"
        Dim Path As String = TempHex()
        IO.File.WriteAllLines(Path, {":020000040000FA", ":0400000012345678E4", ":00000001FF"})
        WithDialogs(Sub() Form.menuFileOpen.PerformClick(), FileAnswer(Path))
        Sum = Form.StatusCheckSum.Text
        IO.File.WriteAllLines(Path, {":020000040000FA", ":0400000012345678E4", ":020000040020DA", ":080000000102030405060708D4",
                                     ":020000040030CA", ":0E00000000220F0E000185000FC00FE00F4020", ":00000001FF"})
        WithDialogs(Sub() Form.menuFileOpen.PerformClick(), FileAnswer(Path))
        Assert.Equal({"01", "02", "03", "04", "05", "06", "07", "08"}, {Form.txtUserID1.Text, Form.txtUserID2.Text, Form.txtUserID3.Text, Form.txtUserID4.Text,
                                                                        Form.txtUserID5.Text, Form.txtUserID6.Text, Form.txtUserID7.Text, Form.txtUserID8.Text})
        ' Byte 1 of the config record (22h) is shown as Cfg1H and byte 6 (85h) as Cfg4L, each
        ' ANDed with the part's mask.
        Assert.Equal(Dec2Hex(&H22 And Device.MaskH(0), 2), Form.txtCfg1H.Text)
        Assert.Equal(Dec2Hex(&H85 And Device.MaskL(3), 2), Form.txtCfg4L.Text)
        Assert.NotEqual(Sum, Form.StatusCheckSum.Text)
        Path = TempHex()
        WithDialogs(Sub() Form.menuFileSave.PerformClick(), FileAnswer(Path))
        Assert.Contains(":0E00000000220F0E000185000FC00FE00F4020", IO.File.ReadLines(Path))
    End Sub

    ''' <summary>
    ''' A refused file blanks the buffer even though its first record was valid: word 0 is FF 3Fh,
    ''' the grid shows 3FFF, and the checksum is no longer that of the loaded program.
    ''' </summary>
    <Fact>
    Public Sub ARefusedFileLeavesTheBufferBlankAndRedrawsTheChecksum()
        Dim Form As Main = Opened(Program)
        Dim Messages As List(Of String) = Nothing
        Opened({":0A0000005530A0008316850100288A", ":02400E00503F2X"}, Messages)
        Assert.Contains("不正な文字 'X' がHexファイル中に含まれています。", Messages)
        Assert.Equal({CByte(&HFF), CByte(&H3F)}, FileOpenSave.Code.Take(2).ToArray())
        Assert.Equal("3FFF", Form.DataGridCode(1, 0).Value)
        Assert.NotEqual("4A52", Form.StatusCheckSum.Text)
    End Sub

    <Fact>
    Public Sub ASavedFileOpensAgainToTheSameWords()
        Dim Form As Main = Opened(Program)
        ' Word 9 (bytes 18 and 19) becomes 1234h, so the saved file holds a word after a run of
        ' blank ones.
        FileOpenSave.Code(18) = &H34 : FileOpenSave.Code(19) = &H12
        Dim Words() As Byte = FileOpenSave.Code.Take(&H1000).ToArray()
        Dim Path As String = TempHex()
        Form.menuFileSaveNonSpace.Checked = True
        Try
            WithDialogs(Sub() Form.menuFileSave.PerformClick(), FileAnswer(Path))
        Finally
            Form.menuFileSaveNonSpace.Checked = False
        End Try
        Assert.Equal(":020000040000FA", IO.File.ReadLines(Path).First())
        ' With menuFileSaveNonSpace checked, the all-blank record at 0020h is not written. The
        ' Finally block clears the option again.
        Assert.DoesNotContain(":10002000FF3FFF3FFF3FFF3FFF3FFF3FFF3FFF3FE0", IO.File.ReadLines(Path))
        ' Clearing to 0 rather than FFh makes the comparison also prove that the reload refills
        ' the blank words the file left out.
        Array.Clear(FileOpenSave.Code, 0, &H1000)
        WithDialogs(Sub() Form.menuFileOpen.PerformClick(), FileAnswer(Path))
        Assert.Equal(Words, FileOpenSave.Code.Take(&H1000).ToArray())
        Assert.Equal("1234", Form.DataGridCode(2, 1).Value)
        ' EEPROM byte 1 is 34h from the file's EEPROM record.
        Assert.Equal(&H34, FileOpenSave.EEData(1))
        ' A 24-bit part's EEPROM comes back from its first word on.
        Form.dsPIC30Ffamily.SelectedItem = "dsPIC30F2010"
        FileOpenSave.EEData(0) = &H11
        Path = TempHex()
        WithDialogs(Sub() Form.menuFileSave.PerformClick(), FileAnswer(Path))
        FileOpenSave.EEData(0) = 0
        WithDialogs(Sub() Form.menuFileOpen.PerformClick(), FileAnswer(Path))
        Assert.Equal(&H11, FileOpenSave.EEData(0))
    End Sub

    ''' <summary>
    ''' With DevName empty, Save refuses and the info box ends with the message asking for a device.
    ''' The name is restored in Finally.
    ''' </summary>
    <Fact>
    Public Sub SavingWithoutADeviceGivesTheProgramsMessage()
        Dim Form As Main = MainWindow()
        Dim Name As String = Device.DevName
        Device.DevName = ""
        Try
            Form.menuFileSave.PerformClick()
        Finally
            Device.DevName = Name
        End Try
        Assert.EndsWith("保存する前にデバイスを選択してください。" & vbCrLf, Form.詳細情報.Text)
    End Sub

    ''' <summary>
    ''' The recent-file entry reopens the file and selects PIC16F628A again, the part it was opened
    ''' with, although PIC12F508 is chosen. Clearing the list hides entry 1.
    ''' </summary>
    <Fact>
    Public Sub TheRecentFileMenuReopensAFileWithItsDeviceAndIsCleared()
        Dim Form As Main = Opened(Program)
        Form.PIC12Ffamily.SelectedItem = "PIC12F508"
        Form.menuFileMruList_1.PerformClick()
        Assert.Equal("PIC16F628A", Device.DevName)
        Assert.Equal("3055", Form.DataGridCode(1, 0).Value)
        Form.menuFileMruListClear.PerformClick()
        Assert.False(Form.menuFileMruList_1.Available)
    End Sub

    <Fact>
    Public Sub TheHexViewShowsTheBufferAsIntelHexAndCopiesIt()
        Dim Form As Main = Opened(Program)
        Form.menuShowHexFile.PerformClick()
        Assert.True(Form.RichTextBoxHexFile.Visible)
        Assert.Equal(":100000005530A000831685010028FF3FFF3FFF3FCA", Form.RichTextBoxHexFile.Lines(1))
        Assert.Contains(":02400E00503F21", Form.RichTextBoxHexFile.Lines)
        Form.RichTextBoxHexFile.Select(20, 0)
        Raise(Form.RichTextBoxHexFile, "OnClick", EventArgs.Empty)
        Assert.Equal(Form.RichTextBoxHexFile.Lines(1), Form.RichTextBoxHexFile.SelectedText)
        Form.menuHexFileSelectAll.PerformClick()
        Assert.Equal(Form.RichTextBoxHexFile.Text, Form.RichTextBoxHexFile.SelectedText)
        Form.menuHexFileCopy.PerformClick()
        Assert.Equal(Form.RichTextBoxHexFile.Text, Clipboard.GetText())
        Form.menuHideHexFormat.PerformClick()
        Assert.True(Form.DataGridCode.Visible)
        Assert.False(Form.RichTextBoxHexFile.Visible)
        Form.menuShowHexFile.PerformClick()
        Assert.Equal(":100000005530A000831685010028FF3FFF3FFF3FCA", Form.RichTextBoxHexFile.Lines(1))
        Form.menuHideHexFormat.PerformClick()
    End Sub

    <Fact>
    Public Sub PrintingReportsTheMissingPrinterAndItsPageDrawsTheWindow()
        Dim Form As Main = MainWindow()
        Form.menuFilePrint.PerformClick()
        ' Print ends with a red progress bar and Language.Info as the last info line.
        Assert.Equal(Drawing.Color.Red, Form.SmoothProgressBar.ForeColor)
        Assert.EndsWith(Language.Info & vbCrLf, Form.詳細情報.Text)
        ' A new Bitmap starts fully transparent. The page handler draws the window into bounds
        ' with a 10-pixel margin, so (15,15) inside is painted and (5,5) outside keeps alpha 0.
        Using Page As New Drawing.Bitmap(Form.Width + 20, Form.Height + 20), Canvas As Drawing.Graphics = Drawing.Graphics.FromImage(Page)
            Dim Bounds As New Drawing.Rectangle(10, 10, Form.Width, Form.Height)
            Raise(Form.PrintDocument, "OnPrintPage", New Drawing.Printing.PrintPageEventArgs(Canvas, Bounds, Bounds, Nothing))
            Assert.NotEqual(0, Page.GetPixel(15, 15).A)
            Assert.Equal(0, Page.GetPixel(5, 5).A)
        End Using
    End Sub

    ''' <summary>
    ''' Fill AA stays within the 14-bit word: 2AAAh, not AAAAh. Buffer clear resets code to 3FFFh
    ''' and EEPROM to FFh. With the data tab shown, fill 55 changes only the EEPROM, and randomize
    ''' gives the 128 EEPROM bytes more than one value.
    ''' </summary>
    <Fact>
    Public Sub FillsChangeTheBufferOfTheShownTabWithinTheWordWidth()
        Dim Form As Main = Opened(Program)
        Form.menuEditAA.PerformClick()
        Assert.Equal("2AAA", Form.DataGridCode(1, 0).Value)
        Dim Sum As String = Form.StatusCheckSum.Text
        Form.menuEditBufferClear.PerformClick()
        Assert.Equal("3FFF", Form.DataGridCode(1, 0).Value)
        Assert.Equal("FF", Form.DataGridEEPROM(1, 0).Value)
        Assert.NotEqual(Sum, Form.StatusCheckSum.Text)
        Form.TabDevice.SelectedTab = Form.TabData
        Form.menuEdit55.PerformClick()
        Assert.Equal("55", Form.DataGridEEPROM(1, 0).Value)
        Assert.Equal("3FFF", Form.DataGridCode(1, 0).Value)
        Form.menuEditRandomize.PerformClick()
        Assert.True(FileOpenSave.EEData.Take(128).Distinct().Count() > 1)
        Form.TabDevice.SelectedTab = Form.TabCode
    End Sub

    <Fact>
    Public Sub CopyAndPasteCarryACellsValueIntoTheBuffer()
        Dim Form As Main = Opened(Program)
        Form.DataGridCode.CurrentCell = Form.DataGridCode(1, 0)
        ' The Edit menu is opened before each item is clicked, as a user would open it.
        Form.menuEdit.ShowDropDown()
        Form.menuEditCopy.PerformClick()
        Form.DataGridCode.CurrentCell = Form.DataGridCode(2, 0)
        Form.menuEdit.ShowDropDown()
        Form.menuEditPaste.PerformClick()
        ' Pasting word 0 (3055h) into word 1 puts 55h and 30h in bytes 2 and 3.
        Assert.Equal({CByte(&H55), CByte(&H30)}, FileOpenSave.Code.Skip(2).Take(2).ToArray())
        ' "zz" is not hex, so this paste leaves the cell at 3055.
        Clipboard.SetText("zz")
        Form.menuEdit.ShowDropDown()
        Form.menuEditPaste.PerformClick()
        Assert.Equal("3055", Form.DataGridCode(2, 0).Value)
        Form.menuEdit.HideDropDown()
    End Sub

    ''' <summary>
    ''' The replace box appears only after Replace is chosen, and a non-hex key such as "x" is
    ''' swallowed. Search finds 1683h at word 2, and Replace makes it 1283h. The high byte at
    ''' Code(5) becomes 12h, and the checksum changes.
    ''' </summary>
    <Fact>
    Public Sub SearchAndReplaceChangeTheBuffer()
        Dim Form As Main = Opened(Program)
        Form.menuEditSearch.PerformClick()
        Dim Dialog As Search = My.MyProject.Forms.Search
        Try
            Assert.False(Dialog.TextBoxReplace.Visible)
            Form.menuEditReplace.PerformClick()
            Assert.True(Dialog.TextBoxReplace.Visible)
            Dim Key As New KeyPressEventArgs("x"c)
            Raise(Dialog.TextBoxSearch, "OnKeyPress", Key)
            Assert.True(Key.Handled)
            Dialog.TextBoxSearch.Text = "1683"
            Dialog.TextBoxReplace.Text = "1283"
            Dialog.ButtonSearchNext.PerformClick()
            Dialog.ButtonReplace.PerformClick()
        Finally
            Dialog.Close()
        End Try
        Assert.Equal(&H12, FileOpenSave.Code(5))
        Assert.NotEqual("4A52", Form.StatusCheckSum.Text)
    End Sub

    <Fact>
    Public Sub SearchAllMarksJustTheCellsFound()
        Dim Form As Main = Opened(Program)
        ' At 8 words a row, words 1, 9, 17 and 33 fall in column 2 of rows 0, 1, 2 and 4, and
        ' Search all must mark exactly those cells yellow.
        For Each Address As Integer In {1, 9, 17, 33}
            FileOpenSave.Code(2 * Address) = &HAA : FileOpenSave.Code(2 * Address + 1) = &HA
        Next
        Form.コードメモリ表示更新()
        Form.menuEditSearch.PerformClick()
        Dim Dialog As Search = My.MyProject.Forms.Search
        Dim Marked As New List(Of String)
        Try
            Dialog.TextBoxSearch.Text = "0AAA"
            Dialog.ButtonSearchAll.PerformClick()
            For Each Row As DataGridViewRow In Form.DataGridCode.Rows
                For Each Cell As DataGridViewCell In Row.Cells
                    If Cell.Style.BackColor = Drawing.Color.Yellow Then Marked.Add(Cell.ColumnIndex & "," & Cell.RowIndex)
                Next
            Next
        Finally
            Dialog.Close()
        End Try
        Assert.Equal({"2,0", "2,1", "2,2", "2,4"}, Marked)
    End Sub

    ''' <summary>
    ''' Word 8 is row 1, column 1. The key "x" is rejected. "ffff" is shown as 3FFF, kept within 14
    ''' bits. "1a" is padded to 001A and stored as bytes 16 and 17. EEPROM column 3 of row 0 is byte
    ''' 2, which takes ABh.
    ''' </summary>
    <Fact>
    Public Sub EditingACellWritesItsHexDigitsIntoTheBuffer()
        Dim Form As Main = Opened(Program)
        Form.DataGridCode.CurrentCell = Form.DataGridCode(1, 1)
        Form.DataGridCode.BeginEdit(True)
        Dim Key As New KeyPressEventArgs("x"c)
        Raise(Form.DataGridCode.EditingControl, "OnKeyPress", Key)
        Assert.True(Key.Handled)
        Form.DataGridCode.EditingControl.Text = "ffff"
        Form.DataGridCode.EndEdit()
        Assert.Equal("3FFF", Form.DataGridCode(1, 1).Value)
        Form.DataGridCode.BeginEdit(True)
        Form.DataGridCode.EditingControl.Text = "1a"
        Form.DataGridCode.EndEdit()
        Assert.Equal("001A", Form.DataGridCode(1, 1).Value)
        Assert.Equal({CByte(&H1A), CByte(0)}, FileOpenSave.Code.Skip(16).Take(2).ToArray())
        Assert.NotEqual("4A52", Form.StatusCheckSum.Text)
        Form.TabDevice.SelectedTab = Form.TabData
        Form.DataGridEEPROM.CurrentCell = Form.DataGridEEPROM(3, 0)
        Form.DataGridEEPROM.BeginEdit(True)
        Form.DataGridEEPROM.EditingControl.Text = "ab"
        Form.DataGridEEPROM.EndEdit()
        Form.TabDevice.SelectedTab = Form.TabCode
        Assert.Equal(&HAB, FileOpenSave.EEData(2))
    End Sub

    <Fact>
    Public Sub DisplayStylesSetTheFlagsAndRedrawTheGrids()
        Dim Form As Main = Opened(Program)
        ' Hiding ASCII leaves the address column plus 16 words, 17 columns in all. Choosing
        ' control symbols brings the ASCII column back as column 9.
        Form.MenuHideAscii.PerformClick()
        Assert.False(CommandPIC.ShowAscii)
        Assert.Equal(17, Form.DataGridCode.ColumnCount)
        Form.MenuShowCtrl.PerformClick()
        ' Each word shows its high byte first: 3055h gives "0" then "U". In word 00A0h, 00h
        ' becomes the symbol U+2400 and A0h a no-break space.
        Assert.Equal("0U" & ChrW(&H2400) & ChrW(&HA0), CStr(Form.DataGridCode(9, 0).Value).Substring(0, 4))
        Form.MenuShowDot.PerformClick()
        ' In dot mode 00h shows as "·", and the two style items stay mutually exclusive.
        Assert.Equal("0U·" & ChrW(&HA0), CStr(Form.DataGridCode(9, 0).Value).Substring(0, 4))
        Assert.True(Form.MenuShowDot.Checked And Not Form.MenuShowCtrl.Checked)
        Form.menuHideAsciiEE.PerformClick()
        Assert.Equal(17, Form.DataGridEEPROM.ColumnCount)
        Form.menuShowAsciiEE.PerformClick()
        ' The EEPROM ASCII column is column 17. The first byte, 12h, shows as a dot and the
        ' second, 34h, as "4".
        Assert.Equal("·4", CStr(Form.DataGridEEPROM(17, 0).Value).Substring(0, 2))
    End Sub

    <Fact>
    Public Sub TheAssemblyListingDecodesTwelveAndFourteenBitWords()
        Dim Form As Main = Opened(Program)
        ' These words go from word 5 (byte 10) on, after the file's five words. Each listing line
        ' gives the address, the word and the decoded instruction, and word 0Dh is still blank.
        Dim Words() As Integer = {&H8, &HB20, &H1C03, &H2005, &H3400, &H3C01, &H64, &H100}
        For i As Integer = 0 To Words.Length - 1
            FileOpenSave.Code(10 + 2 * i) = CByte(Words(i) And &HFF) : FileOpenSave.Code(11 + 2 * i) = CByte(Words(i) >> 8)
        Next
        Form.ShowAssemblyCode.PerformClick()
        Assert.Equal({"0000  3055  MOVLW 55h", "0001  00A0  MOVWF 20h", "0002  1683  BSF 03h, 5", "0003  0185  CLRF 05h", "0004  2800  GOTO 000h",
                      "0005  0008  RETURN", "0006  0B20  DECFSZ 20h, W", "0007  1C03  BTFSS 03h, 0", "0008  2005  CALL 005h", "0009  3400  RETLW 00h",
                      "000A  3C01  SUBLW 01h", "000B  0064  CLRWDT", "000C  0100  CLRW", "000D  3FFF  ADDLW FFh"}, Form.RichTextBoxHexFile.Lines.Take(14).ToArray())
        Form.ShowHexCode.PerformClick()
        Assert.True(Form.DataGridCode.Visible)
        Form.PIC12Ffamily.SelectedItem = "PIC12F508"
        ' For the 12-bit PIC12F508, words start at 0 and the listing shows three hex digits.
        ' PIC18F452 has no listing, and the info box says so.
        Words = {&HC55, &H25, &HA00, &H900, &H800, &H4, &H6, &H66, &H2A6, &H546}
        For i As Integer = 0 To Words.Length - 1
            FileOpenSave.Code(2 * i) = CByte(Words(i) And &HFF) : FileOpenSave.Code(2 * i + 1) = CByte(Words(i) >> 8)
        Next
        Form.ShowAssemblyCode.PerformClick()
        Assert.Equal({"0000  C55  MOVLW 55h", "0001  025  MOVWF 05h", "0002  A00  GOTO 000h", "0003  900  CALL 00h", "0004  800  RETLW 00h",
                      "0005  004  CLRWDT", "0006  006  TRIS 06h", "0007  066  CLRF 06h", "0008  2A6  INCF 06h, F", "0009  546  BSF 06h, 2"}, Form.RichTextBoxHexFile.Lines.Take(10).ToArray())
        Form.PIC18Ffamily.SelectedItem = "PIC18F452"
        Form.ShowAssemblyCode.PerformClick()
        Assert.EndsWith("アセンブリコード表示は未実装です。" & vbCrLf, Form.詳細情報.Text)
        Form.ShowHexCode.PerformClick()
    End Sub

    ''' <summary>
    ''' dsPIC30F2010 shows four unit-ID rows. Typing 12345 into row 1, column 3 stores 12345h in
    ''' Device.UnitID(10), and the cell shows it as six digits, 012345.
    ''' </summary>
    <Fact>
    Public Sub TypedUnitIDsGoIntoTheirBufferAndTheGridShowsJustTheIDs()
        Dim Form As Main = MainWindow()
        Form.dsPIC30Ffamily.SelectedItem = "dsPIC30F2010"
        Form.TabDevice.SelectedTab = Form.TabData
        Assert.Equal(4, Form.DataGridUnitID.RowCount)
        TypeInto(Form.DataGridUnitID(3, 1), "12345")
        Form.TabDevice.SelectedTab = Form.TabCode
        Assert.Equal("012345", Form.DataGridUnitID(3, 1).Value)
        Assert.Equal(&H12345, Device.UnitID(10))
    End Sub

    <Fact>
    Public Sub TheEepromAndUnitIdGridsShowTheAddressUnderTheMouse()
        Dim Form As Main = Opened(Program)
        ' The PIC16 EEPROM grid has 16 bytes a row, and column 1 is offset 0, so row 1, column 3
        ' is 10h + 2 = 12h. The dsPIC30F2010 grid has 64 rows, and its tooltip for row 1, column 2
        ' also ends in 12h on top of its high EEPROM address.
        Raise(Form.DataGridEEPROM, "OnCellMouseMove", New DataGridViewCellMouseEventArgs(3, 1, 0, 0, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0)))
        Assert.Equal("Address = 0012h", Form.DataGridEEPROM(3, 1).ToolTipText)
        Form.dsPIC30Ffamily.SelectedItem = "dsPIC30F2010"
        Assert.Equal(64, Form.DataGridEEPROM.RowCount)
        Raise(Form.DataGridEEPROM, "OnCellMouseMove", New DataGridViewCellMouseEventArgs(2, 1, 0, 0, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0)))
        Assert.Equal("Address = 7FFC12h", Form.DataGridEEPROM(2, 1).ToolTipText)
        Raise(Form.DataGridUnitID, "OnCellMouseMove", New DataGridViewCellMouseEventArgs(3, 2, 0, 0, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0)))
        Assert.Equal("Address = 8005E4h", Form.DataGridUnitID(3, 2).ToolTipText)
    End Sub

End Class
