''' <summary>
''' Choosing, searching and connecting the programmer; the bit-bang pin maps the FTDI stand-in is
''' driven with; line tests and the extended-settings password.
''' </summary>
<Collection("Main window")>
Public Class ProgrammerTests

    ''' <summary>Chooses Item with the stand-in reporting Serial; returns the message boxes shown.</summary>
    Private Shared Function Choose(ByVal Item As ToolStripMenuItem, ByVal Serial As String) As List(Of String)
        ' The serial goes into the environment before the click, so the search that the click
        ' starts already sees it. Nothing resets it afterwards, so each test sets its own.
        Environment.SetEnvironmentVariable("FTD2XX_STUB_SERIAL", Serial)
        ' WithDialogs answers each message box the choice raises with OK and returns their texts,
        ' so a failed search cannot leave the test stuck on a modal window.
        Return WithDialogs(Sub() Item.PerformClick())
    End Function

    ''' <summary>Shows Page of the hardware tab, as its buttons are clicked only when shown.</summary>
    Private Shared Sub ShowHardware(ByVal Form As Main, ByVal Page As TabPage)
        ' The outer tab is switched first, since the inner hardware page cannot be showing while
        ' another top-level tab is selected.
        Form.TabControl.SelectedTab = Form.TabSettings
        Form.TabHardWare.SelectedTab = Page
    End Sub

    <Fact>
    Public Sub LVPFindsTheDeviceAndSetsTheLVP245MapForTheChosenPart()
        Dim Form As Main = MainWindow()
        ' Here HVP is chosen and the part is selected under it, so choosing LVP next has to
        ' replace that state rather than start from a fresh window.
        Choose(Form.menuSettingsHVP, "HV000001")
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        Choose(Form.menuSettingsPICPgm, "FT000001")
        Assert.True(Form.menuSettingsPICPgm.Checked And Not Form.menuSettingsHVP.Checked)
        Assert.Equal(Writer.LVP, Writer.ProgType)
        ' The entry joins index, description and serial; FT000001 in it shows that the serial set
        ' by Choose reached the device list.
        Assert.Equal("0: USB <-> Serial; FT000001", Form.ListBoxFTDI.SelectedItem)
        Assert.Equal(Writer.HW_Name, Form.StatusProgrammer.Text)
        Assert.True(Form.StatusProgrammer.Enabled)
        ' LVP-245: D0 Vpp, D1 data from the chip, D2 clock and D3 PGM inverted, D4 data to the chip;
        ' the HVP lines before are gone.
        Assert.Equal(New Byte() {0, 1, 0, 2, 0, 4, 0, 8, 16, 0, 0, 0},
                     {Writer._Vpp_On, Writer._Vpp_Off, Writer._Data_Out_Hi, Writer._Data_Out_Lo, Writer._Clock_Hi, Writer._Clock_Lo,
                      Writer._PGM_Hi, Writer._PGM_Lo, Writer._Data_Hi, Writer._MCLR_Lo, Writer._Vdd_Off, Writer._HVP_Dis})
        Assert.Equal(&HFD, Writer.PinMode)
        ' The part chosen under HVP now idles with PGM and clock low for LVP.
        Assert.Equal(&HC, Writer.All_Off)
    End Sub

    <Fact>
    Public Sub HVPFindsTheStandInWithTheHVPMap()
        Dim Form As Main = MainWindow()
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        Choose(Form.menuSettingsHVP, "HV000001")
        Assert.Equal(Writer.HVP, Writer.ProgType)
        ' With the HV serial, the list entry and the status bar show the programmer's display
        ' name, where the LVP test sees the serial.
        Assert.Equal("0: USB <-> Serial; FTHVP (高電圧・低電圧両用プログラマ)", Form.ListBoxFTDI.SelectedItem)
        Assert.Equal("FTHVP (高電圧・低電圧両用プログラマ)", Form.StatusProgrammer.Text)
        Assert.True(Form.StatusProgrammer.Enabled)
        Assert.Equal(&HFE, Writer.PinMode)
        Assert.Equal(&H20, Writer.ProgMode)
        ' For the same part All_Off is &HC8 here and &HC under LVP, so the idle value depends on
        ' the programmer type.
        Assert.Equal(&HC8, Writer.All_Off)
    End Sub

    ''' <summary>Reads PIC16F628A through Item from a stand-in chip holding 1234h at 0, wired by Pins; returns the first word shown.</summary>
    Private Shared Function ReadThrough(ByVal Form As Main, ByVal Item As ToolStripMenuItem, ByVal Pins As String, Optional ByVal Choice As Action = Nothing) As String
        ' The image goes into a fresh temporary file whose path is passed through the environment;
        ' the Finally block deletes it even when an assertion fails.
        Dim Memory As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(Memory, "P 0000 1234")
        Environment.SetEnvironmentVariable("FTD2XX_STUB_MEMORY", Memory)
        Environment.SetEnvironmentVariable("FTD2XX_STUB_PINS", Pins)
        Try
            Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
            ' Choose always gets the HV serial here, so only Item decides which programmer is set
            ' up for the read.
            Choose(Item, "HV000001")
            ' Choice runs after the search and before the read, where a test can inspect the
            ' devices found and pick one.
            If Choice IsNot Nothing Then Choice()
            Form.バッファ消去()
            WithDialogs(Sub() Form.btnRead.PerformClick())
            Return CStr(Form.DataGridCode(1, 0).Value)
        Finally
            ' FTD2XX_STUB_OTHER_SERIAL is cleared too, because a caller may set it before calling.
            ' FTD2XX_STUB_MEMORY still names the deleted file afterwards.
            Environment.SetEnvironmentVariable("FTD2XX_STUB_PINS", Nothing)
            Environment.SetEnvironmentVariable("FTD2XX_STUB_OTHER_SERIAL", Nothing)
            IO.File.Delete(Memory)
        End Try
    End Function

    <Fact>
    Public Sub PicburnReadsThroughItsOwnMap()
        ' Both MainWindow calls return the same default instance, so the menu item belongs to the
        ' form being read.
        Assert.Equal("1234", ReadThrough(MainWindow(), MainWindow().menuSettingspicburn, "clock=2,to_chip=0,from_chip=1,mode=!4"))
    End Sub

    <Fact>
    Public Sub TheDeviceChosenInTheFTDIListIsTheOneOpened()
        Dim Form As Main = MainWindow()
        ' With a second serial set, the search is expected to find two devices and leave the
        ' programmer disabled; the callback checks this and selects index 0, and the read must
        ' then come through that entry.
        Environment.SetEnvironmentVariable("FTD2XX_STUB_OTHER_SERIAL", "FT000009")
        Assert.Equal("1234", ReadThrough(Form, Form.menuSettingsHVP, "", Sub()
                                                                             Assert.False(Form.StatusProgrammer.Enabled)
                                                                             Assert.Equal(2, Form.ListBoxFTDI.Items.Count)
                                                                             Form.ListBoxFTDI.SelectedIndex = 0
                                                                         End Sub))
    End Sub

    <Fact>
    Public Sub JDMEndsInTheSerialPortMessage()
        Dim Form As Main = MainWindow()
        Form.詳細情報.Clear()
        Choose(Form.menuSettingsJDM, "FT000001")
        Assert.Equal(Writer.JDM, Writer.ProgType)
        Dim Text As String = Form.詳細情報.Text
        ' Either of two messages is accepted, and Text is passed as the failure message so the
        ' actual output shows when neither appears.
        Assert.True(Text.Contains("を開けません！") Or Text.Contains("利用可能な状態のシリアルポートがありません。"), Text)
        Assert.Contains("JDMプログラマ が見つかりません！", Text)
        Assert.Equal("JDMプログラマ", Form.StatusProgrammer.Text)
        Assert.False(Form.StatusProgrammer.Enabled)
    End Sub

    <Fact>
    Public Sub AutoDetectKeepsTheFirstProgrammerFound()
        Dim Form As Main = MainWindow()
        Environment.SetEnvironmentVariable("FTD2XX_STUB_SERIAL", "HV000001")
        WithDialogs(Sub() Form.MenuSettingsAutoDetect.PerformClick())
        Assert.True(Form.menuSettingsHVP.Checked)
        Assert.True(Form.StatusProgrammer.Enabled)
    End Sub

    <Fact>
    Public Sub SearchButtonSearchesTheChosenProgrammerAgain()
        Dim Form As Main = MainWindow()
        Choose(Form.menuSettingsHVP, "HV000001")
        ' The serial is changed after HVP was found, so the repeated search sees an FT device: the
        ' list shows its serial and the programmer stays disabled.
        Environment.SetEnvironmentVariable("FTD2XX_STUB_SERIAL", "FT000001")
        ShowHardware(Form, Form.TabFTDI)
        WithDialogs(Sub() Form.btnSearch.PerformClick())
        Assert.Equal("0: USB <-> Serial; FT000001", Form.ListBoxFTDI.Items(0))
        Assert.False(Form.StatusProgrammer.Enabled)
    End Sub

    <Fact>
    Public Sub VersionOpensTheChosenPort()
        Dim Form As Main = MainWindow()
        Choose(Form.menuSettingsWriter509, "FT000001")
        Form.cbComN.Text = "COM1"
        Form.詳細情報.Clear()
        ShowHardware(Form, Form.TabWriter509)
        WithDialogs(Sub() Form.btnVersion.PerformClick())
        Assert.Contains("COM1 を開けません！", Form.詳細情報.Text)
    End Sub

    <Fact>
    Public Sub HardwareSettingPresetChangesTheMap()
        Dim Form As Main = MainWindow()
        Choose(Form.menuSettingsPICPgm, "FT000001")
        ' Picking picburn and then pressing Cancel must leave the map as it was; the next
        ' assertion checks three values that match the LVP-245 map.
        WithDialogs(Sub() Form.menuSettingsHardware.PerformClick(),
                    Function(Dialog)
                        Dim Setting As HardwareSetting = CType(Dialog, HardwareSetting)
                        Setting.ComboBoxWriter.SelectedItem = "picburn"
                        Setting.Cancel_Button.PerformClick()
                        Return True
                    End Function)
        Assert.Equal(New Byte() {16, 2, 4}, {Writer._Data_Hi, Writer._Data_Out_Lo, Writer._Clock_Lo})
        ' Its Load picks LVP-245 for LVP; picburn then has D0 data to the chip, D1 data from it and
        ' D2 clock not inverted, D3 Vdd and D4 Vpp inverted, and no PGM.
        WithDialogs(Sub() Form.menuSettingsHardware.PerformClick(),
                    Function(Dialog)
                        Dim Setting As HardwareSetting = CType(Dialog, HardwareSetting)
                        Assert.Equal("LVP-245", Setting.ComboBoxWriter.SelectedItem)
                        Setting.ComboBoxWriter.SelectedItem = "picburn"
                        Setting.OK_Button.PerformClick()
                        Return True
                    End Function)
        Assert.Equal(New Byte() {1, 2, 0, 4, 0, 8, 0, 16, 0},
                     {Writer._Data_Hi, Writer._Data_Out_Hi, Writer._Data_Out_Lo, Writer._Clock_Hi, Writer._Clock_Lo, Writer._Vdd_Off, Writer._Vpp_On, Writer._Vpp_Off, Writer._PGM_Lo})
    End Sub

    <Fact>
    Public Sub BitBangTableShowsEditsAndKeepsTheMap()
        Dim Form As Main = MainWindow()
        Choose(Form.menuSettingsPICPgm, "FT000001")
        ShowHardware(Form, Form.TabBitBang)
        Form.ButtonBitBangEdit.PerformClick()
        ' The combo boxes are taken in the group box's control order, so the indexes 2 and 7 used
        ' below rest on that order.
        Dim Signals As List(Of ComboBox) = Form.BitBangGroupBox.Controls.OfType(Of ComboBox)().ToList()
        Dim ClockInv As CheckBox = CType(Form.TableLayoutPanel5.GetControlFromPosition(1, 2), CheckBox)
        Assert.Equal("Hi → _Clock_Hi", Signals(2).SelectedItem)
        Assert.True(ClockInv.Checked)
        ClockInv.Checked = False
        Signals(7).SelectedItem = "Hi → _MCLR_Hi"
        Form.ButtonBitBangOK.PerformClick()
        Assert.False(Form.BitBangGroupBox.Enabled)
        ' The folder path is taken before Exit writes settings there. The reopened window reads
        ' them back, and deleting the folder keeps later tests from starting with this edited map.
        Dim Folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Settings")
        Form.menuFileExit.PerformClick()
        WithDialogs(Sub() Form = MainWindow())
        IO.Directory.Delete(Folder, True)
        ' The clock is no longer inverted (Hi 4 and Lo 0, where LVP-245 had 0 and 4) and _MCLR_Hi
        ' is 128, so both edits survived exit and reload.
        Assert.Equal(New Byte() {4, 0, 128, 0, 8}, {Writer._Clock_Hi, Writer._Clock_Lo, Writer._MCLR_Hi, Writer._MCLR_Lo, Writer._PGM_Lo})
        Assert.Equal(&HFD, Writer.PinMode)
    End Sub

    <Fact>
    Public Sub LineTestsDriveTheSerialLines()
        Dim Form As Main = MainWindow()
        Choose(Form.menuSettingsJDM, "FT000001")
        Form.cbComN.Text = "COM1"
        ' Each box is toggled from whatever state it has, and each toggle with the JDM programmer
        ' must try to open COM1.
        For Each Box As CheckBox In {Form.CheckBoxVppTest, Form.CheckBoxClockTest, Form.CheckBoxDataTest, Form.CheckBoxMCLR}
            Form.詳細情報.Clear()
            Box.Checked = Not Box.Checked
            Assert.Contains("COM1 を開けません！", Form.詳細情報.Text)
        Next
    End Sub

    <Fact>
    Public Sub LineTestsWithABitBangProgrammerLeaveItToTheNextSearch()
        Dim Form As Main = MainWindow()
        Choose(Form.menuSettingsHVP, "HV000001")
        Form.CheckBoxVppTest.Checked = Not Form.CheckBoxVppTest.Checked
        Form.CheckBoxMCLR.Checked = True
        Assert.True(Form.CheckBoxMCLR.Checked And Writer.ポートオープン)
        Form.詳細情報.Clear()
        ' The second search runs while the line test still holds the port open, and it must still
        ' connect; the info text is the failure message.
        Choose(Form.menuSettingsHVP, "HV000001")
        Assert.True(Form.StatusProgrammer.Enabled, Form.詳細情報.Text)
        Form.CheckBoxMCLR.Checked = False
    End Sub

    <Fact>
    Public Sub AnEnteredExtendedSettingsPasswordIsRefused()
        Dim Form As Main = MainWindow()
        Form.menuSettingsExtendPwd.Text = "secret"
        Dim Box As TextBox = Form.menuSettingsExtendPwd.TextBox
        ' OnKeyPress is protected, so it is reached through reflection on Control and called with
        ' an Enter key press, the way pressing Enter in the box would deliver it.
        Dim Shown As List(Of String) = WithDialogs(Sub() GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Box, {New KeyPressEventArgs(ChrW(Keys.Enter))}))
        Assert.Equal({"一致しません！"}, Shown)
        Assert.Equal("", Form.menuSettingsExtendPwd.Text)
    End Sub

End Class
