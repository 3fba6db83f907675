Option Strict Off
Option Explicit On
Imports System.Xml
Imports System.Globalization
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "起動と終了"
    ''' <summary>
    ''' Startup order matters: the working directory is set before any relative path is used, and
    ''' the history arrays are sized before 設定読み込み fills them. Options are read before settings, and
    ''' the three save flags are copied only afterwards, because 設定読み込み checks the Save menu items
    ''' for each kind of entry it finds.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        カレントディレクトリ = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\"
        ' カレントディレクトリ always ends in one backslash, so the later ".\Settings" and ".\devices" paths
        ' resolve under the program's folder whatever directory the program was started from.
        My.Computer.FileSystem.CurrentDirectory = カレントディレクトリ
        ' デバイス一覧 picks a family's list by the combo's position in デバイスメニュー, so the two arrays must
        ' keep the same order.
        For Each Family As ToolStripComboBox In デバイスメニュー()
            Family.Items.AddRange(デバイス一覧(Family))
        Next
        ' ToolTipCfg must exist before コンフィグ配置 sets choice tooltips on the configuration combos.
        ToolTipCW = New ToolTip
        ToolTipCfg = New ToolTip
        ComboBoxDevice.SelectedIndex = 0
        TabDevice.SelectedTab = TabCode
        Writer.ポート検索()
        通信設定を規定値に戻す()
        ' Five rows of name and detail each; 設定読み込み writes rows 0 to 4 and 履歴追加 shifts within
        ' them, so the bounds must stay 4 and 1.
        ReDim デバイス履歴(4, 1), ファイル履歴(4, 1)
        オプション読み込み()
        設定読み込み()
        オプションを保存する = menuSettingsSaveOption.Checked
        使用デバイス名を保存する = menuSettingsSaveLastDev.Checked
        使用ファイル名を保存する = menuSettingsSaveLastFile.Checked
        ' Mono measures the menu texts wider than Windows, so the last top-level item (ヘルプ) falls
        ' off the window's fixed-width bar; a smaller font on each top-level item brings all eight back.
        For Each Item As ToolStripItem In MenuStrip.Items
            Item.Font = New Font(Item.Font.FontFamily, 7.5!)
        Next
    End Sub

    ''' <summary>Saves what the Settings › Save menu selects, then closes the program.</summary>
    Private Sub menuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileExit.Click
        ' Options are saved only when their Save item is checked; 設定保存 always runs and checks each
        ' of its own items itself.
        If オプションを保存する Then SaveOptions()
        設定保存()
        Close()
    End Sub

    ''' <summary>
    ''' Closes without writing any settings or options.
    ''' </summary>
    Private Sub menuFileQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileQuit.Click
        Close()
    End Sub

    ''' <summary>Sets each option check box from Settings\Option.xml, as SaveOptions wrote it.</summary>
    Private Sub オプション読み込み()
        ' A missing file leaves every option at the designer's default.
        Dim Filename As String = カレントディレクトリ + ".\Settings\Option.xml"
        If Not IO.File.Exists(Filename) Then Exit Sub
        Dim Doc As New XmlDocument
        Doc.Load(Filename)
        For Each Element As XmlElement In Doc.DocumentElement.ChildNodes.OfType(Of XmlElement)()
            ' _Name is Option24Name, any other Name is OptionName.
            Dim Name As String = If(Element.Name.StartsWith("_"), "Option24" & Element.Name.Substring(1), "Option" & Element.Name)
            ' The search covers nested containers and takes the first match; a name with no
            ' CheckBox or RadioButton behind it is skipped silently.
            Dim Found() As Control = Controls.Find(Name, True)
            If Found.Length > 0 AndAlso TypeOf Found(0) Is CheckBox Then
                ' CBool accepts "True"/"False" or a number; any other text throws, and this method
                ' has no Catch.
                CType(Found(0), CheckBox).Checked = CBool(Element.InnerText)
            ElseIf Found.Length > 0 AndAlso TypeOf Found(0) Is RadioButton Then
                CType(Found(0), RadioButton).Checked = CBool(Element.InnerText)
            End If
        Next
        CommandPIC.EraseBeforeW = OptionEraseBeforeWrite.Checked    ' its handler answers clicks only
    End Sub

    ''' <summary>
    ''' Writes the device and file histories, the programmer (with a bit-bang programmer's pin map)
    ''' and the language to Settings\Setting.xml, each only when its Save menu item is checked.
    ''' </summary>
    Private Sub 設定保存()
        ' The file is rewritten whole on each save, so any entry whose Save item is unchecked is
        ' lost from it.
        Dim settings As New XmlWriterSettings With {.Indent = True, .Encoding = System.Text.Encoding.UTF8}
        Try
            ' Creating an existing directory is not an error, so this runs on every save.
            My.Computer.FileSystem.CreateDirectory(カレントディレクトリ + ".\Settings")
            ' Using closes the writer, which ends the document, even when a write throws and the
            ' Catch below runs.
            Using writer As XmlWriter = XmlWriter.Create(カレントディレクトリ + ".\Settings\Setting.xml", settings)
                ' 設定読み込み walks the children of whatever root it finds, so only the child element
                ' names matter.
                writer.WriteStartElement("PIC")
                If menuSettingsSaveProgrammer.Checked Then
                    For Each Item As ToolStripMenuItem In プログラマメニュー()
                        If Item.Checked Then writer.WriteElementString("Programmer", Item.Name)
                    Next
                    ' Only programmer types from LVP upward carry a pin map; ピンマップ設定 reads it back
                    ' from the Pins element.
                    If ProgType >= LVP Then writer.WriteElementString("Pins", ピンマップ())
                End If
                ' No Language element is written while none was chosen, so the next start stays on
                ' the Japanese default that UpdateMsg falls back to.
                If menuSettingsSaveLanguage.Checked AndAlso システムの言語 <> "" Then writer.WriteElementString("Language", システムの言語)
                For i As Integer = 0 To 4
                    ' Each entry is "name,detail"; 設定読み込み splits at the last comma, so a path with
                    ' commas survives, e.g. "C:\a,b\x.hex,PIC16F84A" gives "C:\a,b\x.hex" and
                    ' "PIC16F84A".
                    If 使用デバイス名を保存する AndAlso デバイス履歴(i, 0) IsNot Nothing Then writer.WriteElementString("Device", デバイス履歴(i, 0) & "," & デバイス履歴(i, 1))
                    If 使用ファイル名を保存する AndAlso ファイル履歴(i, 0) IsNot Nothing Then writer.WriteElementString("File", ファイル履歴(i, 0) & "," & ファイル履歴(i, 1))
                Next
                writer.WriteEndElement()
            End Using
        Catch ex As Exception
            ' A failed save is only reported; the program still closes.
            Info = "設定の保存に失敗しました！" & vbCrLf & ex.Message
            UpdateInfo()
            UpdateMsg("N")
        End Try
    End Sub

    Private Sub 設定読み込み()
        Dim Filename As String = カレントディレクトリ + ".\Settings\Setting.xml"
        If Not IO.File.Exists(Filename) Then Exit Sub
        Dim Doc As New XmlDocument
        Doc.Load(Filename)
        ' Devices and Files count filled history rows; a sixth or later entry is ignored but still
        ' checks its Save item.
        Dim Devices As Integer = 0, Files As Integer = 0
        For Each Element As XmlElement In Doc.DocumentElement.ChildNodes.OfType(Of XmlElement)()
            ' A path may hold commas: the device or menu name follows the last one.
            Dim Comma As Integer = Element.InnerText.LastIndexOf(","c)
            Dim Value() As String = If(Comma < 0, {Element.InnerText}, {Element.InnerText.Substring(0, Comma), Element.InnerText.Substring(Comma + 1)})
            Select Case Element.Name
                Case "Device"
                    ' The colon-joined statements all sit under the If, so the row index and count
                    ' move together.
                    If Devices < 5 Then デバイス履歴(Devices, 0) = Value(0) : デバイス履歴(Devices, 1) = Value(1) : Devices += 1
                    ' An entry in the file means its kind was being saved, so the matching Save
                    ' item is checked again.
                    menuSettingsSaveLastDev.Checked = True
                Case "File"
                    If Files < 5 Then ファイル履歴(Files, 0) = Value(0) : ファイル履歴(Files, 1) = Value(1) : Files += 1
                    menuSettingsSaveLastFile.Checked = True
                Case "Language"
                    For Each Item As ToolStripMenuItem In 言語メニュー()
                        ' PerformClick runs menuLanguage_Click, which sets システムの言語 and the UI
                        ' culture; a code with no matching Tag changes nothing.
                        If CStr(Item.Tag) = Value(0) Then Item.PerformClick()
                    Next
                    menuSettingsSaveLanguage.Checked = True
                Case "Programmer"
                    For Each Item As ToolStripMenuItem In プログラマメニュー()
                        ' Clicking the matching item runs its own handler, so the programmer is
                        ' chosen as if by the user.
                        If Item.Name = Value(0) Then Item.PerformClick()
                    Next
                    menuSettingsSaveProgrammer.Checked = True
                ' The pin map is passed as its whole text, not split at the last comma like the
                ' other entries.
                Case "Pins"
                    ピンマップ設定(Element.InnerText)
            End Select
        Next
        履歴メニュー更新()
        ' Reselects the last-used device through its family combo, which runs
        ' Family_SelectedIndexChanged and loads its configuration table.
        If Devices > 0 Then menuDeviceMruList_1.PerformClick()
    End Sub
#End Region

#Region "デバイスの選択"
    ''' <summary>
    ''' The order here is shared by デバイス一覧 and the family array in Family_SelectedIndexChanged; a
    ''' combo missing from it gives index −1 and a failed lookup there.
    ''' </summary>
    Private Function デバイスメニュー() As ToolStripComboBox()
        Return {PIC10Ffamily, PIC12Cfamily, PIC12Ffamily, PIC16Ffamily, PIC18Ffamily, PIC18FJfamily, PIC18FKfamily, PIC24FJfamily, PIC24FKfamily, PIC24Hfamily, dsPIC30Ffamily, dsPIC33Ffamily}
    End Function

    Private Function デバイス一覧(ByVal FamilyMenu As ToolStripComboBox) As String()
        Return {Device.Group10F, Device.Group12C, Device.Group12F, Device.Group16F, Device.Group18F, Device.Group18FJ, Device.Group18FK, Device.Group24FJ, Device.Group24FK, Device.Group24H, Device.GroupdsPIC30F, Device.GroupdsPIC33F}(Array.IndexOf(デバイスメニュー(), FamilyMenu))
    End Function

    ''' <summary>
    ''' A device chosen in a family menu becomes the selected device. Entries marked ■ are not
    ''' supported and are ignored.
    ''' </summary>
    Private Sub Family_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PIC10Ffamily.SelectedIndexChanged, PIC12Cfamily.SelectedIndexChanged, PIC12Ffamily.SelectedIndexChanged, PIC16Ffamily.SelectedIndexChanged, PIC18Ffamily.SelectedIndexChanged, PIC18FJfamily.SelectedIndexChanged, PIC18FKfamily.SelectedIndexChanged, PIC24FJfamily.SelectedIndexChanged, PIC24FKfamily.SelectedIndexChanged, PIC24Hfamily.SelectedIndexChanged, dsPIC30Ffamily.SelectedIndexChanged, dsPIC33Ffamily.SelectedIndexChanged
        Dim FamilyMenu As ToolStripComboBox = CType(sender, ToolStripComboBox)
        ' Clearing the other combos below raises this event again with index −1; this test returns
        ' at once for those, and for unsupported ■ entries.
        If FamilyMenu.SelectedIndex < 0 OrElse CStr(FamilyMenu.SelectedItem).StartsWith("■") Then Exit Sub
        Device.DevName = CStr(FamilyMenu.SelectedItem)
        ' Same position lookup as デバイス一覧, so the family matches the combo the device came from.
        Device.Family = {Device.PIC10F, Device.PIC12C, Device.PIC12F, Device.PIC16F, Device.PIC18F, Device.PIC18FJ, Device.PIC18FK, Device.PIC24FJ, Device.PIC24FK, Device.PIC24H, Device.dsPIC30F, Device.dsPIC33F}(Array.IndexOf(デバイスメニュー(), FamilyMenu))
        デバイス情報再取得()
        For Each Other As ToolStripComboBox In デバイスメニュー()
            ' Only one combo shows a selection at a time; the others show the prompt text.
            If Other IsNot FamilyMenu Then Other.SelectedIndex = -1 : Other.Text = "選択してください"
        Next
        ' Core 16 counts bytes, so CodeMem 7FFFh gives 4000h words; core 24 gives (CodeMem+2)\2;
        ' other cores count words, so CodeMem 3FFh gives 1024.
        Device.DeviceInfoTxt = Device.DevName & vbCrLf & "Core: " & Device.Core & "bit" & vbCrLf & _
            "Program: " & If(Device.Core = 16, (Device.CodeMem + 1) \ 2, If(Device.Core = 24, (Device.CodeMem + 2) \ 2, Device.CodeMem + 1)) & " words" & vbCrLf & _
            "EEPROM: " & If(Device.DataMem > 0, Device.DataMem + 1, 0) & " bytes" & vbCrLf & "DeviceID: " & Dec2Hex(Device.DeviceID, If(Device.Core = 24, 8, 4)) & "h"
        StatusDevName.Text = Device.DevName
        StatusProgSize.Text = CStr(Device.CodeMem + 1)
        ' DataMem 0 means no EEPROM; otherwise it is the last address, hence the +1.
        StatusEEData.Text = CStr(If(Device.DataMem > 0, Device.DataMem + 1, 0))
        ' Placeholders until デバイスＩＤ表示更新 shows an ID read from a chip.
        StatusDevID.Text = "DeviceID"
        StatusDevIDrev.Text = "Rev"
        ' The I2C block and slave-address panel is used only by core 8 devices (see
        ' GetSlaveAddress).
        PanelI2C.Visible = (Device.Core = 8)
        バッファ消去()
        校正値表示更新()
        コンフィグ定義ファイル初期設定()
        ' The 16- and 24-bit configuration views draw the checksum themselves; other cores need it
        ' computed here.
        Select Case Device.Core
            Case 16 : コンフィグ表示１６ビット()
            Case 24 : コンフィグ表示２４ビット()
            Case Else : チェックサム表示()
        End Select
        デバイス履歴追加(Device.DevName, FamilyMenu.Name)
        Info = Device.DevName & " を選択しました。"
        UpdateInfo()
        UpdateMsg("I")
    End Sub

    ''' <summary>
    ''' Fills the program buffer with the core's blank word (FFFh, 3FFFh, FFh or FFFFFFh) and the
    ''' EEPROM buffer with FFh, then redraws the grids.
    ''' </summary>
    Public Sub バッファ消去()
        ' Code holds each word low byte first, so a 14-bit blank word is bytes FFh, 3Fh (3FFFh)
        ' and a 12-bit one FFh, 0Fh (FFFh).
        For i As Integer = 0 To FileOpenSave.Code.Length - 1
            Select Case Device.Core
                Case 12 : FileOpenSave.Code(i) = If(i Mod 2 = 0, &HFF, &HF)
                Case 14 : FileOpenSave.Code(i) = If(i Mod 2 = 0, &HFF, &H3F)
                ' A 24-bit word takes four bytes; the fourth is always 0, giving FFFFFFh.
                Case 24 : FileOpenSave.Code(i) = If(i Mod 4 = 3, 0, &HFF)
                Case Else : FileOpenSave.Code(i) = &HFF
            End Select
        Next
        For i As Integer = 0 To FileOpenSave.EEData.Length - 1
            FileOpenSave.EEData(i) = &HFF
        Next
        コードメモリ表示更新()
        データメモリ表示更新()
    End Sub

    ''' <summary>
    ''' Reads devices\&lt;CfgFileName&gt;.csv into コンフィグワード, one row of ten columns per
    ''' line, and clears the configuration tab and the running totals for the new table. A missing
    ''' file or a row with fewer than ten columns throws.
    ''' </summary>
    Private Sub コンフィグ定義ファイル読み込み()
        ' The old combos go with the panels, and コンフィグ配列 back at 0 makes コンフィグ配置 lay the first row
        ' at the top again.
        PanelAD.Controls.Clear() : PanelBN.Controls.Clear() : PanelCB.Controls.Clear()
        コンフィグ配列 = 0
        コンフィグ行数 = 0
        Device.tmpConfig1 = 0 : Device.tmpConfig2 = 0 : Device.tmpConfig3 = 0
        Array.Clear(Device.TmpL, 0, Device.TmpL.Length)
        Array.Clear(Device.TmpH, 0, Device.TmpH.Length)
        ' A missing definition file throws FileNotFoundException out of this method.
        Dim Lines() As String = IO.File.ReadAllLines(カレントディレクトリ & ".\devices\" & Device.CfgFileName & ".csv", System.Text.Encoding.UTF8)
        Dim Rows As New List(Of String())
        For Each Line As String In Lines
            If Line.Trim() = "" Then Continue For
            ' A plain split, so a comma inside a field shifts the following columns; columns past
            ' the tenth are ignored.
            Dim Columns() As String = Line.Split(","c)
            If Columns.Length < 10 Then Throw New FormatException(Line)
            Rows.Add(Columns)
        Next
        ReDim コンフィグワード(Rows.Count - 1, 9)
        For i As Integer = 0 To Rows.Count - 1
            For j As Integer = 0 To 9
                コンフィグワード(i, j) = Rows(i)(j).Trim()
            Next
        Next
        コンフィグ行数 = Rows.Count
    End Sub
#End Region

#Region "デバイス履歴"
    ''' <summary>
    ''' The detail kept is the family combo's Name, which menuDeviceMruList_Click uses to find the
    ''' combo again.
    ''' </summary>
    Private Sub デバイス履歴追加(ByVal Name As String, ByVal FamilyMenu As String)
        履歴追加(デバイス履歴, Name, FamilyMenu)
    End Sub

    ''' <summary>Puts Name first in History (five rows of name and detail), dropping an older copy.</summary>
    Private Sub 履歴追加(ByVal History(,) As Object, ByVal Name As String, ByVal Detail As String)
        ' Last starts at the bottom row, so a new name drops row 4; a name already present has its
        ' own row overwritten instead.
        Dim Last As Integer = 4
        For i As Integer = 0 To 4
            If CStr(History(i, 0)) = Name Then Last = i : Exit For
        Next
        ' Copying from the bottom up moves each row before it is overwritten; e.g. A,B,C plus C
        ' gives C,A,B, and plus D gives D,A,B,C.
        For i As Integer = Last To 1 Step -1
            History(i, 0) = History(i - 1, 0) : History(i, 1) = History(i - 1, 1)
        Next
        History(0, 0) = Name : History(0, 1) = Detail
        履歴メニュー更新()
    End Sub

    Private Sub 履歴メニュー更新()
        Dim DeviceItems() As ToolStripMenuItem = {menuDeviceMruList_1, menuDeviceMruList_2, menuDeviceMruList_3, menuDeviceMruList_4, menuDeviceMruList_5}
        Dim FileItems() As ToolStripMenuItem = {menuFileMruList_1, menuFileMruList_2, menuFileMruList_3, menuFileMruList_4, menuFileMruList_5}
        For i As Integer = 0 To 4
            ' Empty rows stay Nothing, which hides their items.
            DeviceItems(i).Visible = デバイス履歴(i, 0) IsNot Nothing
            DeviceItems(i).Text = (i + 1) & " " & CStr(デバイス履歴(i, 0))
            FileItems(i).Visible = ファイル履歴(i, 0) IsNot Nothing
            FileItems(i).Text = (i + 1) & " " & CStr(ファイル履歴(i, 0))
        Next
    End Sub

    Private Sub menuDeviceMruList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuDeviceMruList_1.Click, menuDeviceMruList_2.Click, menuDeviceMruList_3.Click, menuDeviceMruList_4.Click, menuDeviceMruList_5.Click
        ' The item's number comes from its name, e.g. "menuDeviceMruList_3" gives row 2.
        Dim i As Integer = CInt(Val(CType(sender, ToolStripMenuItem).Name.Substring("menuDeviceMruList_".Length))) - 1
        ' The choice reorders the history, so the entry is read first.
        Dim Name As String = CStr(デバイス履歴(i, 0)), Menu As String = CStr(デバイス履歴(i, 1))
        For Each FamilyMenu As ToolStripComboBox In デバイスメニュー()
            ' Setting the combo's item runs Family_SelectedIndexChanged, which moves this entry to
            ' the top.
            If FamilyMenu.Name = Menu Then FamilyMenu.SelectedItem = Name
        Next
    End Sub

    Private Sub menuDeviceMruListClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuDeviceMruListClear.Click
        ' A fresh array empties all five rows; the next save writes no Device entries.
        ReDim デバイス履歴(4, 1)
        履歴メニュー更新()
    End Sub
#End Region

#Region "デバイス情報"
    Private Sub menuShowDeviceInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuShowDeviceInfo.Click
        Info = Device.DeviceInfoTxt
        UpdateInfo()
    End Sub

    Private Sub menuShowDevicePopupInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuShowDevicePopupInfo.Click
        MsgBox(Device.DeviceInfoTxt, MsgBoxStyle.Information)
    End Sub
#End Region

#Region "設定の保存と言語"
    Private Sub menuSettingsSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSettingsSaveOption.Click, menuSettingsSaveProgrammer.Click, menuSettingsSaveLastDev.Click, menuSettingsSaveLastFile.Click, menuSettingsSaveLanguage.Click
        Dim Item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' Each click flips the item here; the three flags are then refreshed, while the programmer
        ' and language items are read directly when saving.
        Item.Checked = Not Item.Checked
        オプションを保存する = menuSettingsSaveOption.Checked
        使用デバイス名を保存する = menuSettingsSaveLastDev.Checked
        使用ファイル名を保存する = menuSettingsSaveLastFile.Checked
    End Sub

    Private Function プログラマメニュー() As ToolStripMenuItem()
        Return {menuSettingsWriter509, menuSettingsAkibased, menuSettingsJDM, menuSettingsRCD, menuSettingsHVP, menuSettingspicburn, menuSettingsHVPuser, menuSettingsLVP, menuSettingsPICPgm, menuSettingsLVPuser}
    End Function

    Private Function 言語メニュー() As ToolStripMenuItem()
        ' Tags are set on each call, so callers need no setup; the codes and their order match the
        ' heading list UpdateMsg looks them up in.
        menuJapanese.Tag = "ja-JP" : menuEnglish.Tag = "en-US" : menuSpanish.Tag = "es-ES" : menuChinese.Tag = "zh-CN" : menuUkrainian.Tag = "uk-UA"
        Return {menuJapanese, menuEnglish, menuSpanish, menuChinese, menuUkrainian}
    End Function

    ''' <summary>Keeps the chosen language in システムの言語 and makes it the UI culture.</summary>
    Private Sub menuLanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuJapanese.Click, menuEnglish.Click, menuSpanish.Click, menuChinese.Click, menuUkrainian.Click
        For Each Item As ToolStripMenuItem In 言語メニュー()
            ' Only the clicked item stays checked.
            Item.Checked = Item Is sender
        Next
        システムの言語 = CStr(CType(sender, ToolStripMenuItem).Tag)
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(システムの言語)
    End Sub
#End Region

#Region "詳細情報"
    Private Sub menuInfoCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuInfoCopy.Click
        ' Copies the selection, or all text when none is selected; an empty box is skipped because
        ' the clipboard rejects empty text.
        If 詳細情報.TextLength > 0 Then Clipboard.SetText(If(詳細情報.SelectionLength > 0, 詳細情報.SelectedText, 詳細情報.Text))
    End Sub

    Private Sub menuInfoSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuInfoSelectAll.Click
        詳細情報.Select(0, 詳細情報.TextLength)
    End Sub

    Private Sub menuInfoSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuInfoSave.Click
        SaveFileDialog.Filter = "テキストファイル(*.txt)|*.txt"
        ' Cancelling writes nothing.
        If SaveFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' An existing file of that name is overwritten.
        IO.File.WriteAllText(SaveFileDialog.FileName, 詳細情報.Text)
    End Sub

    ''' <summary>
    ''' The Clear button shares this handler.
    ''' </summary>
    Private Sub menuInfoClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuInfoClear.Click, btnClear.Click
        詳細情報.Clear()
    End Sub

    Private Sub menuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuAbout.Click
        MsgBox(My.Application.Info.ProductName & vbCrLf & "Version " & My.Application.Info.Version.ToString, MsgBoxStyle.Information, menuAbout.Text)
    End Sub
#End Region

End Class
End Namespace
