''' <summary>
''' The device jobs through the program's buttons and menus: the FTDI stand-in's 14-bit PIC behind
''' the HVP programmer is written, read, verified, erased and blank-checked; options, the toolbar
''' window, and the PIC18 and PIC24 routines against the stand-in's idle lines.
''' </summary>
<Collection("Main window")>
Public Class DeviceJobTests

    ''' <summary>
    ''' Path of the memory file made by the latest Chip call. Tests read it back to see exactly what
    ''' a job wrote, and the next Chip call deletes it before making a new one.
    ''' </summary>
    Private Shared Memory As String

    ''' <summary>
    ''' PIC16F628A, chosen afresh, through the HVP programmer, on a stand-in chip whose memory file
    ''' holds Lines and that answers ID; the buffer is blank and the info box empty.
    ''' </summary>
    Private Shared Function Chip(ByVal Lines As String, Optional ByVal ID As String = "1060") As Main
        Dim Form As Main = MainWindow()
        ' The old file is removed before a fresh temporary name is taken, so a test that calls
        ' Chip twice leaves no stray file from its first call.
        If Memory IsNot Nothing Then IO.File.Delete(Memory)
        Memory = IO.Path.GetTempFileName()
        IO.File.WriteAllText(Memory, Lines)
        ' These three variables give the FTDI driver library the memory file, the ID the chip
        ' answers and the serial number it reports. With HV000001 the HVP programmer finds its
        ' device; with FT000001 instead, read reports that no FTDI device is selected.
        Environment.SetEnvironmentVariable("FTD2XX_STUB_MEMORY", Memory)
        Environment.SetEnvironmentVariable("FTD2XX_STUB_DEVICE_ID", ID)
        Environment.SetEnvironmentVariable("FTD2XX_STUB_SERIAL", "HV000001")
        ' Clearing the selection first makes the next assignment a real change, so the part is set
        ' up afresh even when PIC16F628A was already chosen.
        Form.PIC16Ffamily.SelectedIndex = -1
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        WithDialogs(Sub() Form.menuSettingsHVP.PerformClick())
        ' Clearing the buffer and the info box means each test's assertions see only what its own
        ' job produced.
        Form.バッファ消去()
        Form.詳細情報.Clear()
        Return Form
    End Function

    ''' <summary>Puts Words into the program buffer from address 0.</summary>
    Private Shared Sub Buffer(ByVal ParamArray Words() As Integer)
        ' Each word takes two bytes of Code, low byte at 2i and high byte at 2i+1. For example,
        ' &H3083 gives Code(0)=83h and Code(1)=30h.
        For i As Integer = 0 To Words.Length - 1
            Code(2 * i) = CByte(Words(i) And &HFF) : Code(2 * i + 1) = CByte(Words(i) >> 8)
        Next
    End Sub

    ''' <summary>
    ''' Writing three words and one EEPROM byte leaves exactly five lines in the memory file: the
    ''' words, the config word 21FFh that a freshly chosen PIC16F628A starts with at 2007h, and
    ''' EEPROM byte 1. Blank words and FFh bytes leave no line. Both verify messages appear, and the
    ''' writing flag is down once the job ends.
    ''' </summary>
    <Fact>
    Public Sub WriteProgramsTheBufferAndVerifiesIt()
        Dim Form As Main = Chip("")
        Buffer(&H3083, &H86, &H2803)
        EEData(1) = &H5A
        WithDialogs(Sub() Form.btnWrite.PerformClick())
        Assert.Equal({"P 0000 3083", "P 0001 0086", "P 0002 2803", "C 2007 21FF", "E 01 5A"}, IO.File.ReadAllLines(Memory))
        Assert.Contains("プログラムメモリを照合しました。", Form.詳細情報.Text)
        Assert.Contains("データEEPROMを照合しました。", Form.詳細情報.Text)
        Assert.False(Form.書き込み中フラグ)
        ' A one-time-programmable part, which has no device ID, takes its configuration word at 2007h too.
        IO.File.WriteAllText(Memory, "")
        ' PIC12C672 is written with device-ID checking off. The Finally block puts the option back
        ' so it does not carry into later tests.
        Form.PIC12Cfamily.SelectedItem = "PIC12C672"
        Form.OptionDeviceID.Checked = False
        Try
            WithDialogs(Sub() Form.btnWrite.PerformClick())
        Finally
            Form.OptionDeviceID.Checked = True
        End Try
        ' Only the address part of the line is checked, because the value comes from the PIC12C672
        ' defaults.
        Assert.StartsWith("C 2007 ", IO.File.ReadAllText(Memory))
    End Sub

    ''' <summary>
    ''' With ProgType 0 each of the five job buttons shows no dialog and leaves exactly one line in
    ''' the info box: the message that no programmer is specified.
    ''' </summary>
    <Fact>
    Public Sub WithoutAProgrammerOrItsDeviceEachJobStopsWithOneMessage()
        Dim Form As Main = Chip("")
        Writer.ProgType = 0
        For Each Job As Button In {Form.btnRead, Form.btnWrite, Form.btnVerify, Form.btnErase, Form.btnBlankCheck}
            Form.詳細情報.Clear()
            Assert.Empty(WithDialogs(Sub() Job.PerformClick()))
            Assert.Single(Form.詳細情報.Lines, "プログラマが指定されていません。")
        Next
        Environment.SetEnvironmentVariable("FTD2XX_STUB_SERIAL", "FT000001")
        ' Choosing HVP again sets a programmer, but with serial FT000001 the programmer has no
        ' device. Read then gives a single dialog and nothing in the info box.
        WithDialogs(Sub() Form.menuSettingsHVP.PerformClick())
        Assert.Equal({"FTDIデバイスが選択されていません！"}, WithDialogs(Sub() Form.btnRead.PerformClick()))
    End Sub

    ''' <summary>
    ''' Read fills the buffers and the grids. Word 9 appears in column 2 of row 1, which shows 8
    ''' words a row after the address column while the ASCII column is shown. Byte 7Fh sits in row
    ''' 7, column 16, of the 16-bytes-a-row EEPROM grid. The status bar shows the ID the chip
    ''' answered.
    ''' </summary>
    <Fact>
    Public Sub ReadShowsTheChipInTheGridAndBuffers()
        Dim Form As Main = Chip("P 0000 1234" & vbLf & "P 0009 0ABC" & vbLf & "C 2007 3F21" & vbLf & "E 7F 5A")
        Form.menuProgramRead.PerformClick()
        Assert.Equal(&H3F21, Device.Config1)
        ' The first configuration combo, FOSC, follows the config word that was read.
        Assert.Equal("XT", CType(Form.PanelCB.Controls(0), ComboBox).SelectedItem)
        Assert.Equal("1234", Form.DataGridCode(1, 0).Value)
        Assert.Equal("0ABC", Form.DataGridCode(2, 1).Value)
        Assert.Equal(&H5A, EEData(&H7F))
        ' An EEPROM byte with no line in the memory file reads back as FFh.
        Assert.Equal(&HFF, EEData(0))
        Assert.Equal("5A", Form.DataGridEEPROM(16, 7).Value)
        Assert.Equal("1060h", Form.StatusDevID.Text)
    End Sub

    ''' <summary>
    ''' The chip holds 0000h at word 2 where the buffer holds 1683h. Verify names that address with
    ''' the expected and the read value, and counts one error. With the visual option on, the
    ''' failing cell turns LightSalmon and matching cells turn LightGreen. DataGridCode(3,0) is word
    ''' 2, and (3,1) is word 10, which is blank on both sides.
    ''' </summary>
    <Fact>
    Public Sub VerifyNamesTheChangedWordAndColoursItsCell()
        Dim Form As Main = Chip("P 0000 3055" & vbLf & "P 0001 00A0" & vbLf & "P 0002 0000" & vbLf & "P 0003 0185")
        Buffer(&H3055, &HA0, &H1683, &H185)
        ' Redraws the grid from Code so that the visual marks land on cells that already show the
        ' new words.
        Form.コードメモリ表示更新()
        Form.OptionShowVisual.Checked = True
        Form.btnVerify.PerformClick()
        Form.OptionShowVisual.Checked = False
        Assert.Contains("0002h番地で照合のエラーがありました。正：1683h、誤：0000h", Form.詳細情報.Text)
        Assert.Contains("照合エラー！ プログラムメモリに1個のエラーがあります。", Form.詳細情報.Text)
        Assert.Equal(Drawing.Color.LightSalmon, Form.DataGridCode(3, 0).Style.BackColor)
        Assert.Equal({Drawing.Color.LightGreen, Drawing.Color.LightGreen}, {Form.DataGridCode(2, 0).Style.BackColor, Form.DataGridCode(3, 1).Style.BackColor})
        ' Without the ASCII column the grid holds 16 words a row, so word 0400h is in row 64 of 128.
        Buffer(&H3055, &HA0, 0, &H185)
        Code(&H800) = &H34 : Code(&H801) = &H12
        Form.詳細情報.Clear()
        ' Hiding the ASCII column redraws the grid at 16 words a row. menuShowAscii in Finally
        ' brings back the 8-word layout the other tests expect.
        Form.MenuHideAscii.PerformClick()
        Form.OptionShowVisual.Checked = True
        Try
            Form.btnVerify.PerformClick()
            Assert.Contains("0400h番地で照合のエラーがありました。正：1234h、誤：3FFFh", Form.詳細情報.Text)
            Assert.Contains("照合エラー！ プログラムメモリに1個のエラーがあります。", Form.詳細情報.Text)
            Assert.Equal(Drawing.Color.LightSalmon, Form.DataGridCode(1, 64).Style.BackColor)
        Finally
            Form.OptionShowVisual.Checked = False
            Form.menuShowAscii.PerformClick()
        End Try
    End Sub

    ''' <summary>
    ''' The context-menu chip erase empties the memory file and leaves CommandPIC.ECHIP False. The
    ''' Erase button does the same on a chip whose config word is 3F30h, and reports the
    ''' configuration word erased.
    ''' </summary>
    <Fact>
    Public Sub ChipEraseLeavesNothingWhateverTheOptions()
        Dim Form As Main = Chip("P 0000 3083" & vbLf & "C 2007 0000" & vbLf & "E 00 11")
        Form.cmenuEraseChip.PerformClick()
        Assert.Empty(IO.File.ReadAllLines(Memory))
        Assert.False(CommandPIC.ECHIP)
        ' A second Chip call replaces the memory file and sets the part up again.
        Form = Chip("P 0000 3083" & vbLf & "C 2007 3F30")
        Form.btnErase.PerformClick()
        Assert.Contains("コンフィグワードを消去しました。", Form.詳細情報.Text)
        Assert.Empty(IO.File.ReadAllLines(Memory))
    End Sub

    ''' <summary>
    ''' Blank check names the first written word, with its address and value. 07FFh is the last word
    ''' of the 2048-word part, so the check reaches the end of program memory. An empty chip gives
    ''' the message that the device is probably blank.
    ''' </summary>
    <Fact>
    Public Sub BlankCheckNamesTheFirstWordWritten()
        Dim Form As Main = Chip("P 0005 0000")
        Form.btnBlankCheck.PerformClick()
        Assert.Contains("0005h番地はブランクではありません（0000hが書き込まれています）。", Form.詳細情報.Text)
        Form = Chip("P 07FF 0000")
        Form.btnBlankCheck.PerformClick()
        Assert.Contains("07FFh番地はブランクではありません（0000hが書き込まれています）。", Form.詳細情報.Text)
        Form = Chip("")
        Form.menuProgramBlancCheck.PerformClick()
        Assert.Contains("デバイスはおそらくブランクです。", Form.詳細情報.Text)
    End Sub

    ''' <summary>
    ''' The config-only menu item writes just 2007h, even though the buffer holds a program word.
    ''' With ID 0560h the mismatch dialog comes up; the handler answers it with Cancel, the job
    ''' reports that it stopped, and nothing is written.
    ''' </summary>
    <Fact>
    Public Sub WritingOnePartWritesOnlyThatPart()
        Dim Form As Main = Chip("")
        Buffer(&H3083)
        Form.menuProgramConfig.PerformClick()
        Assert.Equal({"C 2007 21FF"}, IO.File.ReadAllLines(Memory))
        Form = Chip("", "0560")
        Dim Shown As List(Of String) = WithDialogs(Sub() Form.menuProgramConfig.PerformClick(), Function(Box)
                                                                                               Box.DialogResult = DialogResult.Cancel
                                                                                               Return True
                                                                                           End Function)
        Assert.StartsWith("Device ID mismatch!", Shown(0))
        Assert.Contains("作業を中断しました。", Form.詳細情報.Text)
        Assert.Empty(IO.File.ReadAllLines(Memory))
    End Sub

    ''' <summary>
    ''' ID 0FC5h leads to two dialogs: the mismatch, with the expected and read IDs in hex, and the
    ''' notice that PIC12F675 is chosen instead. Both the family box and the status bar then follow
    ''' that part.
    ''' </summary>
    <Fact>
    Public Sub AnotherPartsIDGivesTheMismatchMessageAndItsPartIsChosen()
        Dim Form As Main = Chip("", "0FC5")
        Dim Shown As List(Of String) = WithDialogs(Sub() Form.btnRead.PerformClick())
        Assert.Equal("Device ID mismatch!  expected : 1060h  read : 0FC5h", Shown(0))
        Assert.Contains("デバイスをPIC12F675に自動的に選択しなおします。", Shown(1))
        Assert.Equal("PIC12F675", Form.PIC12Ffamily.SelectedItem)
        Assert.Equal("PIC12F675", Form.StatusDevName.Text)
        ' Its erased chip keeps the band-gap bits (here 00), which are no protection bits.
        IO.File.WriteAllText(Memory, "C 2007 0FFF")
        ' With config word 0FFFh, the blank check must not report the data EEPROM as code
        ' protected.
        Form.btnBlankCheck.PerformClick()
        Assert.DoesNotContain("データEEPROMはコードプロテクトされています！", Form.詳細情報.Text)
    End Sub

    ''' <summary>
    ''' Each setting is moved away from its default. Checking OptionEraseChip sets CommandPIC.ECHIP
    ''' at once. The default button then restores both the boxes and the CommandPIC flags:
    ''' erase-chip and verify-user-ID off, write-program and verify-program on. The PIC24 page's
    ''' default button selects EICSP.
    ''' </summary>
    <Fact>
    Public Sub DefaultButtonsPutTheOptionsBack()
        Dim Form As Main = MainWindow()
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        Form.OptionEraseChip.Checked = True
        Assert.True(CommandPIC.ECHIP)
        Form.OptionWriteProgram.Checked = False
        Form.OptionVerifyUserID.Checked = True
        Form.menuProgramOption.PerformClick()
        Assert.Same(Form.TabOption, Form.TabControl.SelectedTab)
        Form.btnDefaulOption.PerformClick()
        Assert.False(Form.OptionEraseChip.Checked Or CommandPIC.ECHIP Or Form.OptionVerifyUserID.Checked)
        Assert.True(Form.OptionWriteProgram.Checked And CommandPIC.WP And Form.OptionVerifyProgram.Checked And CommandPIC.VP)
        Form.Option24_ICSP.Checked = True
        Form.TabControl.SelectedTab = Form.TabOption24
        Form.TabControlOption.SelectedTab = Form.Tab24Other
        Form.btn24DefaultOption.PerformClick()
        Assert.True(Form.Option24_EICSP.Checked And CommandPIC.Use_EICSP)
    End Sub

    ''' <summary>
    ''' The toolbar window hides the main form while it is open and runs the same jobs against the
    ''' shared buffer. Its size equals its client size, so it has no border. Closing it shows the
    ''' main form again, and the one-button variant is 57 pixels wide.
    ''' </summary>
    <Fact>
    Public Sub ToolbarWindowRunsReadAndWrite()
        Dim Form As Main = Chip("P 0000 1234")
        Form.menuToolBar.PerformClick()
        Dim Bar As PICProg4U.Toolbar = My.MyProject.Forms.Toolbar
        Assert.False(Form.Visible)
        Assert.Equal(Bar.Size, Bar.ClientSize)
        Bar.btnRead.PerformClick()
        Assert.Equal("1234", Form.DataGridCode(1, 0).Value)
        Buffer(&H2ABC)
        WithDialogs(Sub() Bar.ToolStripMenuWrite.PerformClick())
        Assert.Equal({"P 0000 2ABC"}, IO.File.ReadAllLines(Memory))
        Bar.btnClose.PerformClick()
        Assert.True(Form.Visible)
        Form.menuOneButton.PerformClick()
        ' The form is fetched again because My.Forms hands out a new default instance once the old
        ' one has been closed.
        Bar = My.MyProject.Forms.Toolbar
        Assert.Equal(57, Bar.Width)
        Bar.btnClose.PerformClick()
    End Sub

    ''' <summary>
    ''' The chip answers only a 14-bit ID, so the PIC18F452 read reports that the device ID can't be
    ''' confirmed. For PIC24FJ64GA002, with ID confirmation off and ICSP on, read succeeds and blank
    ''' check reports areas of unknown blankness. The single dialog says the device is code
    ''' protected.
    ''' </summary>
    <Fact>
    Public Sub PIC18AndPIC24RunTheirOwnRoutinesToTheirMessages()
        Dim Form As Main = Chip("")
        Form.PIC18Ffamily.SelectedItem = "PIC18F452"
        Form.詳細情報.Clear()
        Form.btnRead.PerformClick()
        Assert.Contains("デバイスＩＤを確認できません！", Form.詳細情報.Text)
        Form.PIC24FJfamily.SelectedItem = "PIC24FJ64GA002"
        Form.Option24NotConfirmDeviceID.Checked = True
        Form.Option24_ICSP.Checked = True
        Form.詳細情報.Clear()
        Dim Shown As List(Of String) = WithDialogs(Sub()
                                                       Form.btnRead.PerformClick()
                                                       Form.btnBlankCheck.PerformClick()
                                                   End Sub)
        ' Both options are put back before the asserts, so a failing assert does not leave them
        ' changed for later tests.
        Form.Option24DeviceID.Checked = True
        Form.Option24_EICSP.Checked = True
        Assert.Contains("コードメモリを読み取りました。", Form.詳細情報.Text)
        Assert.Contains("デバイスのメモリにはブランクかどうか不明な領域が含まれています。", Form.詳細情報.Text)
        Assert.Equal({"デバイスはコードプロテクトされています(読み取り禁止領域はすべて'0'が読まれます)。"}, Shown)
    End Sub

End Class
