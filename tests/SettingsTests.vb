<Collection("Main window")>
Public Class SettingsTests

    Private Shared ReadOnly Folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Settings")

    <Fact>
    Public Sub OptionsAndHistorySurviveExitButNotQuit()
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
        Form.menuFileQuit.PerformClick()
        Form = MainWindow()
        Assert.Equal(Not Before, Form.OptionVerifyAfterWrite.Checked)
        Form.OptionVerifyAfterWrite.Checked = Before
        IO.Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub DeviceHistoryReselectsAndClears()
        Dim Form As Main = MainWindow()
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        Form.PIC12Ffamily.SelectedItem = "PIC12F675"
        Assert.Equal("2 PIC16F628A", Form.menuDeviceMruList_2.Text)
        Form.menuDeviceMruList_2.PerformClick()
        Assert.Equal("PIC16F628A", Device.DevName)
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
        Assert.Equal(Device.DeviceInfoTxt, Shown.Single())
    End Sub

    <Fact>
    Public Sub LanguageBecomesTheUICulture()
        Dim Form As Main = MainWindow()
        Form.menuEnglish.PerformClick()
        Assert.True(Form.menuEnglish.Checked)
        Assert.False(Form.menuJapanese.Checked)
        Assert.Equal("en-US", Threading.Thread.CurrentThread.CurrentUICulture.Name)
        Form.menuJapanese.PerformClick()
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
