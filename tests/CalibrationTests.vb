Imports System.Reflection

''' <summary>
''' The calibration, user-ID, test-memory and programming-executive tabs, and the option boxes of
''' the 16-bit families, run from the main window against the FTDI stand-in.
''' </summary>
<Collection("Main window")>
Public Class CalibrationTests

    ''' <summary>
    ''' Chooses Part and the HVP stand-in answering with DeviceID, its memory in a new file holding
    ''' Lines; shows Page of the device tabs (their buttons are clicked only when shown).
    ''' </summary>
    Private Shared Function StandIn(ByVal Form As Main, ByVal Family As ToolStripComboBox, ByVal Part As String, ByVal DeviceID As String, ByVal Page As TabPage, ByVal ParamArray Lines() As String) As String
        ' A new temporary file per call holds the memory lines, each written as letter, hex
        ' address and hex word, for example "P 03FF 3480". The path is returned so tests can read
        ' back what a write left there.
        Dim Path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(Path, Lines)
        ' These variables must be set before the HVP programmer is chosen below.
        Environment.SetEnvironmentVariable("FTD2XX_STUB_MEMORY", Path)
        Environment.SetEnvironmentVariable("FTD2XX_STUB_DEVICE_ID", DeviceID)
        Environment.SetEnvironmentVariable("FTD2XX_STUB_SERIAL", "HV000001")
        Family.SelectedItem = Part
        ' The click runs inside WithDialogs, whose return value other tests assert to be empty.
        WithDialogs(Sub() Form.menuSettingsHVP.PerformClick())
        Form.TabControl.SelectedTab = Form.TabDeviceInfo
        Form.TabDevice.SelectedTab = Page
        ' Clearing the details box lets later Contains checks see only the messages of this test.
        Form.詳細情報.Clear()
        Return Path
    End Function

    Private Shared Sub Raise(ByVal Name As String, ByVal Target As Control, ByVal Args As EventArgs)
        ' Raises KeyPress or Click by invoking the protected On… method of Control through
        ' reflection. Name must be a non-public instance method of Control taking Args.
        GetType(Control).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    <Fact>
    Public Sub CalibrationAndUserIDBoxesRefuseKeysThatAreNoHexDigits()
        Dim Form As Main = MainWindow()
        For Each Box As TextBox In {Form.txtOsccal1, Form.txtOsccal2, Form.txtUserID1, Form.txtUserID8}
            ' Letters above F, a period and a minus sign must each come back Handled, which means
            ' refused.
            For Each Key As Char In "Gz.-"
                Dim Args As New KeyPressEventArgs(Key)
                Raise("OnKeyPress", Box, Args)
                Assert.True(Args.Handled, Box.Name & " took " & Key)
            Next
            ' Digits, hex letters in either case and Backspace must pass, so the boxes stay
            ' editable.
            For Each Key As Char In "09aFf" & vbBack
                Dim Args As New KeyPressEventArgs(Key)
                Raise("OnKeyPress", Box, Args)
                Assert.False(Args.Handled, Box.Name & " refused " & Key)
            Next
        Next
    End Sub

    <Fact>
    Public Sub AnEditedCalibrationValueIsWrittenAndReadBack()
        Dim Form As Main = MainWindow()
        Dim Memory As String = StandIn(Form, Form.PIC12Ffamily, "PIC12F675", "0FC3", Form.TabCal, "P 03FF 3480")
        WithDialogs(Sub() Form.btnRead.PerformClick())
        Form.CheckBoxOsccalEdit.Checked = True
        Form.txtOsccal1.Text = "3490"
        Form.btnOsccal.PerformClick()
        ' Accepting the edit sets ChangeCalValue, which makes the next write put the calibration
        ' word at 03FFh.
        Assert.True(CommandPIC.ChangeCalValue)
        WithDialogs(Sub() Form.btnWrite.PerformClick())
        Assert.Contains("P 03FF 3490", IO.File.ReadAllLines(Memory))
        ' Zeroing Osccal1 proves that the value checked below comes from the read.
        Device.Osccal1 = 0
        WithDialogs(Sub() Form.btnRead.PerformClick())
        Assert.Equal(&H3490, Device.Osccal1)
        ' Row 127, column 8 of the code grid is where the word at 03FFh is shown.
        Assert.Equal("3490", Form.DataGridCode(8, 127).Value)
        ' A typed value without its 34h (RETLW) byte is replaced by 3480h, as one read is.
        Form.CheckBoxOsccalEdit.Checked = True
        ' "12" lacks the 34h byte, so the write must store 3480h instead.
        Form.txtOsccal1.Text = "12"
        Form.btnOsccal.PerformClick()
        WithDialogs(Sub() Form.btnWrite.PerformClick())
        Assert.Contains("P 03FF 3480", IO.File.ReadAllLines(Memory))
    End Sub

    <Fact>
    Public Sub BlankCheckPassesOverTheCalibrationWordAlone()
        Dim Form As Main = MainWindow()
        StandIn(Form, Form.PIC12Ffamily, "PIC12F675", "0FC3", Form.TabCal, "P 03FF 3480")
        ' Only 03FFh is programmed, so a blank result shows that the calibration word is left out
        ' of the check.
        WithDialogs(Sub() Form.btnBlankCheck.PerformClick())
        Assert.Contains("デバイスはおそらくブランクです。", Form.詳細情報.Text)
        ' Adding a 0000h word at 03FEh must make the message name that address and value.
        StandIn(Form, Form.PIC12Ffamily, "PIC12F675", "0FC3", Form.TabCal, "P 03FE 0000", "P 03FF 3480")
        WithDialogs(Sub() Form.btnBlankCheck.PerformClick())
        Assert.Contains("03FEh番地はブランクではありません（0000hが書き込まれています）。", Form.詳細情報.Text)
    End Sub

    <Fact>
    Public Sub CancelPutsBackTheCalibrationValueRead()
        Dim Form As Main = MainWindow()
        ' No memory lines are given; Osccal1 is set directly, as if it had been read.
        StandIn(Form, Form.PIC12Ffamily, "PIC12F675", "0FC3", Form.TabCal)
        Device.Osccal1 = &H3480
        Form.CheckBoxOsccalEdit.Checked = True
        Form.txtOsccal1.Text = "3490"
        Form.btnOsccal.PerformClick()
        ' Cancel must clear ChangeCalValue, restore the text from Osccal1 and show btnOsccal
        ' again.
        Form.btnOsccalCancel.PerformClick()
        Assert.False(CommandPIC.ChangeCalValue)
        Assert.Equal("3480", Form.txtOsccal1.Text)
        Assert.True(Form.btnOsccal.Visible)
    End Sub

    <Fact>
    Public Sub EditedUserIDsAreWrittenAndReadBack()
        Dim Form As Main = MainWindow()
        Dim Memory As String = StandIn(Form, Form.PIC12Ffamily, "PIC12F675", "0FC3", Form.TabUserID, "C 2000 0001", "C 2001 0002")
        WithDialogs(Sub() Form.btnRead.PerformClick())
        ' User IDs show as two hex digits, so the word 0001 appears as "01".
        Assert.Equal({"01", "02"}, {Form.txtUserID1.Text, Form.txtUserID2.Text})
        Form.CheckBoxUserIDEdit.Checked = True
        Form.txtUserID1.Text = "5"
        Form.txtUserID2.Text = "7A"
        Form.btnUserID.PerformClick()
        ' Accepting the IDs makes the boxes read-only.
        Assert.True(Form.txtUserID1.ReadOnly)
        ' Unticked in Finally, so later tests do not write user IDs too.
        Form.OptionWriteUserID.Checked = True
        Try
            WithDialogs(Sub() Form.btnWrite.PerformClick())
        Finally
            Form.OptionWriteUserID.Checked = False
        End Try
        Assert.Contains("ユーザーIDロケーションを照合しました。", Form.詳細情報.Text)
        ' The typed 7A reaches memory as 3FFA, and the read below turns it back into 7A.
        Assert.Contains("C 2001 3FFA", IO.File.ReadAllLines(Memory))
        ' Emptying the box shows that the read refills it.
        Form.txtUserID1.Text = ""
        WithDialogs(Sub() Form.btnRead.PerformClick())
        Assert.Equal({"05", "7A"}, {Form.txtUserID1.Text, Form.txtUserID2.Text})
    End Sub

    <Fact>
    Public Sub CancelPutsBackTheBuffersUserIDs()
        Dim Form As Main = MainWindow()
        StandIn(Form, Form.PIC12Ffamily, "PIC12F675", "0FC3", Form.TabUserID)
        Device.UserID(0) = &H12
        Form.CheckBoxUserIDEdit.Checked = True
        Form.txtUserID1.Text = "5A"
        Form.btnUserID.PerformClick()
        ' UserID1 follows UserID(0): setting one is seen through the other.
        Assert.Equal(&H5A, Device.UserID1)
        Form.btnUserIDCancel.PerformClick()
        Assert.Equal("12", Form.txtUserID1.Text)
        Assert.Equal(&H12, Device.UserID1)
    End Sub

    <Fact>
    Public Sub BandGapButtonWritesTheTypedBitsWithTheBuffersConfigurationBits()
        Dim Form As Main = MainWindow()
        Dim Memory As String = StandIn(Form, Form.PIC12Ffamily, "PIC12F675", "0FC3", Form.TabCal, "C 2007 31C4")
        Assert.True(Form.BGBox.Visible)
        Form.CheckBoxOsccalEdit.Checked = True
        Form.txtBG.Text = "1000"
        Form.btnBG.PerformClick()
        Assert.Contains("バンドギャップ電圧校正値とコンフィグビットを書き込みました。", Form.詳細情報.Text)
        ' The expected word is 1000h plus the low nine bits of Config1. For example, Config1 31C4h
        ' keeps 1C4h, giving "C 2007 11C4".
        Assert.Contains("C 2007 " & Hex(&H1000 + (Device.Config1 And &H1FF)), IO.File.ReadAllText(Memory))
        Assert.True(Form.btnBG.Visible)
    End Sub

    <Fact>
    Public Sub ReadTestMemoryShowsTheConfigurationAreaWords()
        Dim Form As Main = MainWindow()
        StandIn(Form, Form.PIC12Ffamily, "PIC12F675", "0FC3", Form.TabTest, "C 2000 0012", "C 2008 1234")
        Form.ButtonReadTestMem.PerformClick()
        ' Each row holds an address and four words, and words missing from memory read 3FFF. Row
        ' 1, column 3 is 2006h, holding the device ID 0FC3. Row 2, column 1 is 2008h.
        Assert.Equal({"2000", "0012", "3FFF", "3FFF", "3FFF"}, Enumerable.Range(0, 5).Select(Function(c) CStr(Form.DataGridTestMem(c, 0).Value)))
        Assert.Equal({"0FC3", "1234"}, {Form.DataGridTestMem(3, 1).Value, Form.DataGridTestMem(1, 2).Value})
        ' All TestMem words (2000h-200Fh) are read, the ones the test-memory write writes back.
        Assert.Equal("3FFF", Form.DataGridTestMem(4, 3).Value)
    End Sub

    <Fact>
    Public Sub WriteTestMemoryWritesTheTestWordsFrom2008h()
        Dim Form As Main = MainWindow()
        Dim Memory As String = StandIn(Form, Form.PIC12Ffamily, "PIC12F675", "0FC3", Form.TabTest, "C 2008 1234")
        Form.ButtonReadTestMem.PerformClick()
        ' In that layout, row 2, column 2 is 2009h, and "456" is stored as 0456.
        TypeInto(Form.DataGridTestMem(2, 2), "456")
        Form.ButtonWriteTestMem.PerformClick()
        Assert.Contains("テストメモリに書き込みました。", Form.詳細情報.Text)
        ' The file holds just these two lines, so the write adds only the words from 2008h.
        Assert.Equal({"C 2008 1234", "C 2009 0456"}, IO.File.ReadAllLines(Memory))
        ' Replace on this tab changes the test word, not program memory.
        Form.menuEditReplace.PerformClick()
        ' The Search dialog is the default form instance and is closed in Finally, so a failure
        ' does not leave it open.
        Dim Dialog As Search = My.MyProject.Forms.Search
        Try
            Dialog.TextBoxSearch.Text = "1234"
            Dialog.TextBoxReplace.Text = "0789"
            Dialog.ButtonSearchNext.PerformClick()
            Dialog.ButtonReplace.PerformClick()
        Finally
            Dialog.Close()
        End Try
        Form.ButtonWriteTestMem.PerformClick()
        Assert.Equal({"C 2008 0789", "C 2009 0456"}, IO.File.ReadAllLines(Memory))
        ' Program buffer bytes 32 and 33 still hold FFh and 3Fh, so the replace did not touch
        ' program memory.
        Assert.Equal({CByte(&HFF), CByte(&H3F)}, {FileOpenSave.Code(32), FileOpenSave.Code(33)})
    End Sub

    <Fact>
    Public Sub MissingExecutiveFilesGiveTheRoutinesMessage()
        Dim Form As Main = MainWindow()
        StandIn(Form, Form.PIC24FJfamily, "PIC24FJ64GA002", "0FC3", Form.TabExec)
        Form.ButtonExLoad.PerformClick()
        ' With no executive files present, loading reports that MPLAB IDE cannot be found.
        Assert.Contains("MPLAB IDE が 見つかりません！", Form.詳細情報.Text)
    End Sub

    <Fact>
    Public Sub ExecutiveButtonsRunToTheirRoutinesResults()
        Dim Form As Main = MainWindow()
        StandIn(Form, Form.PIC24FJfamily, "PIC24FJ64GA002", "0FC3", Form.TabExec)
        ' The stand-in plays no 24-bit part: its idle lines read as zeros.
        Dim Results As New Dictionary(Of Button, String) From {
            {Form.ButtonExRead, "エグゼクティブ コードメモリを読み取りました。"},
            {Form.ButtonExSanity, "サニティチェック不良"},
            {Form.ButtonExErase, "エグゼクティブ コードメモリを消去しました。"},
            {Form.ButtonExWrite, "PE を書き込みました。"},
            {Form.ButtonExVerify, "エグゼクティブ コードメモリを照合しました。"}}
        For Each Pair As KeyValuePair(Of Button, String) In Results
            Form.詳細情報.Clear()
            ' The box is cleared before each button, so each message is checked for that button
            ' alone, and an empty WithDialogs result means no dialog appeared.
            Assert.Empty(WithDialogs(Sub() Pair.Key.PerformClick()))
            Assert.Contains(Pair.Value, Form.詳細情報.Text)
        Next
        Assert.Equal("800000", Form.DataGridExec(0, 0).Value)
        Form.ButtonExID.PerformClick()
        ' An all-zero read gives App ID "00", shown in red.
        Assert.Equal("00", Form.LBAppIDValue.Text)
        Assert.Equal(Drawing.Color.Red, Form.LBAppIDValue.ForeColor)
        ' The hidden リセット button leaves enhanced ICSP mode as the routines do when done.
        Form.StatusProgrammer.BackColor = Drawing.Color.Coral
        Raise("OnClick", Form.ButtonResetPE, EventArgs.Empty)
        Assert.Equal(Drawing.Color.LightGreen, Form.StatusProgrammer.BackColor)
        Assert.False(Writer.ポートオープン)
        ' RestoreDiag follows the box and is ticked again at the end for later tests.
        Form.CheckBoxRestoreDiag.Checked = False
        Assert.False(CommandPIC.RestoreDiag)
        Form.CheckBoxRestoreDiag.Checked = True
    End Sub

    <Fact>
    Public Sub OptionBoxesSetTheFlagsTheProg24RoutinesRead()
        Dim Form As Main = MainWindow()
        Form.Option24EraseCodePartial.Checked = True
        Form.Option24EraseBS.Checked = False
        Form.Option24EraseGS.Checked = True
        Assert.Equal({False, False, True}, {CommandPIC.EP24, CommandPIC.EBS, CommandPIC.EGS})
        ' Segments count only while "select segments" is chosen.
        Form.Option24NotEraseCode.Checked = True
        Assert.Equal({False, False}, {CommandPIC.EP24, CommandPIC.EGS})
        Form.Option24EraseCodeAll.Checked = True
        Assert.True(CommandPIC.EP24)
        Form.Option24EraseEEPartial.Checked = True
        Form.Option24EraseEESS.Checked = True
        Assert.Equal({False, True}, {CommandPIC.ED24, CommandPIC.EESS})
        Form.Option24EraseEEAll.Checked = True
        Form.Option24EraseAll.Checked = True
        Form.Option24EraseUnitID.Checked = True
        Form.Option24NotEraseCFG.Checked = True
        Assert.Equal({True, True, False}, {CommandPIC.ECHIP24, CommandPIC.EID24, CommandPIC.EC24})
        ' These settings put the boxes back to their defaults at the end, so later tests start
        ' from the same state.
        Form.Option24EraseAll.Checked = False
        Form.Option24NotEraseUnitID.Checked = True
        Form.Option24EraseCFG.Checked = True
        Form.Option24WriteSkip.Checked = True
        Form.Option24ColoredCell.Checked = True
        Form.Option24VerifyAfterWrite.Checked = False
        Assert.Equal({True, True, False}, {CommandPIC.WSKIP24, CommandPIC.ShowVerifyVisual24, CommandPIC.VerifyAfterW24})
        Form.Option24WriteSkip.Checked = False
        Form.Option24ColoredCell.Checked = False
        Form.Option24VerifyAfterWrite.Checked = True
    End Sub

    <Fact>
    Public Sub WriteChoicesLeadTheEraseAndVerifyChoices()
        Dim Form As Main = MainWindow()
        Form.Option24NotEraseCode.Checked = True
        ' Choosing a partial write with the BS segment ticks the matching erase and verify boxes.
        Form.Option24WriteCodePartial.Checked = True
        Form.Option24WriteBS.Checked = True
        Assert.True(Form.Option24EraseCodePartial.Checked And Form.Option24EraseBS.Checked)
        Assert.True(Form.Option24VerifyCodePartial.Checked And Form.Option24VerifyBS.Checked)
        Assert.Equal({True, True, True}, {CommandPIC.WBS, CommandPIC.EBS, CommandPIC.VBS})
        ' Unticking a write box unticks its verify box and leaves its erase box.
        Form.Option24WriteBS.Checked = False
        Assert.Equal({False, True, False}, {CommandPIC.WBS, CommandPIC.EBS, CommandPIC.VBS})
        ' Not writing leaves the erase choice; its verify group is "not verify" and unusable.
        Form.Option24NotWriteCode.Checked = True
        Assert.True(Form.Option24EraseCodePartial.Checked)
        Assert.True(Form.Option24NotVerifyCode.Checked)
        Assert.False(Form.Option24VerifyBoxCode.Enabled)
        Form.Option24WriteCodeAll.Checked = True
        Assert.True(Form.Option24VerifyBoxCode.Enabled)
        Assert.Equal({True, True, True}, {CommandPIC.WP24, CommandPIC.EP24, CommandPIC.VP24})
    End Sub

    <Fact>
    Public Sub CalibrationExplanationOpensTheUserGuideAtItsSection()
        Dim Form As Main = MainWindow()
        ' Clicking LabelCAL must open U_Guide at its calibration section, which is closed in
        ' Finally.
        Raise("OnClick", Form.LabelCAL, EventArgs.Empty)
        Dim Guide As U_Guide = My.MyProject.Forms.U_Guide
        Try
            Assert.Equal("校正値", Guide.LabelTitle.Text)
            Assert.Contains("周波数校正値", Guide.Desc.Text)
        Finally
            Guide.Close()
        End Try
    End Sub

End Class
