Option Strict Off
Option Explicit On
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "デバイスの操作"
    ''' <summary>
    ''' Reads the chip with the routines of the selected core (Core 8 is an I2C EEPROM) and shows
    ''' what was read: the program and EEPROM contents become the buffers, as a loaded file does.
    ''' </summary>
    Public Sub デバイスから読み取る()
        If Not デバイスＩＤ照合() Then Exit Sub
        Select Case Device.Core
            Case 8
                If Not 読み取るＩ２Ｃ() Then Exit Sub
            Case 12
                If Not 読み取る１２(False) Then Exit Sub
            Case 14
                If Not 読み取る１４() Then Exit Sub
                Device.Config1 = Device.bufConfig1 : Device.Config2 = Device.bufConfig2
                If Device.DataMem > 0 Then データメモリ読み取り()
            Case 16
                プログラムメモリ読み取り１６()
                If Device.DataMem > 0 Then データメモリ読み取り１６()
                If Not (コンフィグメモリ読み取り１６() AndAlso ユーザーID読み取り１６()) Then Exit Sub
            Case 24
                If Not (Read_CodeMemory_24() AndAlso Read_Configuration_24(True) AndAlso (Device.DataMem = 0 OrElse Read_EEPROM_24())) Then Exit Sub
                Read_UnitID_24()
        End Select
        Array.Copy(CodeInDevice, Code, Code.Length)
        Array.Copy(EEDataInDevice, EEData, EEData.Length)
        コードメモリ表示更新()
        データメモリ表示更新()
        Select Case Device.Core
            Case 16 : コンフィグ表示１６ビット()
            Case 24 : コンフィグ表示２４ビット()
            Case Else : ユーザーID表示更新() : デバイスＩＤ表示更新() : 校正値表示更新() : コンフィグ選択() : チェックサム表示()
        End Select
    End Sub

    ''' <summary>
    ''' Writes what the write options select, erasing first and verifying afterwards where the
    ''' options say so. 書き込み中フラグ is set while it runs, so that a device chosen again after an
    ''' ID mismatch reloads the current file.
    ''' </summary>
    Public Sub デバイスに書き込む()
        書き込み中フラグ = True
        Try
            If Not デバイスＩＤ照合() Then Exit Sub
            If If(Device.Core = 24, CommandPIC.EraseBeforeW24, CommandPIC.EraseBeforeW) AndAlso Not 消去() Then Exit Sub
            If Not 書き込み() Then Exit Sub
            If If(Device.Core = 24, CommandPIC.VerifyAfterW24, CommandPIC.VerifyAfterW) Then 照合()
        Finally
            書き込み中フラグ = False
        End Try
    End Sub

    ''' <summary>Reads the current HEX file again and writes it.</summary>
    Public Sub 再度読み込んで書き込む()
        書き込み中フラグ = True
        Try
            If Not ファイルを読み込む() Then Exit Sub
        Finally
            書き込み中フラグ = False
        End Try
        デバイスに書き込む()
    End Sub

    Public Sub デバイスを照合する()
        If デバイスＩＤ照合() Then 照合()
    End Sub

    ''' <summary>Erases what the erase options select (OptionEraseChip: the whole chip).</summary>
    Public Sub デバイスを消去する()
        If デバイスＩＤ照合() Then 消去()
    End Sub

    ''' <summary>The blank checks read the device ID themselves.</summary>
    Public Sub ブランクチェック()
        Select Case Device.Core
            Case 8 : ブランクチェックＩ２Ｃ()
            Case 12 : ブランクチェック１２()
            Case 14 : ブランクチェック１４()
            Case 16 : ブランクチェック１６()
            Case 24 : Blank_Check_24()
        End Select
    End Sub

    ''' <summary>
    ''' The device-ID check of the core when its option is set; for core 24 the setup that
    ''' Prog24_Initial_Setup describes. Cores 8 and 12 have no ID. False stops the job.
    ''' </summary>
    Private Function デバイスＩＤ照合() As Boolean
        Select Case Device.Core
            Case 14 : Return Not CommandPIC.CheckDeviceID OrElse デバイスＩＤ読み取り１４()
            Case 16 : Return Not CommandPIC.CheckDeviceID OrElse デバイスＩＤ読み取り１６()
            Case 24 : Return Prog24_Initial_Setup()
        End Select
        Return True
    End Function

    ''' <summary>Verifies the parts the verify options select; the first failing part ends it.</summary>
    Private Function 照合() As Boolean
        Select Case Device.Core
            Case 8 : Return 照合Ｉ２Ｃ()
            Case 12 : Return Not CommandPIC.VC OrElse コンフィグ照合１２()
            Case 14
                Return (Not CommandPIC.VP OrElse プログラムメモリ照合１４()) AndAlso (Not CommandPIC.VD OrElse Device.DataMem = 0 OrElse データメモリ照合１４()) AndAlso
                       (Not CommandPIC.VC OrElse コンフィグ照合１４()) AndAlso (Not CommandPIC.VID OrElse ユーザーID照合１４())
            Case 16
                Return (Not CommandPIC.VP OrElse プログラムメモリ照合１６()) AndAlso (Not CommandPIC.VD OrElse Device.DataMem = 0 OrElse データメモリ照合１６()) AndAlso
                       (Not CommandPIC.VC OrElse コンフィグメモリ照合１６()) AndAlso (Not CommandPIC.VID OrElse ユーザーID照合１６())
            Case 24
                Return (Not (CommandPIC.VP24 Or CommandPIC.VBS Or CommandPIC.VSS Or CommandPIC.VGS) OrElse Verify_CodeMemory_24()) AndAlso (Not CommandPIC.VC24 OrElse Verify_Configuration_24()) AndAlso
                       (Not CommandPIC.VD24 OrElse Device.DataMem = 0 OrElse Verify_EEPROM_24()) AndAlso (Not CommandPIC.VID24 OrElse Verify_UnitID_24()) AndAlso (Not CommandPIC.VPE OrElse Verify_Programming_Executive())
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Erases with the core's routines (14: the one Device.EraseAlgo names). A calibration word in
    ''' program memory is read first and restored after, unless OptionEraseOsccal is ticked; the
    ''' band-gap bits of the PIC12F629 family likewise.
    ''' </summary>
    Private Function 消去() As Boolean
        Dim Keep As Boolean = Device.CalMem > 0 AndAlso Device.CalMem < &H2000 AndAlso Not CommandPIC.EraseCalValue
        Select Case Device.Core
            Case 8 : Return 消去するＩ２Ｃ()
            Case 12
                Keep = Keep AndAlso ＯＳＣＣＡＬ読み取り１２()
                If CommandPIC.ECHIP Then
                    If Not チップ消去１２() Then Return False
                ElseIf CommandPIC.EP Or CommandPIC.EC Then
                    バルク消去１２()
                End If
                If CommandPIC.ED And Device.DataMem > 0 AndAlso Not バルク消去データ１２() Then Return False
                Return Not Keep OrElse ＯＳＣＣＡＬ復元１２(True)
            Case 14
                Keep = Keep AndAlso ＯＳＣＣＡＬ読み取り１４()
                If Device.BGbit Then コンフィグメモリ読み取り１４(0)
                Dim Erased As Boolean = True
                Select Case Device.EraseAlgo
                    Case "12F629_675_16F630_676" : Erased = BulkErase_12F629_675()
                    Case "12F6XX_16F6XX" : Erased = BulkErase_12F6XX_16F6XX()
                    Case "12F61X_16F61X" : Erased = BulkErase_12F61X_16F61X()
                    Case "16F62X" : Erased = BulkErase_16F62X()
                    Case "16F716" : Erased = BulkErase_16F716()
                    Case "16F7X" : Erased = BulkErase_16F7X()
                    Case "16F8X" : Erased = BulkErase_16F8X()
                    Case "16F87X" : Erased = BulkErase_16F87X()
                    Case "16F87XA" : Erased = BulkErase_16F87XA()
                    Case "16F88X" : Erased = BulkErase_16F88X()
                End Select
                If Not Erased OrElse Device.BGbit AndAlso Not RestoreBGCAL(True) Then Return False
                Return Not Keep OrElse RestoreOSACAL14()
            Case 16
                バルク消去１６()
            Case 24
                If CommandPIC.EPE Then Erase_Programming_Executive()
                Return Erase_24()
        End Select
        Return True
    End Function

    ''' <summary>Writes the parts the write options select; the first failing part ends it.</summary>
    Private Function 書き込み() As Boolean
        If Device.Core = 24 Then
            Return (Not (CommandPIC.WP24 Or CommandPIC.WBS Or CommandPIC.WSS Or CommandPIC.WGS) OrElse 部分書き込み("P"c)) AndAlso (Not CommandPIC.WD24 OrElse Device.DataMem = 0 OrElse 部分書き込み("D"c)) AndAlso
                   (Not CommandPIC.WC24 OrElse 部分書き込み("C"c)) AndAlso (Not CommandPIC.WID24 OrElse 部分書き込み("U"c)) AndAlso (Not CommandPIC.WPE OrElse 部分書き込み("E"c))
        End If
        Return (Not CommandPIC.WP OrElse 部分書き込み("P"c)) AndAlso (Not CommandPIC.WD OrElse Device.DataMem = 0 OrElse 部分書き込み("D"c)) AndAlso
               (Not CommandPIC.WC OrElse 部分書き込み("C"c)) AndAlso (Not CommandPIC.WID OrElse 部分書き込み("U"c))
    End Function

    ''' <summary>
    ''' Writes one part with the core's routine: P program, D data, C configuration (with the
    ''' band-gap bits of the PIC12F629 family), U user IDs, O calibration word, E programming
    ''' executive. PIC12C parts take the one-time-programmable (Ｃ) routines. Routines that are Subs
    ''' report failures only in Info.
    ''' </summary>
    Private Function 部分書き込み(ByVal Part As Char) As Boolean
        Dim OTP As Boolean = Device.Family = Device.PIC12C
        Select Case Device.Core & Part
            Case "8P" : Return 書き込むＩ２Ｃ()
            Case "12P" : Return If(OTP, プログラムメモリ書き込み１２Ｃ(), プログラムメモリ書き込み１２(Device.CodeMem, True, True))
            Case "12D" : Return プログラムメモリ書き込み１２(Device.DataMem, True, True)
            Case "12C" : Return If(OTP, コンフィグ書き込み１２Ｃ(), コンフィグ書き込み１２())
            Case "12U"
                If OTP Then Return ユーザーID書き込み１２Ｃ()
                Dim Written As Boolean = ユーザーID書き込み１２(True)
                エンド()
                Return Written
            Case "12O" : Return ＯＳＣＣＡＬ復元１２(True)
            Case "14P" : Return If(OTP, プログラムメモリ書き込み１４Ｃ(), プログラムメモリ書き込み方法選択１４())
            Case "14D" : データメモリ書き込み()
            Case "14C" : Return If(OTP, コンフィグ書き込み１４Ｃ(), コンフィグ書き込み１４()) AndAlso (Not Device.BGbit OrElse RestoreBGCAL(False))
            Case "14U" : Return If(OTP, ユーザーID書き込み１４Ｃ(), ユーザーID書き込み１４())
            Case "14O" : Return RestoreOSACAL14()
            Case "16P" : プログラムメモリ書き込み１６()
            Case "16D" : データメモリ書き込み１６()
            Case "16C" : コンフィグメモリ書き込み１６(False)
            Case "16U" : ユーザーID書き込み１６(False)
            Case "24P" : Return Write_CodeMemory_24()
            Case "24D" : Write_EEPROM_24()
            Case "24C" : Write_Configuration_24()
            Case "24U" : Write_UnitID_24()
            Case "24E" : Return Write_Programming_Executive()
        End Select
        Return True
    End Function
#End Region

#Region "プログラムメニューとボタン"
    Private Sub menuProgramRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuProgramRead.Click, btnRead.Click
        デバイスから読み取る()
    End Sub

    Private Sub menuProgramWriteAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuProgramWriteAll.Click, btnWrite.Click, cmenuWriteCurrentBuffer.Click
        デバイスに書き込む()
    End Sub

    Private Sub cmenuWriteReload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmenuWriteReload.Click
        再度読み込んで書き込む()
    End Sub

    ''' <summary>Writes only when the new file loaded.</summary>
    Private Sub cmenuWriteNewHex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmenuWriteNewHex.Click
        If ファイルを読み込む() Then デバイスに書き込む()
    End Sub

    ''' <summary>Each item of 選択して書き込む runs only its part's routine, after the device-ID check that a whole write runs.</summary>
    Private Sub menuProgramPart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuProgramCode.Click, menuProgramData.Click, menuProgramConfig.Click, menuProgramUserID.Click, menuProgramOsccal.Click, menuProgramExecutive.Click
        書き込み中フラグ = True
        Try
            If デバイスＩＤ照合() Then 部分書き込み("PDCUOE"(Array.IndexOf({menuProgramCode, menuProgramData, menuProgramConfig, menuProgramUserID, menuProgramOsccal, menuProgramExecutive}, sender)))
        Finally
            書き込み中フラグ = False
        End Try
    End Sub

    Private Sub menuProgramVerify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuProgramVerify.Click, btnVerify.Click
        デバイスを照合する()
    End Sub

    Private Sub menuProgramErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuProgramErase.Click, btnErase.Click, cmenuEraseOption.Click
        デバイスを消去する()
    End Sub

    ''' <summary>Erases the whole chip, which also clears code protection, whatever the erase options say.</summary>
    Private Sub cmenuEraseChip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmenuEraseChip.Click
        Dim Chip As Boolean = CommandPIC.ECHIP, Chip24 As Boolean = CommandPIC.ECHIP24
        CommandPIC.ECHIP = True : CommandPIC.ECHIP24 = True
        Try
            デバイスを消去する()
        Finally
            CommandPIC.ECHIP = Chip : CommandPIC.ECHIP24 = Chip24
        End Try
    End Sub

    Private Sub menuProgramBlancCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuProgramBlancCheck.Click, btnBlankCheck.Click
        ブランクチェック()
    End Sub
