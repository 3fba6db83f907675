Option Strict Off
Option Explicit On
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "プログラマの選択"
    ''' <summary>
    ''' Makes the chosen item the programmer: ProgType (the menu follows HardwareSetting's numbering
    ''' 1 NA, 2 NA, 3 JDM, 4 RCD, 5 ICSP, whose bits are the ProgType values, so Aki-based is the
    ''' free type 2), HW_Name, the pin map of a bit-bang programmer, the chosen device's line
    ''' patterns for it, then that programmer's search.
    ''' </summary>
    Private Sub menuSettingsProgrammer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSettingsWriter509.Click, menuSettingsAkibased.Click, menuSettingsJDM.Click, menuSettingsRCD.Click, menuSettingsHVP.Click, menuSettingspicburn.Click, menuSettingsHVPuser.Click, menuSettingsLVP.Click, menuSettingsPICPgm.Click, menuSettingsLVPuser.Click
        For Each Item As ToolStripMenuItem In プログラマメニュー()
            Item.Checked = Item Is sender
        Next
        Dim Chosen As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ProgType = CByte({1, 2, 4, 8, 32, 32, 32, 16, 16, 16}(Array.IndexOf(プログラマメニュー(), Chosen)))
        HW_Name = System.Text.RegularExpressions.Regex.Replace(Chosen.Text, " ?\(&.\)", "")
        ComboBoxBitBangWriter.SelectedItem = Chosen.Text
        If ProgType = HVP Then FT_HVP_SignalDef()
        If Chosen Is menuSettingspicburn Then プリセットピン定義("picburn")
        If ProgType = LVP Then プリセットピン定義("LVP-245")
        デバイス情報再取得()
        プログラマを検索()
    End Sub

    ''' <summary>
    ''' Runs the search of the checked programmer (a serial one on the ports listed again) and shows
    ''' in the status bar whether it was found. The FTDI searches fill ListBoxFTDI; every search
    ''' writes its result to 詳細情報.
    ''' </summary>
    Private Sub プログラマを検索()
        ' A line test leaves its port (serial or FTDI) open; the searches open the programmer themselves.
        If ポートオープン Then 切断() : FT_Device_Close()
        発見 = False
        Select Case True
            Case menuSettingsWriter509.Checked : ポート検索() : Writer509を検索()
            Case menuSettingsAkibased.Checked
            Case menuSettingsJDM.Checked, menuSettingsRCD.Checked : ポート検索() : ＪＤＭを検索()
            Case menuSettingsHVP.Checked : SearchHVP()
            Case menuSettingspicburn.Checked, menuSettingsHVPuser.Checked : Search_picburn()
            Case menuSettingsLVP.Checked : SearchLVP()
            Case menuSettingsPICPgm.Checked, menuSettingsLVPuser.Checked : SearchLVP_User()
            Case Else : 接続(0) : Exit Sub
        End Select
        If Not 発見 Then Info = HW_Name & " が見つかりません！" : UpdateInfo() : UpdateMsg("I")
        StatusProgrammer.Text = HW_Name
        StatusProgrammer.Enabled = 発見
    End Sub

    ''' <summary>Tries the searches that recognise their programmer in turn and keeps the first one found.</summary>
    Private Sub MenuSettingsAutoDetect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSettingsAutoDetect.Click
        For Each Item As ToolStripMenuItem In {menuSettingsWriter509, menuSettingsJDM, menuSettingsHVP, menuSettingsLVP}
            Item.PerformClick()
            If 発見 Then Exit For
        Next
    End Sub

    ''' <summary>再検索 (serial ports) and 検索 (FTDI) search for the chosen programmer again.</summary>
    Private Sub btnConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConnect.Click, btnSearch.Click
        プログラマを検索()
    End Sub

    ''' <summary>The port chosen or typed becomes the port to connect to.</summary>
    Private Sub cbComN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbComN.TextChanged, ComPortListBox.SelectedIndexChanged
        接続ポート名 = CType(sender, Control).Text
    End Sub

    ''' <summary>Reads the firmware version of the Writer509 on 接続ポート名 and whether it supports PIC18F.</summary>
    Private Sub btnVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVersion.Click
        If Not 接続(38400) Then Exit Sub
        W509Version()
        LabelSupport.Text = If(PIC18Fサポート確認(), "PIC18F対応", "PIC18F未対応")
        切断()
    End Sub

    ''' <summary>
    ''' Runs the chosen device's Get…Info again, so that ProgMode and All_Off follow the pin map of
    ''' a programmer chosen after the device.
    ''' </summary>
    Private Sub デバイス情報再取得()
        Select Case Device.Family
            Case Device.PIC10F : Device.Get10FInfo()
            Case Device.PIC12C : Device.Get12CInfo()
            Case Device.PIC12F : Device.Get12FInfo()
            Case Device.PIC16F : Device.Get16FInfo()
            Case Device.PIC18F : Device.Get18FInfo()
            Case Device.PIC18FJ : Device.Get18FJInfo()
            Case Device.PIC18FK : Device.Get18FKInfo()
            Case Device.PIC24FJ : Device.Get24FJInfo()
            Case Device.PIC24FK : Device.Get24FKInfo()
            Case Device.PIC24H : Device.Get24HInfo()
            Case Device.dsPIC30F : Device.Get30FInfo()
            Case Device.dsPIC33F : Device.Get33FInfo()
        End Select
    End Sub
#End Region

#Region "ピン定義"
    ''' <summary>
    ''' The map as HardwareSetting's Preset sets it (LVP-245, the preset its Load picks for every LVP
    ''' programmer, or picburn); the line read from the chip is the only input.
    ''' </summary>
    Private Sub プリセットピン定義(ByVal Preset As String)
        Using Dialog As New HardwareSetting
            Dialog.ComboBoxWriter.SelectedItem = Preset
        End Using
        PinMode = Not (_Data_Out_Hi Or _Data_Out_Lo)
    End Sub

    ''' <summary>The map set in the hardware setting dialog becomes the bit-bang map; Cancel keeps the one before.</summary>
    Private Sub menuSettingsHardware_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSettingsHardware.Click
        Dim Before As String = ピンマップ()
        Using Dialog As New HardwareSetting
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then ピンマップ設定(Before) : Exit Sub
        End Using
        PinMode = Not (_Data_Out_Hi Or _Data_Out_Lo)
        デバイス情報再取得()
    End Sub

    ''' <summary>The Writer field PIC_Signal(Index) names ("Hi → _Clock_Hi": _Clock_Hi); Nothing for the undefined entries.</summary>
    Private Function ピン信号(ByVal Index As Integer) As System.Reflection.FieldInfo
        Return GetType(Writer).GetField(PIC_Signal(Index).Split(" "c).Last())
    End Function

    ''' <summary>The bit-bang map: the value of each line field that PIC_Signal names, then PinMode, between spaces.</summary>
    Private Function ピンマップ() As String
        Dim Map As String = ""
        For i As Integer = 2 To PIC_Signal.Length - 1
            Map &= CByte(ピン信号(i).GetValue(Nothing)) & " "
        Next
        Return Map & PinMode
    End Function

    ''' <summary>Makes Map, as ピンマップ gave it, the bit-bang map.</summary>
    Private Sub ピンマップ設定(ByVal Map As String)
        Dim Values() As String = Map.Split(" "c)
        For i As Integer = 2 To PIC_Signal.Length - 1
            ピン信号(i).SetValue(Nothing, CByte(Values(i - 2)))
        Next
        PinMode = CByte(Values(Values.Length - 1))
        デバイス情報再取得()
    End Sub

    ''' <summary>
    ''' The device chosen in the FTDI list (the searches list every FTDI device and refuse several)
    ''' is the one the bit-bang programmer opens, as a single device found is.
    ''' </summary>
    Private Sub ListBoxFTDI_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxFTDI.SelectedIndexChanged
        If ListBoxFTDI.SelectedIndex < 0 Then Exit Sub
        MyDeviceDescription = DSC(ListBoxFTDI.SelectedIndex, 0)
        MySerialNumber = DSC(ListBoxFTDI.SelectedIndex, 1)
        StatusProgrammer.Enabled = True
    End Sub
#End Region

#Region "ビットバンモードのピン表"
    ''' <summary>
    ''' Chooses the writer of ComboBoxBitBangWriter as the programmer unless it is already, then
    ''' shows its pin map in the table and lets it be edited.
    ''' </summary>
    Private Sub ButtonBitBangEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBitBangEdit.Click
        For Each Item As ToolStripMenuItem In プログラマメニュー()
            If Item.Text = CStr(ComboBoxBitBangWriter.SelectedItem) AndAlso Not Item.Checked Then Item.PerformClick()
        Next
        ビットバン表作成()
        ビットバン表示()
        BitBangGroupBox.Enabled = True
    End Sub

    Private Sub ButtonBitBangCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBitBangCancel.Click
        ビットバン表示()
        BitBangGroupBox.Enabled = False
    End Sub

    ''' <summary>
    ''' Keeps the table as the bit-bang map: each bit goes to the field its row names, to the
    ''' other field of the pair when Inv is ticked, and is an output when O is chosen.
    ''' </summary>
    Private Sub ButtonBitBangOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBitBangOK.Click
        ピン定義消去()
        PinMode = 0
        For Bit As Integer = 0 To 7
            Dim Signal As System.Reflection.FieldInfo = ピン信号(DB(Bit).SelectedIndex Xor If(Inv(Bit).Checked, 1, 0))
            If Signal IsNot Nothing Then Signal.SetValue(Nothing, CByte(Signal.GetValue(Nothing)) Or CByte(1 << Bit))
            If _Out(Bit).Checked Then PinMode = PinMode Or CByte(1 << Bit)
        Next
        BitBangGroupBox.Enabled = False
        デバイス情報再取得()
    End Sub

    ''' <summary>
    ''' One row per bit D0–D7: the signal (DB, from PIC_Signal), input or output (_In, _Out in the
    ''' I/O panel), Inv and Test.
    ''' </summary>
    Private Sub ビットバン表作成()
        If DB IsNot Nothing Then Exit Sub
        ReDim DB(7), _In(7), _Out(7), Inv(7), Test(7)
        Dim Panels() As Panel = {PanelDB0, PanelDB1, PanelDB2, PanelDB3, PanelDB4, PanelDB5, PanelDB6, PanelDB7}
        Dim Labels() As Label = {LB0, LB1, LB2, LB3, LB4, LB5, LB6, LB7}
        For Bit As Integer = 0 To 7
            DB(Bit) = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(42, Labels(Bit).Top - 2), .Width = 146}
            DB(Bit).Items.AddRange(PIC_Signal)
            _In(Bit) = New RadioButton With {.Size = New Size(16, 13)}
            _Out(Bit) = New RadioButton With {.Size = New Size(16, 13), .Left = 17}
            Inv(Bit) = New CheckBox With {.Size = New Size(16, 13)}
            Test(Bit) = New CheckBox With {.Size = New Size(16, 13)}
            Panels(Bit).Controls.AddRange({_In(Bit), _Out(Bit)})
            TableLayoutPanel5.Controls.Add(Inv(Bit), 1, Bit)
            TableLayoutPanel5.Controls.Add(Test(Bit), 2, Bit)
            BitBangGroupBox.Controls.Add(DB(Bit))
            AddHandler Test(Bit).CheckedChanged, AddressOf Test_CheckedChanged
        Next
    End Sub

    ''' <summary>Shows the bit-bang map in the table; a bit in the second field of a pair shows as the first with Inv.</summary>
    Private Sub ビットバン表示()
        For Bit As Integer = 0 To 7
            Dim Index As Integer = 0
            For i As Integer = PIC_Signal.Length - 1 To 2 Step -1
                If ((CByte(ピン信号(i).GetValue(Nothing)) >> Bit) And 1) = 1 Then Index = i
            Next
            DB(Bit).SelectedIndex = Index And Not 1
            Inv(Bit).Checked = (Index And 1) = 1
            _Out(Bit).Checked = ((PinMode >> Bit) And 1) = 1
            _In(Bit).Checked = Not _Out(Bit).Checked
        Next
    End Sub

    ''' <summary>Puts the bits ticked in the Test column on the bit-bang programmer's pins.</summary>
    Private Sub Test_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not ポートオープン AndAlso Not 接続(1843200) Then Exit Sub
        Write_Data_Bits(CByte(Enumerable.Range(0, 8).Sum(Function(Bit) If(Test(Bit).Checked, 1 << Bit, 0))), 1)
    End Sub
#End Region

#Region "ラインのテスト"
    ''' <summary>JDM/RCD line tests: a ticked box drives its line high, an unticked one low.</summary>
    Private Sub CheckBoxLineTest_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxVppTest.CheckedChanged, CheckBoxClockTest.CheckedChanged, CheckBoxDataTest.CheckedChanged
        If ProgType >= LVP Then Exit Sub     ' a bit-bang programmer has no serial lines
        Select Case True
            Case sender Is CheckBoxVppTest : If CheckBoxVppTest.Checked Then Vpp_High() Else Vpp_Low()
            Case sender Is CheckBoxClockTest : If CheckBoxClockTest.Checked Then Clock_High() Else Clock_Low()
            Case sender Is CheckBoxDataTest : If CheckBoxDataTest.Checked Then Data_High() Else Data_Low()
        End Select
    End Sub

    ''' <summary>
    ''' Target Vᴅᴅ and M̅C̅L̅R̅. A bit-bang programmer gets both lines in one pin byte with the
    ''' programming lines off; on a serial one M̅C̅L̅R̅ is the Vpp line. Ticking a box opens the port
    ''' (connecting clears M̅C̅L̅R̅, so its box is ticked again, which drives the lines).
    ''' </summary>
    Private Sub CheckBoxMCLR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxMCLR.CheckedChanged, CheckBoxVDD.CheckedChanged
        Dim MCLR As Boolean = CheckBoxMCLR.Checked
        If Not ポートオープン AndAlso Not (CType(sender, CheckBox).Checked AndAlso 接続(If(ProgType < LVP, 115200, 1843200))) Then Exit Sub
        If CheckBoxMCLR.Checked <> MCLR Then CheckBoxMCLR.Checked = MCLR : Exit Sub
        If ProgType >= LVP Then
            Write_Data_Bits(_HVP_Dis + _Vpp_Off + _PGM_Lo + _Clock_Lo + _Data_Lo + If(CheckBoxVDD.Checked, _Vdd_On, _Vdd_Off) + If(CheckBoxMCLR.Checked, _MCLR_Hi, _MCLR_Lo), 1)
        ElseIf CheckBoxMCLR.Checked Then
            Vpp_High()
        Else
            Vpp_Low()
        End If
    End Sub
#End Region

    ''' <summary>No password of the extended settings is defined, so an entered one is refused.</summary>
    Private Sub menuSettingsExtendPwd_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles menuSettingsExtendPwd.KeyPress
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        menuSettingsExtendPwd.Clear()
        MsgBox("一致しません！", MsgBoxStyle.Exclamation)
    End Sub

End Class
End Namespace
