' Loads Intel HEX text into shared module-level arrays and Device fields, and writes them back as
' Intel HEX to a file or to the main form's text box. Each reader branches on Device.Core (and,
' for Core &H18, on Device.Family), splits each ':' record into count, address, type and data,
' applies type-4 upper-address records, and routes each byte by address into CodeInHex, EEData,
' TestMemData, user ID or configuration fields. 保存処理 walks Code, EEData and those fields in
' matching layouts, adding checksums and type-4 lines. The readers end by pointing Code at
' CodeInHex. Every reader and the writer use runtime file number 1.
Imports System.IO
Imports System.Text
Imports System.Convert

Namespace PICProg4U
''' <summary>
''' Holds no instance state. Every array and string below is Public and shared, so other modules
''' read the buffers these routines fill. Nothing here resizes the arrays. The readers never clear
''' them first, so bytes at addresses a HEX file does not mention keep whatever an earlier load or
''' another module left there.
''' </summary>
Module FileOpenSave

    ''' <summary>
    ''' Appears here only inside the read error messages of 読み込み処理 and 読み込み処理Ｓ. The readers open
    ''' ファイル名, not this value, so a message names whatever this holds at that moment.
    ''' </summary>
    Public HexFileName As String = ""
    ''' <summary>
    ''' Path both Intel HEX readers pass to FileOpen. It has no initial value, so it must be set
    ''' before 読み込み処理 or 読み込み処理Ｓ runs; otherwise the open fails and the Catch reports a read error.
    ''' </summary>
    Public ファイル名 As String
    Public ファイル番号 As Integer = 0
    ''' <summary>
    ''' Set from the save dialog's FileName in 保存処理 and reused in its success and write-error
    ''' messages. It keeps the last chosen path between calls.
    ''' </summary>
    Public Myfile As String
    ''' <summary>
    ''' Program-memory image filled by the readers and indexed by the byte address found in the HEX
    ''' file. The upper bound 589823 gives 589824 (&amp;H90000) bytes, so a routed write at or above
    ''' &amp;H90000 would throw and end the read in its Catch. For the 12- and 14-bit cores each
    ''' word is two bytes, low byte first, so word n sits at bytes 2n and 2n+1.
    ''' </summary>
    Public CodeInHex(589823) As Byte
    ''' <summary>
    ''' Buffer that 保存処理 prints from. After a successful read, both readers assign CodeInHex to it.
    ''' That copies the array reference, not the bytes, so from then on Code and CodeInHex name one
    ''' array. The writer's in-place edits, such as the calibration word and the PIC24FJ
    ''' configuration words, therefore also change CodeInHex.
    ''' </summary>
    Public Code(589823) As Byte
    Public CodeInDevice(589823) As Byte
    Public EEDataInHex(4095) As Byte
    ''' <summary>
    ''' EEPROM image indexed from 0. The 14-bit reader stores one byte per two HEX bytes; the other
    ''' cores store one to one. An index of 4096 or more throws, and the read ends in its Catch.
    ''' </summary>
    Public EEData(4095) As Byte
    Public EEDataInDevice(4095) As Byte
    ''' <summary>
    ''' Receives the window copied out of a HEX file: the programming-executive area for the 24-bit
    ''' families and the &amp;H4000-based area for the 14-bit core. Its 10240 bytes cover the
    ''' largest window, &amp;H2000.
    ''' </summary>
    Public TestMemData(10239) As Byte
    Public Diagnostics(10239) As Byte

    ''' <summary>
    ''' Reports only whether a fixed folder exists below the Program Files special folder. It
    ''' returns the literal "OK" when the folder is there and a Japanese not-found message
    ''' otherwise, never a path, so callers have to compare the result against "OK".
    ''' </summary>
    Public Function GetPE_Directory() As String

        Dim ProgramsDirectory As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

        ' The path is built by plain concatenation. DirectoryExists answers False, rather than
        ' throwing, for an absent or unreadable folder.
        If My.Computer.FileSystem.DirectoryExists(ProgramsDirectory & "\Microchip\MPLAB IDE") = False Then
            Return "MPLAB IDE が 見つかりません！"
        End If
        Return "OK"
    End Function

    Public Sub GetHexFiles(ByVal sFolder As String, ByVal sPattern As String)
        Dim aFiles As New ArrayList

        Dim sFiles As String() = Directory.GetFiles(sFolder, sPattern)
        aFiles.AddRange(sFiles)
    End Sub

    ''' <summary>
    ''' Returns True only when devices\&lt;fName&gt;.csv exists under Main.カレントディレクトリ. The result
    ''' starts as False, so any path File.Exists cannot confirm yields False without an exception.
    ''' That includes an empty or invalid name, or a file the process may not read.
    ''' </summary>
    Public Function Check_CSV_File_Exists(ByVal fName As String) As Boolean
        Check_CSV_File_Exists = False
        Dim sDir As String = Main.カレントディレクトリ & ".\devices\" & fName & ".csv"
        If File.Exists(sDir) Then Check_CSV_File_Exists = True

    End Function

    ''' <summary>
    ''' Replaces devices\&lt;dName&gt;.csv with a copy of devices\&lt;sName&gt;.csv. File.Delete
    ''' does nothing when the target is absent, and File.Copy with overwrite True would also replace
    ''' an existing target. An absent source makes File.Copy throw, and since there is no Try here
    ''' the exception reaches the caller.
    ''' </summary>
    Public Function Copy_CSV_File(ByVal sName As String, ByVal dName As String) As Boolean
        Dim sDir As String, dDir As String
        sDir = Main.カレントディレクトリ & ".\devices\" & sName & ".csv"
        dDir = Main.カレントディレクトリ & ".\devices\" & dName & ".csv"
        File.Delete(dDir)
        File.Copy(sDir, dDir, True)

    End Function

    ''' <summary>
    ''' Judges one fixed CSV under the directory prefix sDir by size alone. It returns True when the
    ''' file is longer than 9857 bytes, so a 9857-byte file gives False and a 9858-byte one gives
    ''' True. If the file does not exist, reading its Length throws FileNotFoundException, and that
    ''' propagates to the caller.
    ''' </summary>
    Public Function Check_CSV_File_NoError(ByVal sDir As String) As Boolean
        Dim s As String
        s = sDir & ".\devices\PIC18F8413.csv"
        Dim objFileInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(s)
        Dim x As Integer = CInt(objFileInfo.Length)
        If objFileInfo.Length > 9856 + 1 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Appends one CRLF pair (two bytes) to the fixed CSV under Main.カレントディレクトリ. When
    ''' Check_CSV_File_NoError is given that same directory, a 9856-byte file grows to 9858 bytes
    ''' and then passes. It returns True whenever the append does not throw; any I/O exception goes
    ''' to the caller.
    ''' </summary>
    Public Function Correct_CSV_File_Error() As Boolean
        Dim s As String
        s = Main.カレントディレクトリ & ".\devices\PIC18F8413.csv"
        My.Computer.FileSystem.WriteAllText(s, vbCrLf, True)
        Return True
    End Function

    ''' <summary>
    ''' Accepts a line only if every character is ':' or an uppercase hex digit. Callers upper-case
    ''' each line first, so lowercase hex passes, while spaces, tabs or any other character stop the
    ''' load. An empty line passes because the loop body never runs. ':' is accepted at any
    ''' position, not only the first.
    ''' </summary>
    Private Function CharCheckIntel(ByVal st As String) As Boolean
        Dim i As Integer
        For i = 1 To Len(st)
            Select Case Mid(st, i, 1)
                Case ":"
                Case "0"
                Case "1"
                Case "2"
                Case "3"
                Case "4"
                Case "5"
                Case "6"
                Case "7"
                Case "8"
                Case "9"
                Case "A"
                Case "B"
                Case "C"
                Case "D"
                Case "E"
                Case "F"
                ' The first rejected character is quoted in the log and in a message box, and
                ' False is returned at once. Later characters are not examined, and the caller
                ' closes the file and abandons the load.
                Case Else
                    Language.Info = "不正な文字 '" & Mid(st, i, 1) & "' がHexファイル中に含まれています。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("C")
                    MsgBox(Language.Info)
                    Return False
            End Select
        Next i
        Return True
    End Function

    ''' <summary>
    ''' Loads only the test-memory window of a HEX file into TestMemData, with Device.Family
    ''' choosing the window size; every other byte is discarded. Returns False after a rejected
    ''' character or any exception, and True otherwise. That includes families with no branch below,
    ''' which read the whole file without storing anything.
    ''' </summary>
    Public Function PE読み込み(ByVal sFile As String) As Boolean

        Dim st As String, i As Integer
        Dim Hi As Integer, Lo As Integer, Adr As Integer, Typ As Integer
        ' Long, so the window tests compare full addresses above &HFFFF. BaseAdrO and Adr are
        ' Integer, though, so their sum is formed in Integer before widening.
        Dim BaseAdr As Long = 0
        Dim BaseAdrO As Integer = 0
        Dim Data As Byte
        Dim EOFflag As Integer
        Dim lc As Integer
        Dim rec As Integer

        Dim done As Boolean = False

        Try
            rec = 0
            lc = 0
            done = False
            '** PE を読み込む **
            FileOpen(1, sFile, OpenMode.Input)
            ' The loop stops at the physical end of the file or after the first type-1 record, so
            ' anything after an end record is never read or checked.
            Do Until EOF(1) Or EOFflag = 1
                ' LineInput returns the line without its terminator. Upper-casing first is what
                ' lets lowercase hex digits past CharCheckIntel and Val.
                st = (LineInput(1)).ToUpper()
                If CharCheckIntel(st) = False Then
                    FileClose(1)
                    Return False
                End If
                ' Eleven characters is the shortest complete record: ':' plus two count digits,
                ' four address digits, two type digits and two checksum digits. Lines not starting
                ' with ':', or shorter than that, are skipped silently rather than rejected.
                If Mid(st, 1, 1) = ":" And Len(st) >= 11 Then
                    ' Mid is 1-based. The count is at characters 2-3, the address at 4-7, the type
                    ' at 8-9, and data byte i at 10+2i. The first data byte is therefore
                    ' characters 10-11, and for count &H10 the last is characters 40-41.
                    Hi = Val("&H" & Mid(st, 2, 2))
                    ' Base-16 conversion of four digits always gives 0..&HFFFF. The character
                    ' check above has already ruled out non-hex characters that would make it
                    ' throw.
                    Adr = System.Convert.ToInt32(Mid(st, 4, 4), 16)
                    Typ = Val("&H" & Mid(st, 8, 2))
                    ' The family branches differ only in window size, plus PIC24FK listing no Case
                    ' 2, 3. All of them apply type-4 offsets the same way.
                    Select Case Device.Family
                        '*** 30F ****
                        Case dsPIC30F
                            Select Case Typ
                                Case 0  '通常データ
                                    For i = 0 To Hi - 1
                                        ' The absolute address is the last type-4 offset, plus the
                                        ' record's 16-bit address, plus the byte index. Example:
                                        ' after an upper word of &H0100, the third byte (i = 2) of
                                        ' a data record at &H0020 lands at &H1000022 and is stored
                                        ' in TestMemData(&H22).
                                        BaseAdr = BaseAdrO + Adr + i
                                        Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                        ' The window is &HC00 (3072) bytes here. It is &H2000
                                        ' (8192) for dsPIC33F/PIC24H and &H1000 (4096) for PIC24FJ/PIC24FK, all
                                        ' within TestMemData's 10240 bytes.
                                        If BaseAdr >= &H1000000 And BaseAdr < &H1000C00 Then
                                            TestMemData(BaseAdr - &H1000000) = Data
                                            If Adr + i >= &HB80 Then
                                            End If
                                        End If
                                    Next i
                                Case 1  'End of File
                                    EOFflag = 1
                                ' Types 2 and 3 are accepted but change nothing. Segment-style
                                ' addressing is not applied, so such data lands at its 16-bit
                                ' address under the current type-4 offset.
                                Case 2, 3   'セグメント・アドレス
                                Case 4
                                    ' The four digits give 0..&HFFFF, multiplied by &H10000 in
                                    ' Integer arithmetic. An upper word of &H8000 or more
                                    ' overflows and ends the read in the Catch. &H0100 gives
                                    ' &H1000000, the window base.
                                    BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000
                            End Select
                        Case dsPIC33F, PIC24H
                            Select Case Typ
                                Case 0  '通常データ
                                    For i = 0 To Hi - 1
                                        BaseAdr = BaseAdrO + Adr + i
                                        Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                        If BaseAdr >= &H1000000 And BaseAdr < &H1002000 Then
                                            TestMemData(BaseAdr - &H1000000) = Data
                                        End If
                                    Next i
                                Case 1  'End of File
                                    EOFflag = 1
                                Case 2, 3   'セグメント・アドレス
                                Case 4
                                    BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000
                            End Select
                        Case PIC24FJ
                            Select Case Typ
                                Case 0  '通常データ
                                    For i = 0 To Hi - 1
                                        BaseAdr = BaseAdrO + Adr + i
                                        Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                        If BaseAdr >= &H1000000 And BaseAdr < &H1001000 Then
                                            TestMemData(BaseAdr - &H1000000) = Data
                                        End If
                                    Next i
                                Case 1  'End of File
                                    EOFflag = 1
                                Case 2, 3   'セグメント・アドレス
                                Case 4
                                    BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000
                            End Select
                        ' With no Case 2, 3 in this branch, those record types match nothing,
                        ' which has the same effect as the empty cases elsewhere.
                        Case PIC24FK
                            Select Case Typ
                                Case 0  '通常データ
                                    For i = 0 To Hi - 1
                                        BaseAdr = BaseAdrO + Adr + i
                                        Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                        If BaseAdr >= &H1000000 And BaseAdr < &H1001000 Then
                                            TestMemData(BaseAdr - &H1000000) = Data
                                        End If
                                    Next i
                                Case 1  'End of File
                                    EOFflag = 1
                                Case 4
                                    BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000
                            End Select
                    End Select
                End If
            Loop
        Catch ex As Exception
            FileClose(1)
            Language.Info = "PEの読み込みエラーです！"
            Language.UpdateInfo()
            Language.UpdateMsg("C")
            Language.UpdateInfo()
            Language.Info = "原因：" & ex.Message & ":" & Adr.ToString
            Language.UpdateInfo()
            Return False
        End Try

        FileClose(1)


        Return True

    End Function


    ''' <summary>
    ''' Main HEX loader. It resets the configuration fields, reads ファイル名, and routes each byte by
    ''' absolute address into the buffers for the current Device.Core, then derives calibration and
    ''' configuration values. Returns True only when the file is read to its end or end record
    ''' without a rejected character or exception. On True it points Code at CodeInHex; on False
    ''' Code is left as it was, and bytes stored before the stop remain in the buffers.
    ''' </summary>
    Public Function 読み込み処理() As Boolean

        Dim st As String, i As Integer
        Dim S1 As Integer, S2 As Integer
        Dim Hi As Integer, Lo As Integer, Adr As Integer, Typ As Integer
        Dim BaseAdr As Long = 0
        Dim BaseAdrO As Integer = 0
        Dim Data As Byte
        Dim EOFflag As Integer
        Dim ConfigExist As Boolean = False

        ' Clearing these first is what lets the non-zero tests after the 12- and 14-bit loops tell
        ' a configuration word read from this file from one left by an earlier load.
        Device.Config1 = 0
        Device.Config2 = 0
        Device.CfgH(0) = 0
        Device.CfgL(0) = 0
        Device.CfgH(1) = 0
        Device.CfgL(1) = 0
        Device.CfgH(2) = 0
        Device.CfgL(2) = 0
        Device.CfgH(3) = 0
        Device.CfgL(3) = 0
        Device.CfgH(4) = 0
        Device.CfgL(4) = 0
        Device.CfgH(5) = 0
        Device.CfgL(5) = 0
        Device.CfgH(6) = 0
        Device.CfgL(6) = 0

        Try
            ' Opening file number 1 while it is still open throws and lands in the Catch, as does
            ' a missing or locked file.
            FileOpen(1, ファイル名, OpenMode.Input)

            ' Core &H8 treats every data byte as EEPROM at its absolute address, with no range
            ' test. An address of 4096 or more, or any non-zero type-4 offset, indexes past EEData
            ' and ends the read in the Catch.
            If Device.Core = &H8 Then

                Do Until EOF(1) Or EOFflag = 1
                    st = (LineInput(1)).ToUpper()
                    If CharCheckIntel(st) = False Then
                        FileClose(1)
                        Return False
                    End If
                    If Mid(st, 1, 1) = ":" Then
                        Hi = Val("&H" & Mid(st, 2, 2))
                        Lo = Val("&H" & Mid(st, 8, 2))
                        Adr = System.Convert.ToInt32(Mid(st, 4, 4), 16)
                        Select Case Lo
                            Case 0  '通常データ
                                For i = 0 To Hi - 1
                                    BaseAdr = BaseAdrO + Adr + i
                                    Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                    EEData(BaseAdr) = Data
                                Next i
                            Case 1  'End of File
                                EOFflag = 1
                            Case 2, 3   'セグメント・アドレス

                            Case 4
                                BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000

                        End Select
                    End If
                Loop
            End If

            ' Core &HC stores two bytes per word, so word addresses from the Device fields are
            ' doubled. The If chain is tested in order and the first match wins: program bytes,
            ' then data-memory bytes, then user ID bytes, then the configuration word's two bytes
            ' at &H1FFE and &H1FFF.
            If Device.Core = &HC Then

                Do Until EOF(1) Or EOFflag = 1
                    st = (LineInput(1)).ToUpper()
                    If CharCheckIntel(st) = False Then
                        FileClose(1)
                        Return False
                    End If
                    If Mid(st, 1, 1) = ":" Then
                        Hi = Val("&H" & Mid(st, 2, 2))
                        Lo = Val("&H" & Mid(st, 8, 2))
                        Adr = System.Convert.ToInt32(Mid(st, 4, 4), 16)

                        Select Case Lo
                            Case 0  '通常データ
                                For i = 0 To Hi - 1
                                    BaseAdr = BaseAdrO + Adr + i
                                    Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                    ' CodeMem is the last word address, so 2*(CodeMem+1) is the
                                    ' first byte beyond code. With CodeMem = &H3FF, bytes 0 to
                                    ' &H7FF are kept and &H800 falls through to the next test.
                                    If BaseAdr < 2 * (Device.CodeMem + 1) Then
                                        CodeInHex(BaseAdr) = Data
                                    ElseIf BaseAdr >= 2 * Device.DataMemAdr And BaseAdr <= 2 * (Device.DataMemAdr + Device.DataMem) Then
                                        If Device.DataMem > 0 Then
                                            CodeInHex(BaseAdr) = Data
                                        End If
                                    ElseIf BaseAdr >= 2 * Device.UserIDadr And BaseAdr < 2 * (Device.UserIDadr + Device.UserIDsize) Then
                                        ' The user ID area holds 2*UserIDsize bytes, indexed from
                                        ' 0 in HEX byte order.
                                        Device.UserID(BaseAdr - 2 * Device.UserIDadr) = Data
                                    ElseIf BaseAdr = &H1FFE Then
                                        Device.CfgL(0) = Data
                                        ' Only the low byte marks the word as present. A file
                                        ' holding just the high byte at &H1FFF leaves ConfigExist
                                        ' False.
                                        ConfigExist = True
                                    ElseIf BaseAdr = &H1FFF Then
                                        Device.CfgH(0) = Data
                                    End If
                                Next i
                            Case 1  'End of File
                                EOFflag = 1
                            Case 2, 3   'セグメント・アドレス
                            Case 4
                                BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000
                        End Select
                    End If
                Loop

                ' Reads a little-endian word at the CalMem word address. With byte &H25 at
                ' 2*CalMem and &H0C after it, Osccal1 becomes &H0C25. CalMem = 0 reads the first
                ' code word.
                Device.OsccalL = CodeInHex(2 * Device.CalMem)
                Device.OsccalH = CodeInHex(2 * Device.CalMem + 1)
                Device.Osccal1 = Device.OsccalH * &H100 + Device.OsccalL

                ' Captured before bufConfig1 is replaced below, so in this branch HexConfig1 keeps
                ' the value bufConfig1 had before this load.
                Device.HexConfig1 = Device.bufConfig1

                ' Three outcomes. A non-zero word replaces bufConfig1. No low byte at all gives
                ' the warning and &HFFF, with all twelve bits set. A word present but stored as
                ' 0000 matches neither test, so bufConfig1 keeps its old value.
                If (Device.CfgH(0) * &H100 + Device.CfgL(0)) <> 0 Then  'Hex ファイルにコンフィグワードがある。
                    Device.bufConfig1 = Device.CfgH(0) * &H100 + Device.CfgL(0)

                ElseIf (Device.CfgH(0) * &H100 + Device.CfgL(0)) = 0 And ConfigExist = False Then 'Hex ファイルにコンフィグワードがない
                    Language.Info = "Hexファイル中にコンフィグワードがふくまれていません。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                    Device.bufConfig1 = &HFFF

                End If

            End If


            ' Core &HE also doubles word addresses. EEPROM bytes sit at &H4200..&H47FF, user IDs
            ' at &H4000..&H4007, and the configuration words at twice Config1Mem and Config2Mem.
            ' Program bytes are tested first, so a device whose code bound passed &H4000 would
            ' take these bytes as code. With CodeMem = &H1FFF the bound is exactly &H4000, so
            ' nothing at or above it is taken as code.
            If Device.Core = &HE Then

                Do Until EOF(1) Or EOFflag = 1
                    st = (LineInput(1)).ToUpper()
                    If CharCheckIntel(st) = False Then
                        FileClose(1)
                        Return False
                    End If
                    If Mid(st, 1, 1) = ":" Then
                        Hi = Val("&H" & Mid(st, 2, 2))
                        Lo = Val("&H" & Mid(st, 8, 2))
                        Adr = System.Convert.ToInt32(Mid(st, 4, 4), 16)

                        Select Case Lo
                            Case 0  '通常データ
                                For i = 0 To Hi - 1
                                    BaseAdr = BaseAdrO + Adr + i
                                    Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                    If BaseAdr < 2 * (Device.CodeMem + 1) Then
                                        CodeInHex(BaseAdr) = Data
                                    ElseIf BaseAdr >= &H4200 And BaseAdr <= &H47FF And BaseAdr Mod 2 = 0 Then
                                        If Device.DataMem > 0 Then
                                            EEData((BaseAdr - &H4200) \ 2) = Data
                                        End If
                                    ElseIf BaseAdr >= &H4000 And BaseAdr < &H4008 Then
                                        ' Even (low) bytes go to UserID1..4, and every byte to
                                        ' UserID(0..7), the layout the readers fill and the view shows.
                                        Select Case BaseAdr
                                            Case &H4000
                                                Device.UserID1 = Data
                                            Case &H4002
                                                Device.UserID2 = Data
                                            Case &H4004
                                                Device.UserID3 = Data
                                            Case &H4006
                                                Device.UserID4 = Data
                                        End Select
                                        Device.UserID(BaseAdr - &H4000) = Data
                                    ElseIf BaseAdr = 2 * Device.Config1Mem Then
                                        Device.CfgL(0) = Data
                                        ConfigExist = True
                                    ElseIf BaseAdr = 2 * Device.Config1Mem + 1 Then
                                        Device.CfgH(0) = Data
                                    ElseIf BaseAdr = 2 * Device.Config2Mem Then
                                        Device.CfgL(1) = Data
                                    ElseIf BaseAdr = 2 * Device.Config2Mem + 1 Then
                                        Device.CfgH(1) = Data
                                    End If

                                    '評価用
                                    If BaseAdr >= &H4000 And BaseAdr <= &H41FE Then
                                        TestMemData(BaseAdr - &H4000) = Data
                                    ElseIf BaseAdr = &H4001 Then
                                        TestMemData(BaseAdr - &H4000 + 1) = Data
                                    End If


                                Next i
                            Case 1  'End of File
                                EOFflag = 1
                            Case 2, 3   'セグメント・アドレス
                            Case 4
                                BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000
                        End Select
                    End If
                Loop

                Device.OsccalL = CodeInHex(2 * Device.CalMem)
                Device.OsccalH = CodeInHex(2 * Device.CalMem + 1)
                Device.Osccal1 = Device.OsccalH * &H100 + Device.OsccalL

                ' When the device has a calibration word, a value other than &H3FFF there is only
                ' noted in the log. The byte pair stays in CodeInHex and carries on into Code.
                If Device.CalMem > 0 Then
                    If Device.Osccal1 <> &H3FFF Then
                        Language.Info = "Hexファイル中の校正値のアドレスにデータがありますが無視されます。"
                        Language.UpdateInfo()
                    End If
                End If

                ' Unlike the 12-bit branch, HexConfig1 is updated together with bufConfig1, and
                ' only in the two cases handled. A word stored as 0000 leaves both unchanged. The
                ' default &H3FFF has all fourteen bits set.
                If (Device.CfgH(0) * &H100 + Device.CfgL(0)) <> 0 Then  'Hex ファイルにコンフィグワードがある。
                    Device.bufConfig1 = Device.CfgH(0) * &H100 + Device.CfgL(0)
                    Device.HexConfig1 = Device.bufConfig1

                ElseIf (Device.CfgH(0) * &H100 + Device.CfgL(0)) = 0 And ConfigExist = False Then 'Hex ファイルにコンフィグワードがない
                    Language.Info = "Hexファイル中にコンフィグワードがふくまれていません。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                    Language.Info = "コンフィグワードを3FFFhに設定しました。"
                    Language.UpdateInfo()
                    Device.bufConfig1 = &H3FFF
                    Device.HexConfig1 = Device.bufConfig1

                End If

                ' The second word defaults only when the device has one (Config2Mem <> 0). For
                ' single-word devices both buffers keep their old values, with no message.
                If (Device.CfgH(1) * &H100 + Device.CfgL(1)) <> 0 Then  'Hex ファイルにコンフィグワード２がある。
                    Device.bufConfig2 = Device.CfgH(1) * &H100 + Device.CfgL(1)
                    Device.HexConfig2 = Device.bufConfig2


                ElseIf (Device.CfgH(1) * &H100 + Device.CfgL(1)) = 0 And Device.Config2Mem <> 0 Then  'Hex ファイルにコンフィグワード２がない
                    Device.bufConfig2 = &H3FFF
                    Language.Info = "Hexファイル中にコンフィグワード２がふくまれていません。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                    Language.Info = "コンフィグワード２を3FFFhに設定しました。"
                    Language.UpdateInfo()
                    Device.HexConfig2 = Device.bufConfig2

                End If

            End If

            ' Core &H10 uses byte addresses directly: program bytes below &H20000, user IDs at
            ' &H200000..&H200007, configuration bytes at &H300000..&H30000D, and EEPROM at
            ' &HF00000 and above. These are separate Ifs, but the ranges do not overlap, so each
            ' byte goes to at most one place. No configuration defaults or presence check follow
            ' this loop.
            If Device.Core = &H10 Then

                Dim Counter As Integer = 0

                Do Until EOF(1) Or EOFflag = 1
                    st = (LineInput(1)).ToUpper()
                    If CharCheckIntel(st) = False Then
                        FileClose(1)
                        Return False
                    End If
                    If Mid(st, 1, 1) = ":" And Len(st) >= 11 Then
                        Hi = Val("&H" & Mid(st, 2, 2))
                        Adr = System.Convert.ToInt32(Mid(st, 4, 4), 16)
                        Lo = Val("&H" & Mid(st, 8, 2))
                        Select Case Lo
                            Case 0  '通常データ
                                For i = 0 To Hi - 1
                                    BaseAdr = BaseAdrO + Adr + i
                                    Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                    ' Uses a fixed 128 KB bound; CodeMem is not consulted in this
                                    ' branch.
                                    If BaseAdr < &H20000 Then
                                        CodeInHex(BaseAdr) = Data
                                    End If
                                    ' Each user ID byte goes both to its own UserIDn field and to
                                    ' UserID at offset BaseAdr - &H200000, so the two views stay
                                    ' identical.
                                    If BaseAdr >= &H200000 And BaseAdr <= &H200007 Then
                                        Select Case BaseAdr
                                            Case &H200000
                                                Device.UserID1 = Data
                                            Case &H200001
                                                Device.UserID2 = Data
                                            Case &H200002
                                                Device.UserID3 = Data
                                            Case &H200003
                                                Device.UserID4 = Data
                                            Case &H200004
                                                Device.UserID5 = Data
                                            Case &H200005
                                                Device.UserID6 = Data
                                            Case &H200006
                                                Device.UserID7 = Data
                                            Case &H200007
                                                Device.UserID8 = Data
                                        End Select
                                        Device.UserID(BaseAdr - &H200000) = Data
                                    End If
                                    ' Even addresses fill BufL and odd addresses fill BufH of pair
                                    ' (BaseAdr - &H300000) \ 2. For example, &H300005 is the high
                                    ' byte of pair 2. Fourteen bytes give seven pairs, indexes 0
                                    ' to 6.
                                    If BaseAdr >= &H300000 And BaseAdr <= &H30000D Then
                                        Select Case BaseAdr
                                            Case &H300000
                                                Device.BufL(0) = Data
                                            Case &H300001
                                                Device.BufH(0) = Data
                                            Case &H300002
                                                Device.BufL(1) = Data
                                            Case &H300003
                                                Device.BufH(1) = Data
                                            Case &H300004
                                                Device.BufL(2) = Data
                                            Case &H300005
                                                Device.BufH(2) = Data
                                            Case &H300006
                                                Device.BufL(3) = Data
                                            Case &H300007
                                                Device.BufH(3) = Data
                                            Case &H300008
                                                Device.BufL(4) = Data
                                            Case &H300009
                                                Device.BufH(4) = Data
                                            Case &H30000A
                                                Device.BufL(5) = Data
                                            Case &H30000B
                                                Device.BufH(5) = Data
                                            Case &H30000C
                                                Device.BufL(6) = Data
                                            Case &H30000D
                                                Device.BufH(6) = Data
                                        End Select
                                    End If
                                    ' Indexed by the record's own 16-bit address plus i, not by
                                    ' BaseAdr - &HF00000. The two agree under upper word &H00F0.
                                    ' An index past 4095 throws into the Catch.
                                    If BaseAdr >= &HF00000 Then
                                        EEData(Adr + i) = Data
                                    End If
                                Next i
                            Case 1  'End of File
                                EOFflag = 1
                            Case 2, 3   'セグメント・アドレス

                            Case 4
                                BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000

                        End Select
                    End If
                Loop

            End If


            ' Core &H18 handles four families. Each one has a program window bounded both by a
            ' fixed limit and by 2*(CodeMem+2), and copies an executive window at &H1000000 into
            ' TestMemData. All but PIC24FJ also read a configuration window at &H1F00000, where
            ' each word takes a four-byte slot and only the slot's first two bytes are stored.
            If Device.Core = &H18 Then

                Dim Counter As Integer = 0
                Dim lc As Integer = 0
                ' Reset here because the defaults after this loop depend on it.
                ConfigExist = False

                Do Until EOF(1) Or EOFflag = 1
                    st = (LineInput(1)).ToUpper()
                    If CharCheckIntel(st) = False Then
                        FileClose(1)
                        Return False
                    End If
                    If Mid(st, 1, 1) = ":" And Len(st) >= 11 Then
                        Hi = Val("&H" & Mid(st, 2, 2))
                        Adr = System.Convert.ToInt32(Mid(st, 4, 4), 16)
                        Lo = Val("&H" & Mid(st, 8, 2))
                        Select Case Device.Family
                            Case dsPIC30F
                                Select Case Lo
                                    Case 0  '通常データ
                                        For i = 0 To Hi - 1
                                            BaseAdr = BaseAdrO + Adr + i
                                            Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                            ' Both bounds must hold, so the lower one wins. The
                                            ' fixed limit is &H30000; with CodeMem = &H3000 the
                                            ' other bound is &H6004, which wins. Bytes beyond the
                                            ' bound are dropped.
                                            If BaseAdr < &H30000 AndAlso BaseAdr < (Device.CodeMem + 2) * 2 Then
                                                CodeInHex(BaseAdr) = Data
                                                If BaseAdr = (Device.CodeMem + 2) * 2 Then
                                                    Language.Info = "このHexファイルのプログラムメモリのアドレスはメモリ範囲を超えています！"
                                                    Language.UpdateInfo()
                                                    Language.UpdateMsg("C")
                                                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                                End If
                                            End If
                                            ' Bytes from 2*DataMemAdr up to, but not including,
                                            ' &H1000000 count as EEPROM. They are indexed by their
                                            ' distance from that base, masked to 16 bits (the And
                                            ' applies after the subtraction). With 2*DataMemAdr =
                                            ' &HFFF800, byte &HFFF810 goes to EEData(&H10). A
                                            ' distance of 4096 or more throws into the Catch.
                                            If Device.DataMem > 0 Then
                                                If BaseAdr >= Device.DataMemAdr * 2 And BaseAdr < &H1000000 Then
                                                    EEData(BaseAdr - Device.DataMemAdr * 2 And &HFFFF) = Data
                                                End If
                                            End If
                                            If BaseAdr >= &H1000000 And BaseAdr < &H1000C00 Then
                                                ' The executive warning fires only for the byte at
                                                ' the window's first address. A file whose window
                                                ' data starts later is copied without it.
                                                If BaseAdr = &H1000000 Then
                                                    Language.Info = "このHexファイルはプログラミングエグゼクティブです！"
                                                    Language.UpdateInfo()
                                                    Language.UpdateMsg("C")
                                                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                                End If
                                                TestMemData(BaseAdr - &H1000000) = Data
                                                ' Bytes from window offset 2944 (&HB80) upward build
                                                ' UnitID entries, one per four bytes. A group's
                                                ' first byte sets the entry, the next two add 256
                                                ' and 65536 times their value, and the fourth is
                                                ' ignored, giving a 24-bit little-endian value.
                                                ' Bytes 34 12 00 xx at offsets 2944..2947 make
                                                ' UnitID(0) = &H1234. The adding steps assume a
                                                ' group's bytes arrive in ascending order.
                                                If Adr + i >= 2944 Then  'UnitID
                                                    Select Case (Adr + i) Mod 4
                                                        Case 0
                                                            Device.UnitID((Adr + i - 2944) \ 4) = Data
                                                        Case 1
                                                            Device.UnitID((Adr + i - 2944) \ 4) = Data * 256 + Device.UnitID((Adr + i - 2944) \ 4)
                                                        Case 2
                                                            Device.UnitID((Adr + i - 2944) \ 4) = Data * 65536 + Device.UnitID((Adr + i - 2944) \ 4)
                                                        Case 3
                                                    End Select
                                                End If
                                            End If
                                            ' The 32 bytes hold eight four-byte slots, but only
                                            ' offsets up to 25 (seven words) are stored. Adr + i
                                            ' is the offset within the window while the upper word
                                            ' is &H01F0, so offset 9 becomes BufH(2). Any byte in
                                            ' the window, even one that is dropped, sets
                                            ' ConfigExist.
                                            If BaseAdr >= &H1F00000 And BaseAdr < &H1F00020 Then
                                                ConfigExist = True
                                                Select Case Adr + i
                                                    Case 0
                                                        Device.BufL(0) = Data
                                                    Case 1
                                                        Device.BufH(0) = Data
                                                    Case 4
                                                        Device.BufL(1) = Data
                                                    Case 5
                                                        Device.BufH(1) = Data
                                                    Case 8
                                                        Device.BufL(2) = Data
                                                    Case 9
                                                        Device.BufH(2) = Data
                                                    Case 12
                                                        Device.BufL(3) = Data
                                                    Case 13
                                                        Device.BufH(3) = Data
                                                    Case 16
                                                        Device.BufL(4) = Data
                                                    Case 17
                                                        Device.BufH(4) = Data
                                                    Case 20
                                                        Device.BufL(5) = Data
                                                    Case 21
                                                        Device.BufH(5) = Data
                                                    Case 24
                                                        Device.BufL(6) = Data
                                                    Case 25
                                                        Device.BufH(6) = Data
                                                End Select
                                            End If
                                        Next i
                                    Case 1  'End of File
                                        EOFflag = 1
                                    Case 2, 3   'セグメント・アドレス
                                    Case 4
                                        BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000
                                End Select
                            ' Same scheme with a larger program limit, &H55800, and an &H2000-byte
                            ' executive window. There is no EEPROM and no UnitID here. The
                            ' configuration window is &H30 bytes: offsets 0..29 fill eight
                            ' BufL/BufH pairs, and offsets 32, 36, 40 and 44 hold the low bytes of
                            ' four user ID words.
                            Case dsPIC33F, PIC24H
                                Select Case Lo
                                    Case 0  '通常データ
                                        For i = 0 To Hi - 1
                                            BaseAdr = BaseAdrO + Adr + i
                                            Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                            If BaseAdr < &H55800 AndAlso BaseAdr < (Device.CodeMem + 2) * 2 Then
                                                CodeInHex(BaseAdr) = Data
                                                If BaseAdr = (Device.CodeMem + 2) * 2 Then
                                                    Language.Info = "このHexファイルのプログラムメモリのアドレスはメモリ範囲を超えています！"
                                                    Language.UpdateInfo()
                                                    Language.UpdateMsg("C")
                                                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                                End If
                                            End If
                                            If BaseAdr >= &H1000000 And BaseAdr < &H1002000 Then
                                                If BaseAdr = &H1000000 Then
                                                    Language.Info = "このHexファイルはプログラミングエグゼクティブです！"
                                                    Language.UpdateInfo()
                                                    Language.UpdateMsg("C")
                                                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                                End If
                                                TestMemData(BaseAdr - &H1000000) = Data
                                            End If
                                            If BaseAdr >= &H1F00000 And BaseAdr < &H1F00030 Then
                                                ConfigExist = True
                                                Select Case Adr + i
                                                    Case 0
                                                        Device.BufL(0) = Data
                                                    Case 1
                                                        Device.BufH(0) = Data
                                                    Case 4
                                                        Device.BufL(1) = Data
                                                    Case 5
                                                        Device.BufH(1) = Data
                                                    Case 8
                                                        Device.BufL(2) = Data
                                                    Case 9
                                                        Device.BufH(2) = Data
                                                    Case 12
                                                        Device.BufL(3) = Data
                                                    Case 13
                                                        Device.BufH(3) = Data
                                                    Case 16
                                                        Device.BufL(4) = Data
                                                    Case 17
                                                        Device.BufH(4) = Data
                                                    Case 20
                                                        Device.BufL(5) = Data
                                                    Case 21
                                                        Device.BufH(5) = Data
                                                    Case 24
                                                        Device.BufL(6) = Data
                                                    Case 25
                                                        Device.BufH(6) = Data
                                                    Case 28
                                                        Device.BufL(7) = Data
                                                    Case 29
                                                        Device.BufH(7) = Data
                                                    Case 32
                                                        Device.UserID1 = Data
                                                    Case 36
                                                        Device.UserID2 = Data
                                                    Case 40
                                                        Device.UserID3 = Data
                                                    Case 44
                                                        Device.UserID4 = Data
                                                End Select
                                            End If
                                        Next i
                                    Case 1  'End of File
                                        EOFflag = 1
                                    Case 2, 3   'セグメント・アドレス
                                    Case 4
                                        BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000
                                End Select
                            ' PIC24FJ has no separate configuration window; its configuration
                            ' words are read out of CodeInHex after the loop. Presence is marked
                            ' only by a byte at 2*CodeMem.
                            Case PIC24FJ
                                Select Case Lo
                                    Case 0  '通常データ
                                        For i = 0 To Hi - 1
                                            BaseAdr = BaseAdrO + Adr + i
                                            Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                            If BaseAdr < &H55800 AndAlso BaseAdr < (Device.CodeMem + 2) * 2 Then
                                                CodeInHex(BaseAdr) = Data
                                                If BaseAdr = Device.CodeMem * 2 Then
                                                    ConfigExist = True
                                                End If
                                                If BaseAdr = (Device.CodeMem + 2) * 2 Then
                                                    Language.Info = "このHexファイルのプログラムメモリのアドレスはメモリ範囲を超えています！"
                                                    Language.UpdateInfo()
                                                    Language.UpdateMsg("C")
                                                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                                End If
                                            End If
                                            If BaseAdr >= &H1000000 And BaseAdr < &H1001000 Then
                                                If BaseAdr = &H1000000 Then
                                                    Language.Info = "このHexファイルはプログラミングエグゼクティブです！"
                                                    Language.UpdateInfo()
                                                    Language.UpdateMsg("C")
                                                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                                End If
                                                TestMemData(BaseAdr - &H1000000) = Data
                                            End If
                                        Next i
                                    Case 1  'End of File
                                        EOFflag = 1
                                    Case 2, 3   'セグメント・アドレス
                                    Case 4
                                        BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000
                                End Select
                            ' PIC24FK mirrors dsPIC30F for program and EEPROM bytes. It takes a
                            ' &H1000-byte executive window with no UnitID parsing, and stores
                            ' eight configuration pairs from offsets 0..29.
                            Case PIC24FK
                                Select Case Lo
                                    Case 0  '通常データ
                                        For i = 0 To Hi - 1
                                            BaseAdr = BaseAdrO + Adr + i
                                            Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                            If BaseAdr < &H30000 AndAlso BaseAdr < (Device.CodeMem + 2) * 2 Then
                                                CodeInHex(BaseAdr) = Data
                                                If BaseAdr = (Device.CodeMem + 2) * 2 Then
                                                    Language.Info = "このHexファイルのプログラムメモリのアドレスはメモリ範囲を超えています！"
                                                    Language.UpdateInfo()
                                                    Language.UpdateMsg("C")
                                                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                                End If
                                            End If
                                            If Device.DataMem > 0 Then
                                                If BaseAdr >= Device.DataMemAdr * 2 And BaseAdr < &H1000000 Then
                                                    EEData(BaseAdr - Device.DataMemAdr * 2 And &HFFFF) = Data
                                                End If
                                            End If
                                            If BaseAdr >= &H1000000 And BaseAdr < &H1001000 Then
                                                If BaseAdr = &H1000000 Then
                                                    Language.Info = "このHexファイルはプログラミングエグゼクティブです！"
                                                    Language.UpdateInfo()
                                                    Language.UpdateMsg("C")
                                                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                                End If
                                                TestMemData(BaseAdr - &H1000000) = Data
                                            End If
                                            If BaseAdr >= &H1F00000 And BaseAdr < &H1F00020 Then
                                                ConfigExist = True
                                                Select Case Adr + i
                                                    Case 0
                                                        Device.BufL(0) = Data
                                                    Case 1
                                                        Device.BufH(0) = Data
                                                    Case 4
                                                        Device.BufL(1) = Data
                                                    Case 5
                                                        Device.BufH(1) = Data
                                                    Case 8
                                                        Device.BufL(2) = Data
                                                    Case 9
                                                        Device.BufH(2) = Data
                                                    Case 12
                                                        Device.BufL(3) = Data
                                                    Case 13
                                                        Device.BufH(3) = Data
                                                    Case 16
                                                        Device.BufL(4) = Data
                                                    Case 17
                                                        Device.BufH(4) = Data
                                                    Case 20
                                                        Device.BufL(5) = Data
                                                    Case 21
                                                        Device.BufH(5) = Data
                                                    Case 24
                                                        Device.BufL(6) = Data
                                                    Case 25
                                                        Device.BufH(6) = Data
                                                    Case 28
                                                        Device.BufL(7) = Data
                                                    Case 29
                                                        Device.BufH(7) = Data
                                                End Select
                                            End If
                                        Next i
                                    Case 1  'End of File
                                        EOFflag = 1
                                    Case 4
                                        BaseAdrO = Convert.ToInt32(Mid(st, 10, 4), 16) * &H10000
                                End Select
                        End Select
                    End If
                Loop

                ' Defaults apply only when no config byte arrived. Every BufL/BufH entry becomes
                ' &HFF: seven words for dsPIC30F and eight for dsPIC33F, PIC24H and PIC24FK.
                Select Case Device.Family
                    Case dsPIC30F
                        If ConfigExist = False Then
                            Language.Info = "Hexファイル中にコンフィギュレーション・ワードの記述がありません！"
                            Language.UpdateInfo()
                            Language.UpdateMsg("C")
                            Device.BufL(0) = &HFF
                            Device.BufH(0) = &HFF
                            Device.BufL(1) = &HFF
                            Device.BufH(1) = &HFF
                            Device.BufL(2) = &HFF
                            Device.BufH(2) = &HFF
                            Device.BufL(3) = &HFF
                            Device.BufH(3) = &HFF
                            Device.BufL(4) = &HFF
                            Device.BufH(4) = &HFF
                            Device.BufL(5) = &HFF
                            Device.BufH(5) = &HFF
                            Device.BufL(6) = &HFF
                            Device.BufH(6) = &HFF
                        End If
                    Case dsPIC33F, PIC24H, PIC24FK
                        If ConfigExist = False Then
                            Language.Info = "Hexファイル中にコンフィギュレーション・ワードの記述がありません！"
                            Language.UpdateInfo()
                            Language.UpdateMsg("C")
                            Device.BufL(0) = &HFF
                            Device.BufH(0) = &HFF
                            Device.BufL(1) = &HFF
                            Device.BufH(1) = &HFF
                            Device.BufL(2) = &HFF
                            Device.BufH(2) = &HFF
                            Device.BufL(3) = &HFF
                            Device.BufH(3) = &HFF
                            Device.BufL(4) = &HFF
                            Device.BufH(4) = &HFF
                            Device.BufL(5) = &HFF
                            Device.BufH(5) = &HFF
                            Device.BufL(6) = &HFF
                            Device.BufH(6) = &HFF
                            Device.BufL(7) = &HFF
                            Device.BufH(7) = &HFF
                        End If
                    ' This case runs whether or not ConfigExist was set, so the configuration
                    ' words come from whatever CodeInHex holds at those addresses after the load.
                    ' Each word is the little-endian pair at twice its word address: bytes &H7F
                    ' then &H3F give &H3F7F. A Config3Mem of 0 means there is no third word, which
                    ' yields &HFFFF.
                    Case PIC24FJ
                        If Device.Config3Mem > 0 Then
                            Device.bufConfig3 = CodeInHex(Device.Config3Mem * 2 + 1) * 256 + CodeInHex(Device.Config3Mem * 2)
                        Else
                            Device.bufConfig3 = &HFFFF
                        End If
                        Device.bufConfig2 = CodeInHex(Device.Config2Mem * 2 + 1) * 256 + CodeInHex(Device.Config2Mem * 2)
                        Device.bufConfig1 = CodeInHex(Device.Config1Mem * 2 + 1) * 256 + CodeInHex(Device.Config1Mem * 2)
                End Select

            End If

        Catch ex As Exception
            FileClose(1)
            Language.Info = HexFileName & " の読み込みエラーです！"
            Language.UpdateInfo()
            Language.UpdateMsg("C")
            Language.UpdateInfo()
            Language.Info = "原因：" & ex.Message & ":" & Adr.ToString
            Language.UpdateInfo()
            Return False
        End Try

        FileClose(1)

        ' Arrays are reference types, so this makes Code and CodeInHex the same array object
        ' rather than copying 589824 bytes.
        Code = CodeInHex    'To Release

        Return True


    End Function

    ''' <summary>
    ''' Renders the current buffers as Intel HEX. SaveFile True asks for a path and writes a file;
    ''' False appends the same lines to RichTextBoxHexFile. SaveSpace True emits every data record;
    ''' False drops records whose bytes equal the family's erased pattern, so blank memory produces
    ''' no lines. The layout follows Device.Core, and for Core &amp;H18 also Device.Family,
    ''' mirroring where the readers look.
    ''' </summary>
    Public Sub 保存処理(ByVal SaveSpace As Boolean, ByVal SaveFile As Boolean)

        Dim sLine As String, i As Integer, j As Integer
        Dim sRec As String, sAdr As String, sTyp As String, sDat As String, sChK As String
        Dim count As Integer

        Dim Chk As Integer
        Dim n As Integer, Adr0 As Integer
        Dim st As Integer
        Dim A0 As Integer, A1 As Byte, A2 As Byte, A3 As Byte
        Dim B1 As Byte, B2 As Byte, D1 As Byte
        Dim buf2 As String
        Dim Adr1 As Integer
        Dim Adr2 As Integer
        Dim Counter As Integer

        ' The text box is cleared even when writing to a file, so after a file save it is left
        ' empty.
        Main.RichTextBoxHexFile.Clear()

        ' Only a file save needs a selected device. A text-box preview runs with whatever Device
        ' holds.
        If SaveFile AndAlso Device.DevName = "" Then
            Language.Info = "保存する前にデバイスを選択してください。"
            Language.UpdateInfo()
            Language.UpdateMsg("N")
            Exit Sub
        End If

        If SaveFile Then
            Main.SaveFileDialog.Filter = "hexファイル(*.hex)|*.hex"
            ' Cancelling the dialog returns before any file is opened, so nothing on disk changes.
            If (Main.SaveFileDialog.ShowDialog()) <> DialogResult.OK Then
                Exit Sub
            End If

            ' Lets the form repaint after the dialog closes, before the long write starts.
            System.Windows.Forms.Application.DoEvents() 'DoEvents：制御をOSに返す
            Myfile = Main.SaveFileDialog.FileName    'データの保存ファイル名
            If Myfile = "" Then
                Exit Sub
            End If
        End If

        Try

            ' Output mode creates the file or truncates an existing one. A failure part way
            ' through leaves a partial file, which the Catch only closes.
            If SaveFile Then FileOpen(1, Myfile, OpenMode.Output)

            If SaveFile Then
                ' Type-4 record for upper word 0000. Its checksum follows the usual rule:
                ' 02+00+00+04+00+00 = 06, and &H100 - &H06 = &HFA.
                PrintLine(1, ":020000040000FA")
            Else
                Main.RichTextBoxHexFile.AppendText(":020000040000FA" & vbCrLf)
            End If
            If Device.Core = &HC Then
                ' count is the number of code words, since CodeMem is the last word address; bytes
                ' 2*count-2 and 2*count-1 are the last word. When the device has a calibration
                ' word, that word is overwritten in Code with &H0FFF, low byte first. Because Code
                ' shares its array with CodeInHex after a read, the change persists.
                count = Device.CodeMem + 1
                If Device.CalMem > 0 Then
                    Code(2 * count - 1) = &HF
                    Code(2 * count - 2) = &HFF
                End If
                ' One record per 16 bytes (eight words). st runs to 2*CodeMem, so with CodeMem =
                ' &H3FF the last record starts at &H7F0 and ends at &H7FF, the last code byte.
                For st = 0 To 2 * Device.CodeMem Step 16
                    sRec = "10"
                    sTyp = "00"
                    sDat = ""
                    sLine = ""
                    sChK = ""
                    Chk = 0
                    sAdr = Dec2Hex(st And &HFFFF, 4)
                    sLine = ":" & sRec & sAdr & sTyp
                    ' The checksum sum starts with the count, address high byte, address low byte
                    ' and type. For st = &H10 this is &H10 + 0 + &H10 + 0 = &H20; the data bytes
                    ' are added in the loop below.
                    Chk = CInt("&H" & sRec) + (Int(st / 256) And &HFF) + (st And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要
                    For j = st To st + 15
                        sDat = (sDat & Dec2Hex(Val(Code(j)), 2))
                        Chk += Code(j)
                    Next j
                    ' With SaveSpace False, a record is written only if it is not eight erased
                    ' 12-bit words (FF 0F each, that is &H0FFF).
                    If SaveSpace = True Then
                        ' Two's complement of the sum's low byte. The outer And keeps a zero low
                        ' byte at 00 instead of 256 (100 hex).
                        sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                        sLine = (sLine & sDat & sChK)
                        If SaveFile Then
                            PrintLine(1, sLine)
                        Else
                            Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                        End If
                    ElseIf sDat <> "FF0FFF0FFF0FFF0FFF0FFF0FFF0FFF0F" Then
                        sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                        sLine = (sLine & sDat & sChK)
                        If SaveFile Then
                            PrintLine(1, sLine)
                        Else
                            Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                        End If
                    End If
                Next st
                sRec = "02"
                sTyp = "00"
                sDat = ""
                sLine = ""
                sAdr = "1FFE"
                ' The configuration record always sits at byte &H1FFE. The word is written low
                ' byte first by swapping the two halves of its four-digit hex: &H0FEA becomes
                ' "EA0F".
                sDat = Dec2Hex(Device.Config1, 4)
                sDat = Mid(sDat, 3, 2) & Mid(sDat, 1, 2)
                Chk = (Int(Device.Config1 / 256) And &HFF) + (Device.Config1 And &HFF)
                ' The checksum adds the two data bytes to count 2, address bytes &H1F and &HFE,
                ' and type 0.
                Chk = Chk + CInt("&H" & sRec) + (Int(&H1FFE / 256) And &HFF) + (&H1FFE And &HFF) + CInt("&H" & sTyp)
                sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                sLine = (":" & sRec & sAdr & sTyp & sDat & sChK)
                If SaveFile Then
                    PrintLine(1, sLine)
                Else
                    Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                End If

                ' The count field is fixed at 08, while the data holds 2*UserIDsize bytes. The two
                ' agree when UserIDsize is 4, which is also what the eight-byte blank pattern
                ' below assumes.
                sRec = "08"
                sTyp = "00"
                sDat = ""
                sLine = ""
                sChK = ""
                Chk = 0
                sAdr = Dec2Hex(2 * Device.UserIDadr, 4)
                sLine = ":" & sRec & sAdr & sTyp
                Chk = CInt("&H" & sRec) + (Int(2 * Device.UserIDadr / 256) And &HFF) + (2 * Device.UserIDadr And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要

                For st = 0 To 2 * Device.UserIDsize - 1
                    sDat = (sDat & Dec2Hex(Device.UserID(st), 2))
                    Chk += Device.UserID(st)
                Next st
                If SaveSpace = True Then
                    sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                    sLine = (sLine & sDat & sChK)
                    If SaveFile Then
                        PrintLine(1, sLine)
                    Else
                        Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                    End If
                ElseIf sDat <> "FFFFFFFFFFFFFFFF" Then
                    sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                    sLine = (sLine & sDat & sChK)
                    If SaveFile Then
                        PrintLine(1, sLine)
                    Else
                        Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                    End If
                End If
            End If

            '**14bitCore**
            If Device.Core = &HE Then
                count = Device.CodeMem + 1
                ' For the 14-bit core, the last code word becomes &H3FFF (FF then 3F) when CalMem
                ' is between 1 and 8191.
                If Device.CalMem > 0 And Device.CalMem < 8192 Then
                    Code((2 * count) - 1) = &H3F                 '上位READ時はパディングなし
                    Code((2 * count) - 2) = &HFF
                End If
                For st = 0 To 2 * Device.CodeMem Step 16
                    ' Before the first record of each further 64 KB page, a type-4 record carries
                    ' the upper word. For st = &H10000 the upper word is 1 and the checksum is
                    ' &H100 - (6 + 1) = &HF9. The first page needs none here because the 0000
                    ' record went out at the top.
                    If st > 65535 Then
                        If (st Mod 65536) = 0 Then
                            If SaveFile Then
                                PrintLine(1, ":02000004" & Dec2Hex(Int((st / 65536) And 65535), 4) & Dec2Hex((256 - (6 + ((st / 65536) And 65535))) And &HFF, 2))
                            Else
                                Main.RichTextBoxHexFile.AppendText(":02000004" & Dec2Hex(Int((st / 65536) And 65535), 4) & Dec2Hex((256 - (6 + ((st / 65536) And 65535))) And &HFF, 2) & vbCrLf)
                            End If
                        End If
                    End If
                    Adr0 = st - 65536
                    sRec = "10"
                    sTyp = "00"
                    sDat = ""
                    sLine = ""
                    sChK = ""
                    Chk = 0
                    sAdr = Dec2Hex(st And &HFFFF, 4)
                    sLine = ":" & sRec & sAdr & sTyp
                    Chk = CInt("&H" & sRec) + (Int(st / 256) And &HFF) + (st And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要
                    For j = st To st + 15
                        sDat = (sDat & Dec2Hex(Val(Code(j)), 2))
                        Chk += Code(j)
                    Next j
                    If SaveSpace = True Then
                        sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                        sLine = (sLine & sDat & sChK)
                        If SaveFile Then
                            PrintLine(1, sLine)
                        Else
                            Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                        End If
                    ElseIf sDat <> "FF3FFF3FFF3FFF3FFF3FFF3FFF3FFF3F" Then
                        sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                        sLine = (sLine & sDat & sChK)
                        If SaveFile Then
                            PrintLine(1, sLine)
                        Else
                            Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                        End If
                    End If
                Next st
                ' Each record holds eight EEPROM bytes, each followed by a 00 pad byte, at HEX
                ' address &H4200 + 2*st (16896 = &H4200), the layout the reader expects. For
                ' example, st = 8 gives address &H4210. The loop runs to DataMem inclusive, in
                ' steps of 8.
                If Device.DataMem > 0 Then
                    'EEPROM Data
                    For st = 0 To Device.DataMem Step 8
                        sRec = "10"
                        sTyp = "00"
                        sDat = ""
                        sLine = ""
                        sChK = ""
                        Chk = 0
                        sAdr = Dec2Hex(st * 2 + 16896, 4)
                        sLine = ":" & sRec & sAdr & sTyp
                        Chk = CInt("&H" & sRec) + (Int((st * 2 + 16896) / 256) And &HFF) + (st * 2 + 16896 And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要
                        For j = 0 To 7
                            sDat = sDat & Dec2Hex(Val(EEData(st + j)), 2) & "00"
                            Chk += EEData(st + j)
                        Next j
                        ' The same two's complement as elsewhere, taken here as Not of the low
                        ' byte plus one. For a sum of &H2D5, the low byte &HD5 gives &H2A + 1 =
                        ' &H2B, which matches &H100 - &HD5 = &H2B.
                        Chk = ((Not Chk And &HFF) + 1)
                        If SaveSpace = True Then
                            sChK = Dec2Hex(Chk, 2)
                            sLine = (sLine & sDat & sChK)
                            If SaveFile Then
                                PrintLine(1, sLine)
                            Else
                                Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                            End If
                        ElseIf sDat <> "FF00FF00FF00FF00FF00FF00FF00FF00" Then
                            sChK = Dec2Hex(Chk, 2)
                            sLine = (sLine & sDat & sChK)
                            If SaveFile Then
                                PrintLine(1, sLine)
                            Else
                                Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                            End If
                        End If
                    Next st
                End If
                ' Written unconditionally at twice Config1Mem, low byte first, like the 12-bit
                ' record.
                sRec = "02"
                sTyp = "00"
                sDat = ""
                sLine = ""
                sAdr = Dec2Hex(2 * Device.Config1Mem, 4)
                sDat = Dec2Hex(Device.Config1, 4)
                sDat = Mid(sDat, 3, 2) & Mid(sDat, 1, 2)
                Chk = (Int(Device.Config1 / 256) And &HFF) + (Device.Config1 And &HFF)
                Chk = Chk + CInt("&H" & sRec) + (Int(2 * Device.Config1Mem / 256) And &HFF) + (2 * Device.Config1Mem And &HFF) + CInt("&H" & sTyp)
                sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                sLine = (":" & sRec & sAdr & sTyp & sDat & sChK)
                If SaveFile Then
                    PrintLine(1, sLine)
                Else
                    Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                End If

                ' Reuses sRec 02 and sTyp 00 from the first configuration record. Devices with
                ' Config2Mem = 0 get no second line.
                If Device.Config2Mem > 0 Then
                    sLine = ""
                    sAdr = Dec2Hex(2 * Device.Config2Mem, 4)
                    sDat = Dec2Hex(Device.Config2, 4)
                    sDat = Mid(sDat, 3, 2) & Mid(sDat, 1, 2)
                    Chk = (Int(Device.Config2 / 256) And &HFF) + (Device.Config2 And &HFF)
                    Chk = Chk + CInt("&H" & sRec) + (Int(2 * Device.Config2Mem / 256) And &HFF) + (2 * Device.Config2Mem And &HFF) + CInt("&H" & sTyp)
                    sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                    sLine = (":" & sRec & sAdr & sTyp & sDat & sChK)
                    If SaveFile Then
                        PrintLine(1, sLine)
                    Else
                        Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                    End If
                End If

                sRec = "08"
                sTyp = "00"
                sDat = ""
                sLine = ""
                sChK = ""
                Chk = 0
                sAdr = Dec2Hex(2 * Device.UserIDadr, 4)
                sLine = ":" & sRec & sAdr & sTyp
                Chk = CInt("&H" & sRec) + (Int(2 * Device.UserIDadr / 256) And &HFF) + (2 * Device.UserIDadr And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要

                For st = 0 To 2 * Device.UserIDsize - 1
                    sDat = (sDat & Dec2Hex(Device.UserID(st), 2))
                    Chk += Device.UserID(st)
                Next st
                If SaveSpace = True Then
                    sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                    sLine = (sLine & sDat & sChK)
                    If SaveFile Then
                        PrintLine(1, sLine)
                    Else
                        Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                    End If
                ElseIf sDat <> "FFFFFFFFFFFFFFFF" Then
                    sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                    sLine = (sLine & sDat & sChK)
                    If SaveFile Then
                        PrintLine(1, sLine)
                    Else
                        Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                    End If
                End If
            End If

            '**16bitCore**
            If Device.Core = &H10 Then
                ' For the 16-bit core, addresses are bytes, so the loop bound is CodeMem itself,
                ' not 2*CodeMem as in the branches above. Type-4 lines at each 64 KB boundary are
                ' written the same way.
                For st = 0 To Device.CodeMem Step 16
                    If st > 65535 Then
                        If (st Mod 65536) = 0 Then
                            If SaveFile Then
                                PrintLine(1, ":02000004" & Dec2Hex(Int((st / 65536) And 65535), 4) & Dec2Hex((256 - (6 + ((st / 65536) And 65535))) And &HFF, 2))
                            Else
                                Main.RichTextBoxHexFile.AppendText(":02000004" & Dec2Hex(Int((st / 65536) And 65535), 4) & Dec2Hex((256 - (6 + ((st / 65536) And 65535))) And &HFF, 2) & vbCrLf)
                            End If
                        End If
                    End If
                    Adr0 = st - 65536
                    sRec = "10"
                    sTyp = "00"
                    sDat = ""
                    sLine = ""
                    sChK = ""
                    Chk = 0
                    sAdr = Dec2Hex(st And &HFFFF, 4)
                    sLine = ":" & sRec & sAdr & sTyp
                    Chk = CInt("&H" & sRec) + (Int(st / 256) And &HFF) + (st And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要
                    For j = st To st + 15
                        sDat = (sDat & Dec2Hex(Val(Code(j)), 2))
                        Chk += Code(j)
                    Next j
                    If SaveSpace = True Then
                        sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                        sLine = (sLine & sDat & sChK)
                        If SaveFile Then
                            PrintLine(1, sLine)
                        Else
                            Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                        End If
                    ElseIf sDat <> "FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF" Then
                        sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                        sLine = (sLine & sDat & sChK)
                        If SaveFile Then
                            PrintLine(1, sLine)
                        Else
                            Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                        End If
                    End If
                Next st
                ' EEPROM goes under upper word &H00F0, with checksum &H100 - (2 + 4 + &HF0) =
                ' &H0A. This matches the &HF00000 region the reader maps to EEData, and each
                ' record address equals its EEData index.
                If Device.DataMem > 0 Then
                    If SaveFile Then
                        PrintLine(1, ":0200000400F00A")
                    Else
                        Main.RichTextBoxHexFile.AppendText(":0200000400F00A" & vbCrLf)
                    End If
                    For st = 0 To Device.DataMem Step 16
                        sRec = "10"
                        sTyp = "00"
                        sDat = ""
                        sLine = ""
                        sChK = ""
                        Chk = 0
                        sAdr = Dec2Hex(st, 4)
                        sLine = ":" & sRec & sAdr & sTyp
                        Chk = CInt("&H" & sRec) + (Int(st / 256) And &HFF) + (st And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要
                        For j = st To st + 15
                            sDat = (sDat & Dec2Hex(Val(EEData(j)), 2))
                            Chk += EEData(j)
                        Next j
                        If SaveSpace = True Then
                            sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                            sLine = (sLine & sDat & sChK)
                            If SaveFile Then
                                PrintLine(1, sLine)
                            Else
                                Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                            End If
                        ElseIf sDat <> "FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF" Then
                            sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                            sLine = (sLine & sDat & sChK)
                            If SaveFile Then
                                PrintLine(1, sLine)
                            Else
                                Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                            End If
                        End If
                    Next st
                End If

                If SaveFile Then
                    ' Configuration goes under upper word &H0030, with checksum &H100 - &H36 =
                    ' &HCA. The single record that follows, count &H0E, carries the seven
                    ' CfgL/CfgH pairs, low byte first.
                    PrintLine(1, ":020000040030CA")
                Else
                    Main.RichTextBoxHexFile.AppendText(":020000040030CA" & vbCrLf)
                End If

                sRec = "0E"
                sTyp = "00"
                sDat = ""
                sLine = ""
                sChK = ""
                Chk = 0
                sAdr = Dec2Hex(0, 4)
                sLine = ":" & sRec & sAdr & sTyp
                Chk = CInt("&H" & sRec) + (Int(0 / 256) And &HFF) + (0 And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要

                sDat = Dec2Hex(Device.CfgL(0), 2) : Chk += Device.CfgL(0)
                sDat = sDat & Dec2Hex(Device.CfgH(0), 2) : Chk += Device.CfgH(0)
                sDat = sDat & Dec2Hex(Device.CfgL(1), 2) : Chk += Device.CfgL(1)
                sDat = sDat & Dec2Hex(Device.CfgH(1), 2) : Chk += Device.CfgH(1)
                sDat = sDat & Dec2Hex(Device.CfgL(2), 2) : Chk += Device.CfgL(2)
                sDat = sDat & Dec2Hex(Device.CfgH(2), 2) : Chk += Device.CfgH(2)
                sDat = sDat & Dec2Hex(Device.CfgL(3), 2) : Chk += Device.CfgL(3)
                sDat = sDat & Dec2Hex(Device.CfgH(3), 2) : Chk += Device.CfgH(3)
                sDat = sDat & Dec2Hex(Device.CfgL(4), 2) : Chk += Device.CfgL(4)
                sDat = sDat & Dec2Hex(Device.CfgH(4), 2) : Chk += Device.CfgH(4)
                sDat = sDat & Dec2Hex(Device.CfgL(5), 2) : Chk += Device.CfgL(5)
                sDat = sDat & Dec2Hex(Device.CfgH(5), 2) : Chk += Device.CfgH(5)
                sDat = sDat & Dec2Hex(Device.CfgL(6), 2) : Chk += Device.CfgL(6)
                sDat = sDat & Dec2Hex(Device.CfgH(6), 2) : Chk += Device.CfgH(6)
                sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                sLine = (sLine & sDat & sChK)

                If SaveFile Then
                    PrintLine(1, sLine)
                Else
                    Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                End If

                If SaveFile Then
                    ' User IDs go under upper word &H0020, with checksum &H100 - &H26 = &HDA. The
                    ' record holds eight bytes, and each UserIDn is ORed with UserIDUpper both in
                    ' the data and in the checksum sum.
                    PrintLine(1, ":020000040020DA")
                Else
                    Main.RichTextBoxHexFile.AppendText(":020000040020DA" & vbCrLf)
                End If

                sRec = "08"
                sTyp = "00"
                sDat = ""
                sLine = ""
                sChK = ""
                Chk = 0

                sAdr = Dec2Hex(0, 4)
                sLine = ":" & sRec & sAdr & sTyp
                Chk = CInt("&H" & sRec) + (Int(0 / 256) And &HFF) + (0 And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要

                sDat = Dec2Hex(Device.UserID1 Or Device.UserIDUpper, 2) : Chk += Device.UserID1 Or Device.UserIDUpper
                sDat = sDat & Dec2Hex(Device.UserID2 Or Device.UserIDUpper, 2) : Chk += Device.UserID2 Or Device.UserIDUpper
                sDat = sDat & Dec2Hex(Device.UserID3 Or Device.UserIDUpper, 2) : Chk += Device.UserID3 Or Device.UserIDUpper
                sDat = sDat & Dec2Hex(Device.UserID4 Or Device.UserIDUpper, 2) : Chk += Device.UserID4 Or Device.UserIDUpper
                sDat = sDat & Dec2Hex(Device.UserID5 Or Device.UserIDUpper, 2) : Chk += Device.UserID5 Or Device.UserIDUpper
                sDat = sDat & Dec2Hex(Device.UserID6 Or Device.UserIDUpper, 2) : Chk += Device.UserID6 Or Device.UserIDUpper
                sDat = sDat & Dec2Hex(Device.UserID7 Or Device.UserIDUpper, 2) : Chk += Device.UserID7 Or Device.UserIDUpper
                sDat = sDat & Dec2Hex(Device.UserID8 Or Device.UserIDUpper, 2) : Chk += Device.UserID8 Or Device.UserIDUpper

                sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                sLine = (sLine & sDat & sChK)

                If SaveFile Then
                    PrintLine(1, sLine)
                Else
                    Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                End If
            End If

            '***24bitCore***
            If Device.Core = &H18 Then
                ' For PIC24FJ the configuration words live in program memory, so they are written
                ' into Code before the program records go out. Each masked word is stored low
                ' byte, then high byte, then two zero bytes, at twice its word address; a masked
                ' Config1 of &H3F7F puts &H7F then &H3F there. Shift binds tighter than And, so
                ' the high byte is (value >> 8) And &HFF.
                If Device.Family = PIC24FJ Then
                    If Device.Config3Mem > 0 Then
                        Code(Device.Config3Mem * 2) = Device.Config3 And Device.MaskConfig3 And &HFF
                        Code(Device.Config3Mem * 2 + 1) = (Device.Config3 And Device.MaskConfig3) >> 8 And &HFF
                        Code(Device.Config3Mem * 2 + 2) = 0 : Code(Device.Config3Mem * 2 + 3) = 0
                    End If
                    Code(Device.Config2Mem * 2) = Device.Config2 And Device.MaskConfig2 And &HFF
                    Code(Device.Config2Mem * 2 + 1) = (Device.Config2 And Device.MaskConfig2) >> 8 And &HFF
                    Code(Device.Config2Mem * 2 + 2) = 0 : Code(Device.Config2Mem * 2 + 3) = 0
                    Code(Device.Config1Mem * 2) = Device.Config1 And Device.MaskConfig1 And &HFF
                    Code(Device.Config1Mem * 2 + 1) = (Device.Config1 And Device.MaskConfig1) >> 8 And &HFF
                    Code(Device.Config1Mem * 2 + 2) = 0 : Code(Device.Config1Mem * 2 + 2) = 0
                End If

                ' Covers byte addresses up to 2*(CodeMem+2) - 1, the same limit the reader uses.
                ' Each 16-byte record carries four instructions, and a blank record is FFFFFF00
                ' four times.
                For st = 0 To 2 * (Device.CodeMem + 2) - 1 Step 16

                    If st > 65535 Then
                        If (st Mod 65536) = 0 Then
                            If SaveFile Then
                                PrintLine(1, ":02000004" & Dec2Hex(Int((st / 65536) And 65535), 4) & Dec2Hex((256 - (6 + ((st / 65536) And 65535))) And &HFF, 2))
                            Else
                                Main.RichTextBoxHexFile.AppendText(":02000004" & Dec2Hex(Int((st / 65536) And 65535), 4) & Dec2Hex((256 - (6 + ((st / 65536) And 65535))) And &HFF, 2) & vbCrLf)
                            End If
                        End If
                    End If
                    Adr0 = st - 65536
                    sRec = "10"
                    sTyp = "00"
                    sDat = ""
                    sLine = ""
                    sChK = ""
                    Chk = 0
                    sAdr = Dec2Hex(st And &HFFFF, 4)
                    sLine = ":" & sRec & sAdr & sTyp
                    Chk = CInt("&H" & sRec) + (Int(st / 256) And &HFF) + (st And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要
                    ' Step 4 walks one instruction at a time. Bytes j, j+1 and j+2 come from Code,
                    ' and the fourth is a literal zero whatever Code holds there, which is also
                    ' why Chk adds nothing for it.
                    For j = st To st + 15 Step 4
                        sDat = (sDat & Dec2Hex(Val(Code(j)), 2))
                        Chk += Code(j)
                        sDat = (sDat & Dec2Hex(Val(Code(j + 1)), 2))
                        Chk += Code(j + 1)
                        sDat = (sDat & Dec2Hex(Val(Code(j + 2)), 2))
                        Chk += Code(j + 2)
                        sDat = (sDat & Dec2Hex(0, 2))
                        Chk += 0
                    Next j
                    If SaveSpace = True Then
                        sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                        sLine = (sLine & sDat & sChK)
                        If SaveFile Then
                            PrintLine(1, sLine)
                        Else
                            Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                        End If
                    ElseIf sDat <> "FFFFFF00FFFFFF00FFFFFF00FFFFFF00" Then
                        sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                        sLine = (sLine & sDat & sChK)
                        If SaveFile Then
                            PrintLine(1, sLine)
                        Else
                            Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                        End If
                    End If

                Next st
                ' EEPROM goes under upper word &H00FF; the low byte of 2 + 4 + &HFF is &H05, so
                ' the checksum is &HFB. The data, 2*DataMem bytes, is taken straight from EEData.
                ' A blank record is FFFF0000 repeated.
                If Device.DataMem > 0 Then
                    If SaveFile Then
                        PrintLine(1, ":0200000400FFFB")
                    Else
                        Main.RichTextBoxHexFile.AppendText(":0200000400FFFB" & vbCrLf)
                    End If
                    ' Example: 2*DataMemAdr = &HFFF800 gives Counter = &HF800, the first EEPROM
                    ' record address. Later records step up from it by 16.
                    Counter = Device.DataMemAdr * 2 And &HFFFF
                    For st = 0 To Device.DataMem * 2 - 1 Step 16
                        sRec = "10"
                        sTyp = "00"
                        sDat = ""
                        sLine = ""
                        sChK = ""
                        Chk = 0
                        sAdr = Dec2Hex(st + Counter, 4)
                        sLine = ":" & sRec & sAdr & sTyp
                        Chk = CInt("&H" & sRec) + (Int((st + Counter) / 256) And &HFF) + (st + Counter And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要

                        For j = st To st + 15
                            sDat = (sDat & Dec2Hex(Val(EEData(j)), 2))
                            Chk += EEData(j)
                        Next j

                        If SaveSpace = True Then
                            sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                            sLine = (sLine & sDat & sChK)
                            If SaveFile Then
                                PrintLine(1, sLine)
                            Else
                                Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                            End If
                        ElseIf sDat <> "FFFF0000FFFF0000FFFF0000FFFF0000" Then
                            sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                            sLine = (sLine & sDat & sChK)
                            If SaveFile Then
                                PrintLine(1, sLine)
                            Else
                                Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                            End If
                        End If
                    Next st
                End If

                ' PIC24FJ stops here. Its configuration already went out inside the program
                ' records, so it writes the end record, closes the file, logs and leaves.
                If Device.Family = PIC24FJ Then
                    If SaveFile Then
                        PrintLine(1, ":00000001FF")
                        FileClose(1) '*** ファイルをクローズ ***
                        Language.Info = "バッファの内容を" & Myfile & "に保存しました。"
                        Language.UpdateInfo()
                        Language.UpdateMsg("I")
                    Else
                        Main.RichTextBoxHexFile.AppendText(":00000001FF" & vbCrLf)
                    End If
                    Exit Sub
                End If

                ' The configuration window goes under upper word &H01F0, with checksum &H100 - (2
                ' + 4 + 1 + &HF0) = &H09. The first record, count &H10, holds CfgL/CfgH words 0 to
                ' 3, each as low byte, high byte and a zero field of two bytes, the four-byte
                ' spacing the 24-bit readers expect.
                If SaveFile Then
                    PrintLine(1, ":0200000401F009")
                Else
                    Main.RichTextBoxHexFile.AppendText(":0200000401F009" & vbCrLf)
                End If

                sRec = "10"
                sTyp = "00"
                sDat = ""
                sLine = ""
                sChK = ""
                Chk = 0
                sAdr = Dec2Hex(0, 4)
                sLine = ":" & sRec & sAdr & sTyp
                Chk = CInt("&H" & sRec) + (Int(0 / 256) And &HFF) + (0 And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要

                sDat = Dec2Hex(Device.CfgL(0), 2) : Chk += Device.CfgL(0)
                sDat = sDat & Dec2Hex(Device.CfgH(0), 2) : Chk += Device.CfgH(0)
                sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0
                sDat = sDat & Dec2Hex(Device.CfgL(1), 2) : Chk += Device.CfgL(1)
                sDat = sDat & Dec2Hex(Device.CfgH(1), 2) : Chk += Device.CfgH(1)
                sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0
                sDat = sDat & Dec2Hex(Device.CfgL(2), 2) : Chk += Device.CfgL(2)
                sDat = sDat & Dec2Hex(Device.CfgH(2), 2) : Chk += Device.CfgH(2)
                sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0
                sDat = sDat & Dec2Hex(Device.CfgL(3), 2) : Chk += Device.CfgL(3)
                sDat = sDat & Dec2Hex(Device.CfgH(3), 2) : Chk += Device.CfgH(3)
                sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0
                sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                sLine = (sLine & sDat & sChK)

                If SaveFile Then
                    PrintLine(1, sLine)
                Else
                    Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                End If

                ' The second configuration record at &H10 carries either four words (count &H10)
                ' or three (count &H0C).
                If Device.Family = dsPIC30F Then         'dsPIC30F10x0/20x0/30x0
                    If Device.DevName = "dsPIC30F1010" Or Device.DevName = "dsPIC30F2020" Or Device.DevName = "dsPIC30F2023" Then
                        sRec = "10"
                    Else
                        sRec = "0C"       'dsPIC30F4x3 & 501x/601x/602x/603x
                    End If
                Else
                    sRec = "10"          'dsPIC30F50xx/60xx
                End If

                sTyp = "00"
                sDat = ""
                sLine = ""
                sChK = ""
                Chk = 0

                sAdr = Dec2Hex(&H10, 4)
                sLine = ":" & sRec & sAdr & sTyp
                ' The address high byte is 0 because &H10 is below 256.
                Chk = CInt("&H" & sRec) + (Int(0 / 256) And &HFF) + (&H10 And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要

                sDat = Dec2Hex(Device.CfgL(4), 2) : Chk += Device.CfgL(4)
                sDat = sDat & Dec2Hex(Device.CfgH(4), 2) : Chk += Device.CfgH(4)
                sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0
                sDat = sDat & Dec2Hex(Device.CfgL(5), 2) : Chk += Device.CfgL(5)
                sDat = sDat & Dec2Hex(Device.CfgH(5), 2) : Chk += Device.CfgH(5)
                sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0
                sDat = sDat & Dec2Hex(Device.CfgL(6), 2) : Chk += Device.CfgL(6)
                sDat = sDat & Dec2Hex(Device.CfgH(6), 2) : Chk += Device.CfgH(6)
                sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0

                ' Adds the fourth word under the same condition that chose count &H10 above,
                ' keeping the count equal to the data length. Other dsPIC30F parts get three words
                ' and count &H0C.
                If (Device.Family <> dsPIC30F) Or (Device.DevName = "dsPIC30F1010" Or Device.DevName = "dsPIC30F2020" Or Device.DevName = "dsPIC30F2023") Then
                    sDat = sDat & Dec2Hex(Device.CfgL(7), 2) : Chk += Device.CfgL(7)
                    sDat = sDat & Dec2Hex(Device.CfgH(7), 2) : Chk += Device.CfgH(7)
                    sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0
                End If

                sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                sLine = (sLine & sDat & sChK)

                If SaveFile Then
                    PrintLine(1, sLine)
                Else
                    Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                End If

                ' PIC24FK has no user ID or UnitID records, so its output ends after the
                ' configuration words.
                If Device.Family = PIC24FK Then
                    If SaveFile Then
                        PrintLine(1, ":00000001FF")
                        FileClose(1) '*** ファイルをクローズ ***
                        Language.Info = "バッファの内容を" & Myfile & "に保存しました。"
                        Language.UpdateInfo()
                        Language.UpdateMsg("I")
                    Else
                        Main.RichTextBoxHexFile.AppendText(":00000001FF" & vbCrLf)
                    End If
                    Exit Sub
                End If

                ' Families other than dsPIC30F reach this point; of the named ones that means
                ' dsPIC33F and PIC24H, since PIC24FJ and PIC24FK have already left. They get a
                ' user ID record at &H20. In Like, ? matches one character and * any run, so a
                ' name with two characters between "dsPIC33FJ" and "GS" gets two words (8 bytes)
                ' and others get four (16 bytes).
                If Device.Family <> dsPIC30F Then

                    If Device.DevName Like "dsPIC33FJ??GS*" Then
                        sRec = "08"
                    Else
                        sRec = "10"          'dsPIC30F50xx/60xx
                    End If

                    sTyp = "00"
                    sDat = ""
                    sLine = ""
                    sChK = ""
                    Chk = 0

                    sAdr = Dec2Hex(&H20, 4)
                    sLine = ":" & sRec & sAdr & sTyp
                    Chk = CInt("&H" & sRec) + (Int(0 / 256) And &HFF) + (&H20 And &HFF) + CInt("&H" & sTyp) 'ヘキサ値のとき"&H"が必要

                    ' Each user ID word is written as the ID's low byte followed by three zero
                    ' bytes, matching the four-byte slots the configuration window uses.
                    sDat = Dec2Hex((Device.UserID1 And &HFF), 2) : Chk += Device.UserID1 And &HFF
                    sDat = sDat & Dec2Hex(0 And &HFF, 2) : Chk += 0
                    sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0
                    sDat = sDat & Dec2Hex((Device.UserID2 And &HFF), 2) : Chk += Device.UserID2 And &HFF
                    sDat = sDat & Dec2Hex(0 And &HFF, 2) : Chk += 0
                    sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0

                    ' Names matching the pattern stop after two user ID words, so their data
                    ' length agrees with the 08 count chosen above.
                    If Device.DevName Like "dsPIC33FJ??GS*" Then
                    Else                                        'dsPIC33FJ03/06/09/12GPx0x/MCx0x/MCHxx またはフラッシュ・メモリの場合
                        sDat = sDat & Dec2Hex((Device.UserID3 And &HFF), 2) : Chk += Device.UserID3 And &HFF
                        sDat = sDat & Dec2Hex(0 And &HFF, 2) : Chk += 0
                        sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0
                        sDat = sDat & Dec2Hex((Device.UserID4 And &HFF), 2) : Chk += Device.UserID4 And &HFF
                        sDat = sDat & Dec2Hex(0 And &HFF, 2) : Chk += 0
                        sDat = sDat & Dec2Hex(0 And &HFF, 4) : Chk += 0 + 0
                    End If

                    sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                    sLine = (sLine & sDat & sChK)

                    If SaveFile Then
                        PrintLine(1, sLine)
                    Else
                        Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                    End If

                End If

                ' The UnitID block is written only when Device.Family equals &H30F. It goes under
                ' upper word &H0100 (checksum &H100 - 7 = &HF9) as eight records at &HB80 + 16*st,
                ' each holding four UnitID entries, covering UnitID(0) to UnitID(31).
                If Device.Family = &H30F Then
                    If SaveFile Then
                        PrintLine(1, ":020000040100F9")
                    Else
                        Main.RichTextBoxHexFile.AppendText(":020000040100F9" & vbCrLf)
                    End If
                    sRec = "10"
                    sTyp = "00"
                    For st = 0 To 7
                        sLine = ""
                        sDat = ""
                        sChK = ""
                        Chk = 0
                        sAdr = Dec2Hex(st * 16 + 2944, 4)
                        sLine = ":" & sRec & sAdr & sTyp
                        Chk = CInt("&H" & sRec) + (Int((st * 16 + 2944) / 256) And &HFF) + (st * 16 + 2944 And &HFF) + CInt("&H" & sTyp)
                        ' Each entry becomes three little-endian bytes plus a 00 pad, so &H123456
                        ' is written 56 34 12 00. 読み込み処理Ｓ reverses that order when it reads
                        ' UnitIDs back.
                        A3 = Device.UnitID(st * 4) >> 16 And &HFF
                        A2 = Device.UnitID(st * 4) >> 8 And &HFF
                        A1 = Device.UnitID(st * 4) And &HFF
                        sDat = sDat & Dec2Hex(A1, 2) & Dec2Hex(A2, 2) & Dec2Hex(A3, 2) & "00"
                        Chk = Chk + A1 + A2 + A3
                        A3 = Device.UnitID(st * 4 + 1) >> 16 And &HFF
                        A2 = Device.UnitID(st * 4 + 1) >> 8 And &HFF
                        A1 = Device.UnitID(st * 4 + 1) And &HFF
                        sDat = sDat & Dec2Hex(A1, 2) & Dec2Hex(A2, 2) & Dec2Hex(A3, 2) & "00"
                        Chk = Chk + A1 + A2 + A3
                        A3 = Device.UnitID(st * 4 + 2) >> 16 And &HFF
                        A2 = Device.UnitID(st * 4 + 2) >> 8 And &HFF
                        A1 = Device.UnitID(st * 4 + 2) And &HFF
                        sDat = sDat & Dec2Hex(A1, 2) & Dec2Hex(A2, 2) & Dec2Hex(A3, 2) & "00"
                        Chk = Chk + A1 + A2 + A3
                        A3 = Device.UnitID(st * 4 + 3) >> 16 And &HFF
                        A2 = Device.UnitID(st * 4 + 3) >> 8 And &HFF
                        A1 = Device.UnitID(st * 4 + 3) And &HFF
                        sDat = sDat & Dec2Hex(A1, 2) & Dec2Hex(A2, 2) & Dec2Hex(A3, 2) & "00"
                        Chk = Chk + A1 + A2 + A3

                        sChK = Dec2Hex((256 - (Chk And &HFF)) And &HFF, 2)
                        sLine = (sLine & sDat & sChK)
                        If SaveFile Then
                            PrintLine(1, sLine)
                        Else
                            Main.RichTextBoxHexFile.AppendText(sLine & vbCrLf)
                        End If

                    Next st
                End If

            End If

            ' End-of-file record: count 0, address 0, type 1, and checksum &H100 - 1 = &HFF.
            ' Closing here happens only on success; the Catch closes on failure.
            If SaveFile Then
                PrintLine(1, ":00000001FF")
                FileClose(1) '*** ファイルをクローズ ***
                Language.Info = "バッファの内容を" & Myfile & "に保存しました。"
                Language.UpdateInfo()
                Language.UpdateMsg("I")
            Else
                Main.RichTextBoxHexFile.AppendText(":00000001FF" & vbCrLf)
            End If

        Catch ex As Exception
            ' Errors during a text-box preview are swallowed without any message. For a file, the
            ' handle is closed, a log line is written and the full exception text is shown.
            If SaveFile Then
                FileClose(1)
                Language.Info = Myfile & " への書き込みエラーです。"
                Language.UpdateInfo()
                Language.UpdateMsg("C")
                MsgBox(ex.ToString, vbCritical)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Alternate loader for ファイル名. Core &amp;H8 reads 'S'-prefixed lines, Cores &amp;HC and &amp;HE
    ''' ignore type-4 offsets, and Cores &amp;H10 and &amp;H18 switch region only on the exact
    ''' type-4 lines 保存処理 writes. It does not screen characters and logs errors without a message
    ''' box. Being a Sub, it reports no success. File 1 is closed in Finally, and Code is pointed at
    ''' CodeInHex even after an error.
    ''' </summary>
    Public Sub 読み込み処理Ｓ()

        Dim st As String, i As Integer
        Dim S1 As Integer, S2 As Integer
        Dim Hi As Integer, Lo As Integer, Adr As Integer, Typ As Integer
        ' Integer here, unlike the Long used in 読み込み処理.
        Dim BaseAdr As Integer = 0
        Dim BaseAdrO As Integer = 0
        Dim ConfigExist As Boolean = False
        Dim Data As Byte
        Dim EOFflag As Integer

        Device.Config1 = 0
        Device.Config2 = 0
        Device.CfgH(0) = 0
        Device.CfgL(0) = 0
        Device.CfgH(1) = 0
        Device.CfgL(1) = 0
        Device.CfgH(2) = 0
        Device.CfgL(2) = 0
        Device.CfgH(3) = 0
        Device.CfgL(3) = 0
        Device.CfgH(4) = 0
        Device.CfgL(4) = 0
        Device.CfgH(5) = 0
        Device.CfgL(5) = 0
        Device.CfgH(6) = 0
        Device.CfgL(6) = 0

        Try
            FileOpen(1, ファイル名, OpenMode.Input)

            If Device.Core = &H8 Then

                Do Until EOF(1) Or EOFflag = 1
                    st = (LineInput(1)).ToUpper()
                    ' Only the first 'S' line is used: EOFflag is set before its bytes are stored,
                    ' so the loop ends right after it. The type digit selects nothing. The address
                    ' and data are taken from the same columns as Intel records, and the bytes go
                    ' straight to EEData.
                    If Mid(st, 1, 1) = "S" Then
                        Lo = Val("&H" & Mid(st, 2, 1))
                        Hi = Val("&H" & Mid(st, 3, 2))
                        Select Case Lo
                            Case 0
                            Case 1
                            Case 2
                            Case 3
                            Case 4
                            Case 5
                            Case 6
                            Case 7
                            Case 8
                            Case 9
                        End Select
                        EOFflag = 1
                        Adr = Convert.ToInt32(Mid(st, 4, 4), 16)
                        For i = 0 To Hi - 1
                            BaseAdr = BaseAdrO + Adr + i
                            Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                            EEData(BaseAdr) = Data
                        Next i
                    End If
                Loop
            End If

            If Device.Core = &HC Then

                Do Until EOF(1) Or EOFflag = 1
                    st = (LineInput(1)).ToUpper()
                    If Mid(st, 1, 1) = ":" Then
                        Hi = Val("&H" & Mid(st, 2, 2))
                        Lo = Val("&H" & Mid(st, 8, 2))

                        Adr = Convert.ToInt32(Mid(st, 4, 4), 16)
                        ' Types 2, 3 and 4 fall into empty cases, so no upper-address offset is
                        ' ever applied. Every address is the record's 16-bit field plus i.
                        Select Case Lo
                            Case 2
                            Case 3
                            Case 4
                            Case 0  '通常データ
                                For i = 0 To Hi - 1
                                    BaseAdr = Adr + i
                                    Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                    ' Routing from here down matches the 12-bit branch of 読み込み処理,
                                    ' in the same first-match order.
                                    If BaseAdr < 2 * (Device.CodeMem + 1) Then
                                        CodeInHex(BaseAdr) = Data
                                    ElseIf BaseAdr >= 2 * Device.DataMemAdr And BaseAdr <= 2 * (Device.DataMemAdr + Device.DataMem) Then
                                        If Device.DataMem > 0 Then
                                            CodeInHex(BaseAdr) = Data
                                        End If
                                    ElseIf BaseAdr >= 2 * Device.UserIDadr And BaseAdr < 2 * (Device.UserIDadr + Device.UserIDsize) Then
                                        Device.UserID(BaseAdr - 2 * Device.UserIDadr) = Data
                                    ElseIf BaseAdr = &H1FFE Then
                                        Device.CfgL(0) = Data
                                        ConfigExist = True
                                    ElseIf BaseAdr = &H1FFF Then
                                        Device.CfgH(0) = Data

                                    End If
                                Next i
                            Case 1  'End of File
                                EOFflag = 1
                        End Select
                    End If
                Loop

                Device.OsccalL = CodeInHex(2 * Device.CalMem)
                Device.OsccalH = CodeInHex(2 * Device.CalMem + 1)
                Device.Osccal1 = Device.OsccalH * &H100 + Device.OsccalL

                Device.HexConfig1 = Device.bufConfig1

                If (Device.CfgH(0) * &H100 + Device.CfgL(0)) <> 0 Then  'Hex ファイルにコンフィグワードがある。
                    Device.bufConfig1 = Device.CfgH(0) * &H100 + Device.CfgL(0)

                ElseIf (Device.CfgH(0) * &H100 + Device.CfgL(0)) = 0 And ConfigExist = False Then 'Hex ファイルにコンフィグワードがない
                    Language.Info = "Hexファイル中にコンフィグワードがふくまれていません。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                    Device.bufConfig1 = &HFFF

                End If

            End If


            If Device.Core = &HE Then

                Do Until EOF(1) Or EOFflag = 1
                    st = (LineInput(1)).ToUpper()
                    If Mid(st, 1, 1) = ":" Then
                        Hi = Val("&H" & Mid(st, 2, 2))
                        Lo = Val("&H" & Mid(st, 8, 2))
                        Adr = Convert.ToInt32(Mid(st, 4, 4), 16)
                        Select Case Lo
                            Case 2
                            Case 3
                            Case 4
                            Case 0  '通常データ
                                For i = 0 To Hi - 1
                                    ' Same routing as the 14-bit branch of 読み込み処理, except that
                                    ' user ID bytes fill only UserID, not UserID1..4.
                                    BaseAdr = Adr + i
                                    Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                    If BaseAdr < 2 * (Device.CodeMem + 1) Then
                                        CodeInHex(BaseAdr) = Data
                                    ElseIf BaseAdr >= &H4200 And BaseAdr <= &H47FF And BaseAdr Mod 2 = 0 Then
                                        If Device.DataMem > 0 Then
                                            EEData((BaseAdr - &H4200) \ 2) = Data
                                        End If
                                    ElseIf BaseAdr >= &H4000 And BaseAdr < &H4008 Then
                                        Device.UserID(BaseAdr - &H4000) = Data  '&H4000～&H4001 のデータは 17Fxx の場合、通常データとして読み込まれる。
                                    ElseIf BaseAdr = 2 * Device.Config1Mem Then
                                        Device.CfgL(0) = Data
                                        ConfigExist = True
                                    ElseIf BaseAdr = 2 * Device.Config1Mem + 1 Then
                                        Device.CfgH(0) = Data
                                    ElseIf BaseAdr = 2 * Device.Config2Mem Then
                                        Device.CfgL(1) = Data
                                    ElseIf BaseAdr = 2 * Device.Config2Mem + 1 Then
                                        Device.CfgH(1) = Data
                                    End If

                                    '評価用
                                    If BaseAdr >= &H4000 And BaseAdr <= &H41FE Then
                                        TestMemData(BaseAdr - &H4000) = Data
                                    ElseIf BaseAdr = &H4001 Then
                                        TestMemData(BaseAdr - &H4000 + 1) = Data
                                    End If


                                Next i
                            Case 1  'End of File
                                EOFflag = 1
                        End Select
                    End If
                Loop

                Device.OsccalL = CodeInHex(2 * Device.CalMem)
                Device.OsccalH = CodeInHex(2 * Device.CalMem + 1)
                Device.Osccal1 = Device.OsccalH * &H100 + Device.OsccalL

                ' Same three-way rule as in 読み込み処理. A non-zero word replaces the buffer. An absent
                ' low byte gives &H3FFF with a warning. A stored 0000 changes nothing.
                If (Device.CfgH(0) * &H100 + Device.CfgL(0)) <> 0 Then  'Hex ファイルにコンフィグワードがある。
                    Device.bufConfig1 = Device.CfgH(0) * &H100 + Device.CfgL(0)
                    Device.HexConfig1 = Device.bufConfig1

                ElseIf (Device.CfgH(0) * &H100 + Device.CfgL(0)) = 0 And ConfigExist = False Then 'Hex ファイルにコンフィグワードがない
                    Language.Info = "Hexファイル中にコンフィグワードがふくまれていません。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                    Language.Info = "コンフィグワードを3FFFhに設定しました。"
                    Language.UpdateInfo()
                    Device.bufConfig1 = &H3FFF
                    Device.HexConfig1 = Device.bufConfig1

                End If

                If (Device.CfgH(1) * &H100 + Device.CfgL(1)) <> 0 Then  'Hex ファイルにコンフィグワード２がある。
                    Device.bufConfig2 = Device.CfgH(1) * &H100 + Device.CfgL(1)
                    Device.HexConfig2 = Device.bufConfig2


                ElseIf (Device.CfgH(1) * &H100 + Device.CfgL(1)) = 0 And Device.Config2Mem <> 0 Then  'Hex ファイルにコンフィグワード２がない
                    Device.bufConfig2 = &H3FFF
                    Language.Info = "Hexファイル中にコンフィグワード２がふくまれていません。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                    Language.Info = "コンフィグワード２を3FFFhに設定しました。"
                    Language.UpdateInfo()
                    Device.HexConfig2 = Device.bufConfig2

                End If


            End If

            ' lc records which region the last recognised type-4 line selected: 1 for program
            ' (0000), 2 for EEPROM (00F0), 3 for configuration (0030), 4 for user IDs (0020). A
            ' type-4 line with any other upper word leaves lc unchanged. Data before the first
            ' marker is ignored because lc starts at 0.
            If Device.Core = &H10 Then

                Dim lc As Integer = 0

                Do Until EOF(1) Or EOFflag = 1
                    st = (LineInput(1)).ToUpper()
                    If Mid(st, 1, 1) = ":" And Len(st) >= 11 Then
                        Hi = Val("&H" & Mid(st, 2, 2))
                        Adr = Convert.ToInt32(Mid(st, 4, 4), 16)
                        Lo = Val("&H" & Mid(st, 8, 2))
                        If st = ":020000040000FA" Then
                            lc = 1
                        ElseIf st = ":0200000400F00A" Then
                            lc = 2
                        ElseIf st = ":020000040030CA" Then
                            lc = 3
                        ElseIf st = ":020000040020DA" Then
                            lc = 4
                        End If

                        If lc = 1 Then
                            Select Case Lo
                                Case 0  '通常データ
                                    For i = 0 To Hi - 1
                                        BaseAdr = Adr + i
                                        Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                        ' Bytes below 2*(CodeMem+1) are stored. The byte at
                                        ' exactly that address raises the warning box, and bytes
                                        ' further out are dropped silently.
                                        If BaseAdr < 2 * (Device.CodeMem + 1) Then
                                            CodeInHex(BaseAdr) = Data
                                        ElseIf BaseAdr = 2 * (Device.CodeMem + 1) Then
                                            Language.Info = "このHexファイルのプログラムメモリのアドレスはメモリ範囲を超えています！"
                                            Language.UpdateInfo()
                                            Language.UpdateMsg("C")
                                            MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                        End If
                                    Next i
                            End Select
                        End If

                        If lc = 2 Then
                            Select Case Lo
                                Case 0  '通常データ
                                    For i = 0 To Hi - 1
                                        BaseAdr = Adr + i
                                        Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                        ' The record address is used directly as the EEData index.
                                        ' An index past 4095 throws, is logged, and stops the
                                        ' read.
                                        EEData(BaseAdr) = Data
                                    Next i
                            End Select
                        End If

                        If lc = 3 Then
                            Select Case Lo
                                Case 0  '通常データ
                                    If st <> ":020000040030CA" Then

                                        ' A configuration record is expected to carry exactly 14
                                        ' bytes, seven pairs. Any other count gives a warning box
                                        ' quoting the line, but the bytes are still stored by
                                        ' address below.
                                        If Hi <> 14 Then
                                            Language.Info = "Hexファイル中のコンフィギュレーション・ワードの記述が不正確です！"
                                            Language.UpdateInfo()
                                            Language.UpdateMsg("N")
                                            Language.Info = "ワード数の過不足 --> " & st
                                            Language.UpdateInfo()
                                            MsgBox("Hexファイル中のコンフィギュレーション・ワードの記述が不正確です！" & vbCrLf & Language.Info)
                                        End If

                                        ' Here addresses are consecutive: offset 2n is BufL(n) and
                                        ' 2n+1 is BufH(n), so offset 5 is BufH(2). Offsets past 13
                                        ' are ignored.
                                        For i = 0 To Hi - 1
                                            BaseAdr = Adr + i
                                            Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                            If BaseAdr = 0 Then
                                                Device.BufL(0) = Data
                                            ElseIf BaseAdr = 1 Then
                                                Device.BufH(0) = Data
                                            ElseIf BaseAdr = 2 Then
                                                Device.BufL(1) = Data
                                            ElseIf BaseAdr = 3 Then
                                                Device.BufH(1) = Data
                                            ElseIf BaseAdr = 4 Then
                                                Device.BufL(2) = Data
                                            ElseIf BaseAdr = 5 Then
                                                Device.BufH(2) = Data
                                            ElseIf BaseAdr = 6 Then
                                                Device.BufL(3) = Data
                                            ElseIf BaseAdr = 7 Then
                                                Device.BufH(3) = Data
                                            ElseIf BaseAdr = 8 Then
                                                Device.BufL(4) = Data
                                            ElseIf BaseAdr = 9 Then
                                                Device.BufH(4) = Data
                                            ElseIf BaseAdr = 10 Then
                                                Device.BufL(5) = Data
                                            ElseIf BaseAdr = 11 Then
                                                Device.BufH(5) = Data
                                            ElseIf BaseAdr = 12 Then
                                                Device.BufL(6) = Data
                                            ElseIf BaseAdr = 13 Then
                                                Device.BufH(6) = Data
                                            End If
                                        Next i
                                    End If
                            End Select
                        End If

                        If lc = 4 Then
                            Select Case Lo
                                Case 0  '通常データ
                                    ' Records of two bytes or fewer are skipped. Offsets 0 to 7 of
                                    ' a longer record map to UserID1..UserID8.
                                    If Hi > 2 Then
                                        For i = 0 To Hi - 1
                                            BaseAdr = Adr + i
                                            Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                            If BaseAdr = 0 Then
                                                Device.UserID1 = Data
                                            ElseIf BaseAdr = 1 Then
                                                Device.UserID2 = Data
                                            ElseIf BaseAdr = 2 Then
                                                Device.UserID3 = Data
                                            ElseIf BaseAdr = 3 Then
                                                Device.UserID4 = Data
                                            ElseIf BaseAdr = 4 Then
                                                Device.UserID5 = Data
                                            ElseIf BaseAdr = 5 Then
                                                Device.UserID6 = Data
                                            ElseIf BaseAdr = 6 Then
                                                Device.UserID7 = Data
                                            ElseIf BaseAdr = 7 Then
                                                Device.UserID8 = Data
                                            End If
                                        Next i
                                    End If
                            End Select
                        End If
                    End If
                Loop

            End If

            ' Same marker approach for the 24-bit core: upper word 0000 for program, 00FF for
            ' EEPROM, 01F0 for configuration, and 0100 for the executive and UnitID area. One
            ' fixed data line also selects mode 4. UnitIDcount numbers UnitID entries in the order
            ' they are read, regardless of address.
            If Device.Core = &H18 Then
                Dim lc As Integer = 0
                Dim UnitIDcount As Integer = 0
                Dim buf As String

                ConfigExist = False

                Do Until EOF(1) Or EOFflag = 1
                    st = (LineInput(1)).ToUpper()
                    If Mid(st, 1, 1) = ":" And Len(st) >= 11 Then
                        Hi = Val("&H" & Mid(st, 2, 2))
                        Adr = Convert.ToInt32(Mid(st, 4, 4), 16)
                        Lo = Val("&H" & Mid(st, 8, 2))
                        If st = ":020000040000FA" Then
                            lc = 1
                        ElseIf st = ":0200000400FFFB" Then
                            lc = 2
                        ElseIf st = ":0200000401F009" Then
                            lc = 3
                        ElseIf st = ":020000040100F9" Then
                            lc = 4
                        ElseIf st = ":080B780010000000BB000000AA" Then
                            lc = 4
                        End If

                        If lc = 1 Then
                            Select Case Lo
                                Case 0  '通常データ
                                    For i = 0 To Hi - 1
                                        BaseAdr = Adr + i
                                        Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                        ' Bytes below 2*(CodeMem+2) are stored. The byte at
                                        ' exactly that address raises the warning box, and later
                                        ' ones are dropped silently.
                                        If BaseAdr < 2 * (Device.CodeMem + 2) Then
                                            CodeInHex(BaseAdr) = Data
                                        ElseIf BaseAdr = 2 * (Device.CodeMem + 2) Then
                                            Language.Info = "このHexファイルのプログラムメモリのアドレスはメモリ範囲を超えています！"
                                            Language.UpdateInfo()
                                            Language.UpdateMsg("C")
                                            MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                        End If
                                    Next i
                            End Select
                        End If

                        If lc = 2 Then
                            Select Case Lo
                                Case 0  '通常データ
                                    For i = 0 To Hi - 1
                                        BaseAdr = Adr + i
                                        Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                        ' The index is the distance from 2*DataMemAdr, masked to
                                        ' 16 bits, which undoes the writer's Counter offset. With
                                        ' 2*DataMemAdr = &HFFF800, record address &HF810 gives
                                        ' (&HF810 - &HFFF800) And &HFFFF = &H10.
                                        EEData(BaseAdr - (Device.DataMemAdr * 2) And &HFFFF) = Data
                                    Next i
                            End Select
                        End If

                        If lc = 3 Then
                            ' Any record line in mode 3 sets ConfigExist, including the marker
                            ' line itself. A file with the marker but no configuration data
                            ' therefore still skips the defaults below.
                            ConfigExist = True
                            Select Case Lo
                                Case 0  '通常データ
                                    If st <> ":0200000401F009" Then

                                        For i = 0 To Hi - 1
                                            BaseAdr = Adr + i
                                            Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                            ' Uses the writer's four-byte spacing: offsets 4n and
                                            ' 4n+1 fill BufL(n) and BufH(n) for seven words (n =
                                            ' 0..6). Bytes 2 and 3 of each slot, and offsets past
                                            ' 25, are ignored.
                                            If BaseAdr = 0 Then
                                                Device.BufL(0) = Data
                                            ElseIf BaseAdr = 1 Then
                                                Device.BufH(0) = Data
                                            ElseIf BaseAdr = 4 Then
                                                Device.BufL(1) = Data
                                            ElseIf BaseAdr = 5 Then
                                                Device.BufH(1) = Data
                                            ElseIf BaseAdr = 8 Then
                                                Device.BufL(2) = Data
                                            ElseIf BaseAdr = 9 Then
                                                Device.BufH(2) = Data
                                            ElseIf BaseAdr = 12 Then
                                                Device.BufL(3) = Data
                                            ElseIf BaseAdr = 13 Then
                                                Device.BufH(3) = Data
                                            ElseIf BaseAdr = 16 Then
                                                Device.BufL(4) = Data
                                            ElseIf BaseAdr = 17 Then
                                                Device.BufH(4) = Data
                                            ElseIf BaseAdr = 20 Then
                                                Device.BufL(5) = Data
                                            ElseIf BaseAdr = 21 Then
                                                Device.BufH(5) = Data
                                            ElseIf BaseAdr = 24 Then
                                                Device.BufL(6) = Data
                                            ElseIf BaseAdr = 25 Then
                                                Device.BufH(6) = Data
                                            End If
                                        Next i
                                    End If
                            End Select
                        End If

                        If lc = 4 Then
                            Select Case Lo
                                Case 0  '通常データ
                                    ' Records starting below 2944 (&HB80) are copied into
                                    ' TestMemData by address, and a record at address 0 also
                                    ' raises the executive warning. Bytes of such a record at or
                                    ' past 2944 are dropped here.
                                    If Adr < 2944 Then
                                        If Adr = 0 Then
                                            Language.Info = "このHexファイルはプログラミングエグゼクティブです！"
                                            Language.UpdateInfo()
                                            Language.UpdateMsg("C")
                                            MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                                        End If
                                        For i = 0 To Hi - 1
                                            BaseAdr = Adr + i
                                            Data = Val("&H" & Mid(st, 10 + 2 * i, 2))
                                            If BaseAdr < 2944 Then
                                                TestMemData(BaseAdr) = Data
                                            End If
                                        Next i
                                    End If

                                    ' Records at 2944 or above with more than two bytes are split
                                    ' into four-byte groups. Each group's first three bytes,
                                    ' reordered high to low, give one 24-bit UnitID, so data 56 34
                                    ' 12 00 yields &H123456. Entries fill consecutive UnitIDcount
                                    ' slots, so the records have to appear in ascending order.
                                    If Adr >= 2944 AndAlso Hi > 2 Then  'UnitID の書き込み
                                        For i = 0 To Hi - 1 Step 4
                                            buf = ""
                                            buf = Mid(st, 10 + 2 * i + 4, 2) & Mid(st, 10 + 2 * i + 2, 2) & Mid(st, 10 + 2 * i, 2)
                                            Device.UnitID(UnitIDcount) = Val("&H" & buf)
                                            UnitIDcount += 1
                                        Next i

                                    End If

                            End Select
                        End If
                    End If
                Loop


                ' When no mode-3 line was seen, seven pairs default to &HFF. Unlike 読み込み処理, this
                ' does not vary with Device.Family.
                If ConfigExist = False Then
                    Language.Info = "Hexファイル中にコンフィギュレーション・ワードの記述がありません！"
                    Language.UpdateInfo()
                    Language.UpdateMsg("C")
                    Device.BufL(0) = &HFF
                    Device.BufH(0) = &HFF
                    Device.BufL(1) = &HFF
                    Device.BufH(1) = &HFF
                    Device.BufL(2) = &HFF
                    Device.BufH(2) = &HFF
                    Device.BufL(3) = &HFF
                    Device.BufH(3) = &HFF
                    Device.BufL(4) = &HFF
                    Device.BufH(4) = &HFF
                    Device.BufL(5) = &HFF
                    Device.BufH(5) = &HFF
                    Device.BufL(6) = &HFF
                    Device.BufH(6) = &HFF
                End If


            End If

        Catch ex As Exception
            ' Errors here are only logged, with no message box and no return value. Code still
            ' ends up on CodeInHex, holding whatever was stored before the error.
            Language.Info = HexFileName & " の読み込みエラーです！"
            Language.UpdateInfo()
            Language.UpdateMsg("C")
            Language.UpdateInfo()
            Language.Info = "原因：" & ex.Message & ":" & Adr.ToString
            Language.UpdateInfo()
        Finally
            ' Finally runs on every path, including after the Catch, so file number 1 is free
            ' again for the next reader or the writer.
            FileClose(1)
        End Try

        Code = CodeInHex    'To Release

    End Sub

End Module
End Namespace