#End Region

#Region "オプション"
    Private Sub OptionEraseChip_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionEraseChip.CheckedChanged
        If OptionEraseChip.CheckState = CheckState.Checked Then
            CommandPIC.ECHIP = True
        Else
            CommandPIC.ECHIP = False
        End If
    End Sub

    ''' <summary>The options tab of the selected core.</summary>
    Private Sub menuProgramOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuProgramOption.Click
        TabControl.SelectedTab = If(Device.Core = 24, TabOption24, TabOption)
    End Sub

    ''' <summary>
    ''' Puts the option boxes back as the designer sets them. OptionEraseBeforeWrite answers only
    ''' clicks, so its flag is set here.
    ''' </summary>
    Private Sub btnDefaulOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefaulOption.Click
        オプション既定値(TabOption, OptionEraseProgram, OptionEraseData, OptionEraseConfig, OptionWriteProgram, OptionWriteData, OptionWriteConfig,
                   OptionVerifyProgram, OptionVerifyData, OptionVerifyConfig, OptionVerifyAfterWrite, OptionEraseBeforeWrite, OptionDeviceID)
        CommandPIC.EraseBeforeW = True
    End Sub

    Private Sub btn24DefaultOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn24DefaultOption.Click
        オプション既定値(TabOption24, Option24VerifyAfterWrite, Option24EraseBeforeWrite, Option24WarningBeforeEraseCP, Option24_EICSP, Option24DeviceID,
                   Option24WriteCodeAll, Option24WriteEEAll, Option24WriteCFG, Option24NotWriteUnitID, Option24NotWritePE,
                   Option24EraseCodeAll, Option24EraseEEAll, Option24EraseCFG, Option24NotEraseUnitID, Option24NotErasePE,
                   Option24VerifyCodeAll, Option24VerifyEEAll, Option24VerifyCFG, Option24NotVerifyUnitID, Option24NotVerifyPE)
        CommandPIC.EraseBeforeW24 = True
    End Sub

    ''' <summary>Unticks every check box inside Page, then ticks the boxes and radio buttons of Checked.</summary>
    Private Sub オプション既定値(ByVal Page As Control, ByVal ParamArray Checked() As ButtonBase)
        For Each Child As Control In Page.Controls
            If TypeOf Child Is CheckBox Then CType(Child, CheckBox).Checked = False
            オプション既定値(Child)
        Next
        For Each Box As Object In Checked
            Box.Checked = True
        Next
    End Sub
#End Region

#Region "ツールバー"
    ''' <summary>
    ''' Hides the main window behind the toolbar window, whole or with the write button only
    ''' (its Load flips ツールバー, so False opens the one-button layout).
    ''' </summary>
    Private Sub menuToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuToolBar.Click, menuOneButton.Click
        Toolbar.ツールバー = sender Is menuToolBar
        Toolbar.Show()
        Hide()
    End Sub
#End Region

End Class
End Namespace
