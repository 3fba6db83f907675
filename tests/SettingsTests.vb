''' <summary>
''' Checks what the main window keeps across a restart and what its device history, device info,
''' language, info box and About menus do. Exit writes options and histories to a Settings folder
''' beside the test assembly, and calling MainWindow again after it reads them back; Quit is
''' expected to write nothing. Tests that write that folder delete it before and after, and they put
''' changed options back, because every test shares the one default window.
''' </summary>
<Collection("Main window")>
Public Class SettingsTests

    ''' <summary>
    ''' ProgrammerTests builds the same path for its exit-and-reload test.
    ''' </summary>
    Private Shared ReadOnly Folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Settings")

    <Fact>
    Public Sub OptionsAndHistorySurviveExitButNotQuit()
        ' Deleting first means the reload reads only what this test's Exit wrote.
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        Dim Form As Main = MainWindow()
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        Dim Before As Boolean = Form.OptionVerifyAfterWrite.Checked
        Form.OptionVerifyAfterWrite.Checked = Not Before
        Form.menuFileExit.PerformClick()

        Form = MainWindow()
        Assert.Equal(Not Before, Form.OptionVerifyAfterWrite.Checked)
        Assert.Equal("1 PIC16F628A", Form.menuDeviceMruList_1.Text)

        Form.OptionVerifyAfterWrite.Checked = Before
        ' The option is set back and Quit is pressed; the reload still shows the toggled value, so
        ' Quit did not save.
        Form.menuFileQuit.PerformClick()
        Form = MainWindow()
        Assert.Equal(Not Before, Form.OptionVerifyAfterWrite.Checked)
        Form.OptionVerifyAfterWrite.Checked = Before
        IO.Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub ExitKeepsTheSaveFlagsRadioOptionsLanguageLastDeviceAndPathsWithCommas()
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        Dim Form As Main = MainWindow()
        ' The folder name contains a comma, so the file history must keep a path with a comma
        ' whole.
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "a," & Guid.NewGuid().ToString("N"), "x.hex")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Path))
        ' An Intel HEX file with one data record and the end-of-file record.
        IO.File.WriteAllLines(Path, {":02400E00503F21", ":00000001FF"})
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        WithDialogs(Sub() Form.menuFileOpen.PerformClick(), FileAnswer(Path))
        Form.Option24NotWriteCode.Checked = True
        Form.OptionEraseBeforeWrite.Checked = False
        Form.menuEnglish.PerformClick()
        Form.menuSettingsSaveLanguage.PerformClick()
        Form.menuFileExit.PerformClick()
        Try
            WithDialogs(Sub() Form = MainWindow())
            Assert.True(Form.Option24NotWriteCode.Checked)
            ' The erase option is checked through CommandPIC.EraseBeforeW, which the Finally block
            ' also resets directly.
            Assert.False(CommandPIC.EraseBeforeW)
            Assert.True(Form.menuEnglish.Checked And Form.menuSettingsSaveLanguage.Checked)
            Assert.Equal("PIC16F628A", Form.StatusDevName.Text)
            Assert.Equal("1 " & Path, Form.menuFileMruList_1.Text)
        Finally
            ' Everything changed is put back, the static flag included, because later tests reuse
            ' the window and its settings.
            Form.Option24WriteCodeAll.Checked = True
            Form.OptionEraseBeforeWrite.Checked = True
            CommandPIC.EraseBeforeW = True
            Form.menuJapanese.PerformClick()
            Form.menuSettingsSaveLanguage.PerformClick()
            IO.Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub DeviceHistoryReselectsAndClears()
        Dim Form As Main = MainWindow()
        Form.PIC12Ffamily.SelectedItem = "PIC12F675"
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        Form.PIC18Ffamily.SelectedItem = "PIC18F452"
        Form.PIC24FJfamily.SelectedItem = "PIC24FJ64GA004"
        ' The newest entry comes first: 1 is PIC24FJ64GA004 and 2 is PIC18F452, so the second part
        ' chosen, PIC16F628A, is third.
        Assert.Equal("3 PIC16F628A", Form.menuDeviceMruList_3.Text)
        Form.menuDeviceMruList_3.PerformClick()
        Assert.Equal("PIC16F628A", Device.DevName)
        ' Choosing from the history selects the part and moves it to the top.
        Assert.Equal("1 PIC16F628A", Form.menuDeviceMruList_1.Text)
        Form.menuDeviceMruListClear.PerformClick()
        Assert.False(Form.menuDeviceMruList_1.Available)
    End Sub

    <Fact>
    Public Sub DeviceInformationIsShownInTheInfoBoxAndAsPopup()
        Dim Form As Main = MainWindow()
        Form.PIC12Ffamily.SelectedItem = "PIC12F675"
        Form.menuShowDeviceInfo.PerformClick()
        Assert.Contains("PIC12F675" & vbCrLf & "Core: 14bit", Form.詳細情報.Text)
        Dim Shown As List(Of String) = WithDialogs(Sub() Form.menuShowDevicePopupInfo.PerformClick())
        ' The popup shows exactly the text in Device.DeviceInfoTxt, as a single message box.
        Assert.Equal(Device.DeviceInfoTxt, Shown.Single())
        Form.PIC18Ffamily.SelectedItem = "PIC18F452"
        Assert.Contains("Program: 16384 words", Device.DeviceInfoTxt)
        Form.PIC24FJfamily.SelectedItem = "PIC24FJ64GA004"
        Assert.Contains("Program: 22016 words", Device.DeviceInfoTxt)
        Assert.EndsWith("DeviceID: " & Dec2Hex(Device.DeviceID, 8) & "h", Device.DeviceInfoTxt)
        ' The ID has bits set above the low 16, so all eight hex digits carry part of the value.
        Assert.NotEqual(0, Device.DeviceID And &HFFFF0000)
    End Sub

    <Fact>
    Public Sub LanguageBecomesTheUICulture()
        Dim Form As Main = MainWindow()
        Form.menuEnglish.PerformClick()
        Assert.True(Form.menuEnglish.Checked)
        Assert.False(Form.menuJapanese.Checked)
        Assert.Equal("en-US", Threading.Thread.CurrentThread.CurrentUICulture.Name)
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        ' The status message stays the Japanese one after switching to English.
        Assert.Equal("Info: PIC16F628A を選択しました。", Form.SmoothProgressBar.Text)
        Form.menuJapanese.PerformClick()
        ' Switching back restores ja-JP for later tests.
        Assert.Equal("ja-JP", Threading.Thread.CurrentThread.CurrentUICulture.Name)
    End Sub

    <Fact>
    Public Sub InfoBoxCopiesSavesAndClears()
        Dim Form As Main = MainWindow()
        Info = "info box line"
        UpdateInfo()
        Form.menuInfoSelectAll.PerformClick()
        Assert.Equal(Form.詳細情報.Text, Form.詳細情報.SelectedText)
        Form.menuInfoCopy.PerformClick()
        Assert.Contains("info box line", Clipboard.GetText())
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        WithDialogs(Sub() Form.menuInfoSave.PerformClick(), FileAnswer(Path))
        Assert.Contains("info box line", IO.File.ReadAllText(Path))
        IO.File.Delete(Path)
        Form.menuInfoClear.PerformClick()
        Assert.Equal("", Form.詳細情報.Text)
        ' Copy with an empty box leaves the earlier clipboard text in place.
        Form.menuInfoCopy.PerformClick()
        Assert.Contains("info box line", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Dim Form As Main = MainWindow()
        Dim Shown As List(Of String) = WithDialogs(Sub() Form.menuAbout.PerformClick())
        Assert.Contains("Version " & GetType(Main).Assembly.GetName().Version.ToString(), Shown.Single())
    End Sub

End Class
