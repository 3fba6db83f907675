' Reads, writes, verifies, erases and blank-checks a target device's program memory, data EEPROM,
' configuration words, user IDs and device ID, choosing a signalling path from ProgType. Most
' operations open with スタート(), point the device with Set_Table_Pointer or SetEEPROMAddr, and close
' with エンド(). ProgTypeA_1 exchanges bytes through Receive8, 受信 and SendData16; ProgTypeA and
' ProgTypeB toggle clock and data lines one edge at a time; ProgTypeA_ft2 and ProgTypeA_S lay
' whole waveforms into FT_Out_Buffer and send them in bulk. Reads leave their results in shared
' state (Lsb, Msb, CodeInDevice, EEDataInDevice, Cfg, UserID). The verify and blank-check routines
' compare that state with the buffers Code, EEData, CfgL/CfgH and UserID1..UserID8. Progress and
' status go to Main's progress bar and to Info through UpdateInfo and UpdateMsg.
Option Explicit On
Namespace PICProg4U
Module Prog16

    ''' <summary>
    ''' Reads the two device ID bytes at DeviceIDadr, keeps them as one 16-bit word in DeviceIDTemp
    ''' and puts bits 0-4 into DevIDrev. Returns False when スタート() fails, when a Receive8 fails on
    ''' ProgTypeA_1, or when CheckDeviceID is set and デバイスＩＤ確認 rejects the value. The session is
    ''' closed with エンド() before that check runs.
    ''' </summary>
    Public Function デバイスＩＤ読み取り１６() As Boolean
        'デバイスＩＤ読み取り(PIC16F)

        If スタート() = False Then Return False '読み取り準備

        Set_Table_Pointer(DeviceIDadr, True)

        ' ProgTypeA_1 receives each byte separately through Receive8 with command &H9, low byte
        ' first. Every other writer type gets both bytes from one メモリ読み取り１６(&H9) call, which
        ' leaves them in the shared Lsb and Msb.
        If ProgType = WriterB.ProgTypeA_1 Then
            If Receive8(&H9) = False Then Return False
            Lsb = 受信データ '8ビット受信
            If Receive8(&H9) = False Then Return False
            Msb = 受信データ
        Else
            メモリ読み取り１６(&H9)
        End If

        エンド() '終了処理

        ' Worked example: Msb = &H05 and Lsb = &H43 give &H0543. Masking with &H1F keeps &H03,
        ' which Dec2Hex pads to the two digits "03" for DevIDrev.
        DeviceIDTemp = (Msb * &H100) + Lsb
        Dim tmp As Integer
        tmp = (Msb * &H100) + Lsb
        DevIDrev = Dec2Hex(tmp And &H1F, 2)

        ' Validation is optional: with CheckDeviceID off, any value that was read without a
        ' receive failure is accepted and the function returns True.
        If CheckDeviceID Then 'デバイスＩＤのチェックをする
            If デバイスＩＤ確認() = False Then
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Reads the seven configuration words starting at table address &amp;H300000 into Cfg(0..13)
    ''' and copies them into BufL/BufH. Returns False if スタート() or any ProgTypeA_1 receive fails;
    ''' otherwise it reports the read and returns True. コンフィグメモリ照合１６ repeats the same read loop but
    ''' compares the bytes instead of copying them.
    ''' </summary>
    Public Function コンフィグメモリ読み取り１６() As Boolean
        'コンフィグメモリ読み取り(PIC16F87)

        If スタート() = False Then Return False '読み取り準備

        Set_Table_Pointer(&H300000, True)

        ' Word i lands low byte first, in Cfg(2i) and then Cfg(2i+1); for example, i = 3 fills
        ' Cfg(6) and Cfg(7). On the non-ProgTypeA_1 path, each メモリ読み取り１６(&H9) call supplies one
        ' whole word through Lsb and Msb.
        For i As Integer = 0 To 6
            If ProgType = WriterB.ProgTypeA_1 Then
                If Receive8(&H9) = False Then Return False  '8ビット受信
                Cfg(i * 2) = 受信データ
                If Receive8(&H9) = False Then Return False
                Cfg(i * 2 + 1) = 受信データ
            Else
                メモリ読み取り１６(&H9)
                Cfg(i * 2) = Lsb
                Cfg(i * 2 + 1) = Msb
            End If
        Next

        エンド() '終了処理

        ' Regroups the 14 bytes as seven low/high pairs, so BufL(n) and BufH(n) hold word n;
        ' BufL(6) and BufH(6) come from Cfg(12) and Cfg(13).
        BufL(0) = Cfg(0) : BufH(0) = Cfg(1)
        BufL(1) = Cfg(2) : BufH(1) = Cfg(3)
        BufL(2) = Cfg(4) : BufH(2) = Cfg(5)
        BufL(3) = Cfg(6) : BufH(3) = Cfg(7)
        BufL(4) = Cfg(8) : BufH(4) = Cfg(9)
        BufL(5) = Cfg(10) : BufH(5) = Cfg(11)
        BufL(6) = Cfg(12) : BufH(6) = Cfg(13)

        Info = "コンフィギュレーション メモリを読み取りました。"
        UpdateMsg("I")

        Return True

    End Function

    ''' <summary>
    ''' Reads the eight user ID bytes at UserIDadr into UserID(0..7) and then into the scalars
    ''' UserID1..UserID8. It uses the same per-writer split as the configuration read: two Receive8
    ''' calls per word for ProgTypeA_1, and one メモリ読み取り１６(&amp;H9) per word otherwise. Returns False
    ''' only when スタート() or a Receive8 fails.
    ''' </summary>
    Public Function ユーザーID読み取り１６() As Boolean
        'ユーザーIDの読み取り(PIC16F87)

        If スタート() = False Then Return False '読み取り準備

        Set_Table_Pointer(UserIDadr, True)

        ' Reads four words of two bytes each; for example, i = 2 writes UserID(4) and UserID(5).
        For i As Integer = 0 To 3
            If ProgType = WriterB.ProgTypeA_1 Then
                If Receive8(&H9) = False Then Return False  '8ビット受信
                UserID(i * 2) = 受信データ
                If Receive8(&H9) = False Then Return False  '8ビット受信
                UserID(i * 2 + 1) = 受信データ
            Else
                メモリ読み取り１６(&H9)
                UserID(i * 2) = Lsb
                UserID(i * 2 + 1) = Msb
            End If
        Next

        エンド() '終了処理

        ' ユーザーID書き込み１６ sends these scalar copies and ブランクチェック１６ tests them, so they are refreshed
        ' here after every read. UserID(0) becomes UserID1 and UserID(7) becomes UserID8.
        UserID1 = UserID(0) : UserID2 = UserID(1)
        UserID3 = UserID(2) : UserID4 = UserID(3)
        UserID5 = UserID(4) : UserID6 = UserID(5)
        UserID7 = UserID(6) : UserID8 = UserID(7)

        Info = "ユーザーIDを読み取りました。"
        UpdateMsg("I")

        Return True

    End Function

    ''' <summary>
    ''' Clocks one 4-bit command into the device and shifts back one or two data bytes, leaving them
    ''' in the shared Lsb and Msb. Command bits go out least significant first. Each returned bit is
    ''' prepended to a string, so the first bit sampled ends up as bit 0. Only ProgTypeA_ft2,
    ''' ProgTypeA_S, ProgTypeB and ProgTypeA have a branch; for any other ProgType, Lsb and Msb are
    ''' left as they were.
    ''' </summary>
    Public Sub メモリ読み取り１６(ByVal CommandByte As Byte) '16ビット

        Dim ReadData As String, InData, DataOutHi As Byte
        Dim j, k As Integer
        Dim InBitData As Byte

        データビット = "" : ReadData = "" : Dim tmp As String

        ' Sampling mask: _Data_Out_Hi is used when it is nonzero, otherwise _Data_Out_Lo. A sample
        ' counts as 1 only when (InData And mask) equals _Data_Out_Hi. So with a zero
        ' _Data_Out_Hi, a bit reads as 1 when the _Data_Out_Lo bit is clear.
        If _Data_Out_Hi > 0 Then
            DataOutHi = _Data_Out_Hi
        Else
            DataOutHi = _Data_Out_Lo
        End If

        ' Buffered path: the whole waveform is laid out in FT_Out_Buffer, two bytes per clock
        ' (clock high, then clock low, with data held across both). It is sent with
        ' Write_Data_Bytes, and the samples are read back from FT_In_Buffer at the same offsets.
        If ProgType = WriterB.ProgTypeA_ft2 Or ProgType = WriterB.ProgTypeA_S Then
            'フルラインの16ビットPICへの読み込み機能を追加（16F877Aでの表示・編集、内容不明）---------------
            Dim CommandBitH, CommandBitL As Byte

            ' Slots 0-7 carry the four command bits, least significant first. For command &H9
            ' (binary 1001), the data line is high, low, low, high on the four clocks.
            CommandBitH = CommandByte
            FT_Reset()

            For k = 0 To 3
                If (CommandBitH And 1) = 1 Then
                    FT_Out_Buffer(k * 2) = ProgMode + _Clock_Hi + _Data_Hi
                    FT_Out_Buffer(k * 2 + 1) = ProgMode + _Clock_Lo + _Data_Hi
                Else
                    FT_Out_Buffer(k * 2) = ProgMode + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer(k * 2 + 1) = ProgMode + _Clock_Lo + _Data_Lo
                End If
                CommandBitH >>= 1
            Next

            ' Slots 8-23 hold eight clocks with data low, placed between the command and the read
            ' clocks.
            For k = 0 To 7
                FT_Out_Buffer(k * 2 + 8) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(k * 2 + 9) = ProgMode + _Clock_Lo + _Data_Lo
            Next

            ' Slots 24-39 hold eight more clocks with data low. The samples at the odd slots 25-39
            ' (clock low) form the returned byte, so one frame is 40 bytes.
            For k = 0 To 7
                FT_Out_Buffer(k * 2 + 24) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(k * 2 + 25) = ProgMode + _Clock_Lo + _Data_Lo
            Next

            ' Any command other than &H9 uses a single 40-byte frame and stores its byte in Msb.
            ' ＥＥデータ読み取り１６ relies on this when it calls with command &H2 for the buffered writer
            ' types.
            If CommandByte <> &H9 Then
                Write_Data_Bytes(40) : Read_Data_Bytes(40)

                ReadData = ""
                For k = 25 To 39 Step 2
                    InData = FT_In_Buffer(k)
                    If (InData And DataOutHi) = _Data_Out_Hi Then
                        tmp = "1"
                    Else
                        tmp = "0"
                    End If
                    ' Prepending makes slot 25 the least significant bit. For example, samples
                    ' 1,0,1,0,0,1,0,1 at slots 25..39 build "10100101", which is parsed as &HA5.
                    ReadData = tmp + ReadData
                Next
                ' Convert.ToInt16 with base 2 parses the eight-character string, so the value
                ' always falls in 0-255.
                Msb = Val(Convert.ToInt16(ReadData, 2))
            Else

                ' Command &H9 appends a second frame with the same layout at slots 40-79, so both
                ' bytes of a word come back from one 80-byte transfer.
                CommandBitL = &H9
                For k = 0 To 3
                    If (CommandBitL And 1) = 1 Then
                        FT_Out_Buffer(k * 2 + 40) = ProgMode + _Clock_Hi + _Data_Hi
                        FT_Out_Buffer(k * 2 + 41) = ProgMode + _Clock_Lo + _Data_Hi
                    Else
                        FT_Out_Buffer(k * 2 + 40) = ProgMode + _Clock_Hi + _Data_Lo
                        FT_Out_Buffer(k * 2 + 41) = ProgMode + _Clock_Lo + _Data_Lo
                    End If
                    CommandBitL >>= 1
                Next

                For k = 0 To 7
                    FT_Out_Buffer(k * 2 + 48) = ProgMode + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer(k * 2 + 49) = ProgMode + _Clock_Lo + _Data_Lo
                Next

                For k = 0 To 7
                    FT_Out_Buffer(k * 2 + 64) = ProgMode + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer(k * 2 + 65) = ProgMode + _Clock_Lo + _Data_Lo
                Next

                ' Sends both frames and reads the 80 echoed bytes in one round trip. The first
                ' frame decodes to Lsb and the second to Msb.
                Write_Data_Bytes(80) : Read_Data_Bytes(80)

                ReadData = ""
                For k = 25 To 39 Step 2
                    InData = FT_In_Buffer(k)
                    If (InData And DataOutHi) = _Data_Out_Hi Then
                        tmp = "1"
                    Else
                        tmp = "0"
                    End If
                    ReadData = tmp + ReadData
                Next
                Lsb = Val(Convert.ToInt16(ReadData, 2)) And &HFF

                ReadData = ""
                ' The second frame's read slots 65-79 are the first frame's slots 25-39 shifted by
                ' the 40-byte frame length.
                For k = 65 To 79 Step 2
                    InData = FT_In_Buffer(k)
                    If (InData And DataOutHi) = _Data_Out_Hi Then
                        tmp = "1"
                    Else
                        tmp = "0"
                    End If
                    ReadData = tmp + ReadData
                Next

                Msb = Val(Convert.ToInt16(ReadData, 2)) And &HFF

            End If

            ' Returns here so the edge-by-edge paths below never run for the buffered writer
            ' types.
            Exit Sub
            '------------------------------------------------------------------------------------------------------
        End If

        ' ProgTypeB sets each command bit while the clock is high and lowers the clock after it.
        ' For reads, it drives data high and samples Data_Input before dropping the clock.
        If ProgType = WriterB.ProgTypeB Then '8ビットコマンドの発信（ADPC4）
            '2004.3.20
            InBitData = CommandByte

            For j = 0 To 3
                Clock_High() '3.5.10
                If (InBitData And 1) = 1 Then
                    Data_High()
                Else : Data_Low()
                End If
                Clock_Low() '3.5.10
                InBitData >>= 1

            Next

            'COMMAND OUT 4BIT shift 0 (start bit)
            Data_Low()

            'READ LO BYTE
            For j = 1 To 8
                Clock_High() '3.5.10
                Data_Low()
                Clock_Low() '3.5.10
            Next

            ' Read clocks: data is set high and Data_Input is sampled while the clock is high,
            ' eight times. Each bit is prepended, so the first sample becomes bit 0.
            For j = 1 To 8
                Clock_High() '3.5.10
                Data_High()
                If Data_Input() Then
                    ReadData = "1"
                Else : ReadData = "0"
                End If
                Clock_Low() '3.5.10
                データビット = ReadData & データビット
            Next

            Lsb = Val(Convert.ToInt16(データビット, 2))

            ' Command &H2 ends after one byte, which stays in Lsb. Every other command repeats the
            ' full command, the eight low-data clocks and the eight read clocks to fetch Msb.
            If CommandByte = &H2 Then Exit Sub

            'READ HI BYTE
            InBitData = CommandByte
            データビット = ""

            ' The command is sent again from the start for the second byte. データビット was cleared
            ' just above, so the high byte does not inherit the low byte's bits.
            For j = 0 To 3
                Clock_High() '3.5.10
                If (InBitData And 1) = 1 Then
                    Data_High()
                Else : Data_Low()
                End If
                Clock_Low() '3.5.10

                InBitData >>= 1

            Next

            'COMMAND OUT 4BIT shift 0 (start bit)
            Data_Low()

            For j = 1 To 8
                Clock_High() '3.5.10
                Data_Low()
                Clock_Low() '3.5.10
            Next

            For j = 1 To 8
                Clock_High() '3.5.10
                Data_High()
                If Data_Input() Then
                    ReadData = "1"
                Else : ReadData = "0"
                End If
                Clock_Low() '3.5.10
                データビット = ReadData & データビット
            Next

            ' Ends with clock and data low before the next command.
            Clock_Low() '3.5.10
            Data_Low()

            Msb = Val(Convert.ToInt16(データビット, 2)) 'MSB
        End If


        ' ProgTypeA uses the same command, idle and read order as ProgTypeB, with two differences.
        ' It drives data high once before the read clocks, and it samples Data_Input after the
        ' clock has fallen rather than while the clock is high.
        If ProgType = WriterB.ProgTypeA Then '4ビットコマンドの発信（ADPC）
            'READ LO BYTE
            InBitData = CommandByte
            For j = 0 To 3
                Clock_High() '3.5.4
                If (InBitData And 1) = 1 Then
                    Data_High()
                Else : Data_Low()
                End If
                Clock_Low() '3.5.4
                InBitData >>= 1
            Next

            'COMMAND OUT 4BIT shift 0 (start bit)
            Data_Low()

            'add clock
            For j = 1 To 8
                Clock_High() '3.5.4
                Data_Low()
                Clock_Low() '3.5.4
            Next

            Data_High()
            For j = 1 To 8
                Clock_High() '3.5.4
                Clock_Low() '3.5.4
                If Data_Input() Then
                    ReadData = "1"
                Else
                    ReadData = "0"
                End If
                データビット = ReadData & データビット
            Next
            ' The extra Clock_Low leaves the clock low after the last sample; Lsb is built from
            ' the eight bits collected so far.
            Clock_Low() 'Late October 2000 version 3.4.4
            Lsb = Val(Convert.ToInt16(データビット, 2))

            ' As in the ProgTypeB branch, command &H2 returns one byte in Lsb only.
            If CommandByte = &H2 Then Exit Sub

            'READ HI BYTE
            InBitData = CommandByte
            データビット = ""     'added Nov 22, 2003
            For j = 0 To 3
                Clock_High() '3.5.4
                If (InBitData And 1) = 1 Then
                    Data_High()
                Else : Data_Low()
                End If
                Clock_Low() '3.5.4
                InBitData >>= 1
            Next

            'COMMAND OUT 4BIT shift 0 (start bit)
            Data_Low()

            'add clock
            For j = 1 To 8
                Clock_High() '3.5.4
                Data_Low()
                Clock_Low() '3.5.4
            Next

            Data_High()
            For j = 1 To 8
                Clock_High() '3.5.4
                Clock_Low() '3.5.4
                If Data_Input() Then
                    ReadData = "1"
                Else
                    ReadData = "0"
                End If
                データビット = ReadData & データビット
            Next
            Clock_Low() 'Late October 2000 version 3.4.4
            ' Data is driven low after the second byte, so the next command starts with both lines
            ' low.
            Data_Low() 'Mar 26,2000 3.4.7

            Msb = Val(Convert.ToInt16(データビット, 2)) 'MSB
        End If

    End Sub

    ''' <summary>
    ''' Reads the whole data EEPROM into EEDataInDevice for the buffered writer types, in blocks of
    ''' 128 addresses. For each address, it points the device with Set_EEPROM_Table_Pointer, lays
    ''' out one command-&amp;H2 read frame and sends the buffer. After all 128 addresses of a block,
    ''' it reads every echo back at once and decodes it. Other writer types pass through without
    ''' doing anything.
    ''' </summary>
    Public Sub データメモリ読み取り１６NTime()

        Dim ReadData As String, InData, DataOutHi As Byte
        Dim k As Integer

        ReadData = "" : Dim tmp As String

        If _Data_Out_Hi > 0 Then
            DataOutHi = _Data_Out_Hi
        Else
            DataOutHi = _Data_Out_Lo
        End If

        If ProgType = WriterB.ProgTypeA_ft2 Or ProgType = WriterB.ProgTypeA_S Then
            'フルラインの16ビットPICへの読み込み機能を追加（16F877Aでの表示・編集、内容不明）---------------
            Dim CommandBitH As Byte

            Dim i As Integer
            Dim j As Integer

            FT_Reset()
            ' Assigning DataMem / 127 to an Integer rounds to the nearest whole number. DataMem
            ' 255 gives 2 blocks and DataMem 1023 gives 8, and each block covers 128 addresses.
            Dim blockCount As Integer = DataMem / 127
            Dim RW127 As Integer
            RW127 = 127

            ' The progress bar counts blocks, not bytes, so its range is 0 to blockCount - 1.
            Main.ProgBarSet(0, blockCount - 1, 0, 2)

            For j = 0 To blockCount - 1
                Main.ProgBarStart(j)
                Application.DoEvents()

                ' RW127 = 127 gives 128 addresses per block. The byte for address i + j*128 is
                ' stored in EEDataInDevice(128*j + i).
                For i = 0 To RW127
                    Set_EEPROM_Table_Pointer(i + (j * 128))
                    ' The 40-byte read frame is laid out at offsets 320-359. Write_Data_Bytes(360)
                    ' then sends it behind whatever the first 320 buffer bytes hold, one 360-byte
                    ' transfer per address.
                    CommandBitH = &H2
                    For k = 0 To 3
                        If (CommandBitH And 1) = 1 Then
                            FT_Out_Buffer((k * 2) + 320) = ProgMode + _Clock_Hi + _Data_Hi

                            FT_Out_Buffer((k * 2) + 1 + 320) = ProgMode + _Clock_Lo + _Data_Hi
                        Else
                            FT_Out_Buffer((k * 2) + 320) = ProgMode + _Clock_Hi + _Data_Lo

                            FT_Out_Buffer((k * 2) + 1 + 320) = ProgMode + _Clock_Lo + _Data_Lo
                        End If
                        CommandBitH >>= 1
                    Next

                    For k = 0 To 7
                        FT_Out_Buffer((k * 2) + 8 + 320) = ProgMode + _Clock_Hi + _Data_Lo

                        FT_Out_Buffer((k * 2) + 9 + 320) = ProgMode + _Clock_Lo + _Data_Lo
                    Next

                    For k = 0 To 7
                        FT_Out_Buffer((k * 2) + 24 + 320) = ProgMode + _Clock_Hi + _Data_Lo

                        FT_Out_Buffer((k * 2) + 25 + 320) = ProgMode + _Clock_Lo + _Data_Lo
                    Next

                    Write_Data_Bytes(360)
                Next

                ' &HB400 is 46080, which is 128 transfers × 360 bytes, so every echo from the
                ' block is collected in one read.
                Read_Data_Bytes(&HB400)

                For i = 0 To RW127

                    ReadData = ""
                    ' Within transfer i, the data samples sit at offsets 345-359 (frame offset 320
                    ' plus the usual 25-39), shifted by i*360.
                    For k = 345 To 359 Step 2
                        InData = FT_In_Buffer(k + (i * 360))
                        If (InData And DataOutHi) = _Data_Out_Hi Then
                            tmp = "1"
                        Else
                            tmp = "0"
                        End If
                        ReadData = tmp + ReadData
                    Next
                    Msb = Val(Convert.ToInt16(ReadData, 2))
                    EEDataInDevice((128 * j) + i) = Msb
                    Application.DoEvents()
                Next i

                ' Send a reset
                FT_Status = FT_ResetDevice(FT_Handle)

            Next j

            Main.ProgBarStop()
            Exit Sub

        End If


    End Sub

    ''' <summary>
    ''' Shifts one data EEPROM byte out of the device into Msb; the caller has already set the
    ''' address and issued the read, as データメモリ読み取り１６ does. ProgTypeB and ProgTypeA send
    ''' ShiftOutData, eight clocks with data low, then eight read clocks. The buffered writer types
    ''' call メモリ読み取り１６(&amp;H2), whose single-frame branch also stores into Msb.
    ''' </summary>
    Public Sub ＥＥデータ読み取り１６()

        Dim i As Integer
        Dim ReadData As String

        ReadData = ""


        データビット = ""

        If ProgType = WriterB.ProgTypeB Then
            Send_ICSP_Command_16(CommandPIC.ShiftOutData)

            For i = 1 To 8
                Clock_High() '3.5.10
                Data_Low()
                Clock_Low() '3.5.4
            Next

            Clock_Low() '4 clock

            Data_High()
            ' Each bit is sampled while the clock is high and prepended, so the first bit read
            ' becomes bit 0 of Msb.
            For i = 1 To 8
                Clock_High() '3.5.10
                If Data_Input() Then
                    ReadData = "1"
                Else : ReadData = "0"
                End If
                Clock_Low() '3.5.10
                データビット = ReadData & データビット
            Next

            Clock_Low()
            Data_Low()
            Msb = Val(Convert.ToInt16(データビット, 2)) 'MSB
        End If

        ' Unlike its branch in メモリ読み取り１６, which samples after the falling edge, ProgTypeA here
        ' samples while the clock is high.
        If ProgType = WriterB.ProgTypeA Then
            Send_ICSP_Command_16(CommandPIC.ShiftOutData)

            For i = 1 To 8
                Clock_High() '3.5.4
                Data_Low()
                Clock_Low() '3.5.4
            Next

            Clock_Low() ' 4th clock

            Data_High()
            For i = 1 To 8
                Clock_High() '3.5.4
                If Data_Input() Then
                    ReadData = "1"
                Else
                    ReadData = "0"
                End If
                Clock_Low() '3.5.4
                データビット = ReadData & データビット
            Next
            Clock_Low() 'Late October 2000 version 3.4.4
            Data_Low() 'Mar 26,2000 3.4.7
            Msb = Val(Convert.ToInt16(データビット, 2)) 'MSB
        End If

        'フルラインの16ビットPICへの読み込み機能を追加（16F877Aでの表示・編集、内容不明）---------------
        If ProgType = WriterB.ProgTypeA_ft2 Or ProgType = WriterB.ProgTypeA_S Then
            メモリ読み取り１６(&H2)
            Exit Sub
        End If
        '----------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Reads the full program memory into CodeInDevice, choosing the transport by ProgType.
    ''' ProgTypeA_1 asks the writer for bulk table reads and receives bytes in pairs. The buffered
    ''' types queue 1024 read frames per block and decode the echoes. ProgTypeA and ProgTypeB call
    ''' メモリ読み取り１６(&amp;H9) once per word. Each path is bracketed by スタート() and エンド(), and the
    ''' completion message appears only when the method reaches its end.
    ''' </summary>
    Public Sub プログラムメモリ読み取り１６() 'ADプログラムメモリの読み取り(PIC16F87)
        'PIC16F877


        If ProgType = WriterB.ProgTypeA_1 Then
            If スタート() = False Then Exit Sub

            ' Devices below 64 KB are fetched in one TableReadNbyte request of CodeMem + 1 bytes,
            ' for example 32768 for CodeMem = 32767. Larger devices go through the 32 KB chunks
            ' below.
            If CodeMem < 65535 Then
                Set_Table_Pointer(0, False)
                Info = "転送中..." : UpdateMsg("I")

                If TableReadNbyte(CodeMem + 1) = False Then Exit Sub

                Info = "読み込み中..." : UpdateMsg("I")
                Main.ProgBarSet(0, CodeMem / 2, 0, 1)

                ' Each pass receives a low byte then a high byte and stores them at 2i and 2i+1,
                ' so CodeInDevice keeps the device's little-endian byte order.
                For i = 0 To CodeMem / 2
                    受信()
                    Lsb = 受信データ  '8ビット受信
                    受信()
                    Msb = 受信データ
                    CodeInDevice(i * 2) = Lsb : CodeInDevice((i * 2) + 1) = Msb
                    Main.ProgBarStart(i)
                Next

                Main.ProgBarStop()
            End If

            ' The writer is asked for at most 32768 bytes at a time. The first chunk always covers
            ' bytes 0-32767, and later chunks are added only for the CodeMem values tested below.
            If CodeMem >= 65535 Then  'PIC16F874
                Info = "転送中..." : UpdateMsg("I")
                Set_Table_Pointer(0, False)

                If TableReadNbyte(32768) = False Then Exit Sub

                ' The message shows the running total against the device size. For CodeMem =
                ' 131071, (CodeMem + 1) / 1024 = 128, so it reads "32Kバイト/128Kバイト".
                Info = "読み込み中... (32Kバイト/" & (CodeMem + 1) / 1024 & "Kバイト)" : UpdateMsg("I")
                Main.ProgBarSet(0, 16384 - 1, 0, 1)

                For i = 0 To 32768 \ 2 - 1
                    受信()
                    Lsb = 受信データ  '8ビット受信
                    受信()
                    Msb = 受信データ
                    CodeInDevice(i * 2) = Lsb : CodeInDevice((i * 2) + 1) = Msb
                    Main.ProgBarStart(i)
                Next

                Main.ProgBarStop()

                ' The second chunk uses table pointer 32768 and word indices 16384-32767, which
                ' are bytes 32768-65535. Only CodeMem 65535, 98303 and 131071 read it.
                If CodeMem = 65535 Or CodeMem = 98303 Or CodeMem = 131071 Then
                    Info = "転送中..." : UpdateMsg("I")
                    Set_Table_Pointer(32768, False)

                    If TableReadNbyte(32768) = False Then Exit Sub

                    Info = "読み込み中... (64Kバイト/" & (CodeMem + 1) / 1024 & "Kバイト)" : UpdateMsg("I")
                    Main.ProgBarSet(0, 16384 - 1, 0, 1)

                    ' The progress bar is reset for each chunk, so positions are taken relative to
                    ' the chunk's first word.
                    For i = 16384 To 65536 \ 2 - 1
                        受信()
                        Lsb = 受信データ  '8ビット受信
                        受信()
                        Msb = 受信データ
                        CodeInDevice(i * 2) = Lsb : CodeInDevice((i * 2) + 1) = Msb
                        Main.ProgBarStart(i - 16384)
                    Next

                    Main.ProgBarStop()
                End If


                ' The third chunk covers bytes 65536-98303 (word indices 32768-49151), for CodeMem
                ' 98303 and 131071 only.
                If CodeMem = 98303 Or CodeMem = 131071 Then
                    Info = "転送中..." : UpdateMsg("I")
                    Set_Table_Pointer(65536, False)

                    If TableReadNbyte(32768) = False Then Exit Sub

                    Info = "読み込み中... (96Kバイト/" & (CodeMem + 1) / 1024 & "Kバイト)" : UpdateMsg("I")

                    Main.ProgBarSet(0, 16384 - 1, 0, 1)

                    For i = 32768 To 98304 \ 2 - 1
                        受信()
                        Lsb = 受信データ  '8ビット受信
                        受信()
                        Msb = 受信データ
                        CodeInDevice(i * 2) = Lsb : CodeInDevice((i * 2) + 1) = Msb
                        Main.ProgBarStart(i - 32768)
                    Next

                    Main.ProgBarStop()
                End If

                ' The fourth chunk covers bytes 98304-131071 (word indices 49152-65535), only for
                ' CodeMem = 131071.
                If CodeMem = 131071 Then
                    Info = "転送中..." : UpdateMsg("I")
                    Set_Table_Pointer(98304, False)

                    If TableReadNbyte(32768) = False Then Exit Sub

                    Info = "読み込み中... (128Kバイト/" & (CodeMem + 1) / 1024 & "Kバイト)" : UpdateMsg("I")

                    Main.ProgBarSet(0, 16384 - 1, 0, 1)

                    For i = 49152 To 131072 \ 2 - 1
                        受信()
                        Lsb = 受信データ  '8ビット受信
                        受信()
                        Msb = 受信データ
                        CodeInDevice(i * 2) = Lsb : CodeInDevice((i * 2) + 1) = Msb
                        Main.ProgBarStart(i - 49152)
                    Next

                    Main.ProgBarStop()
                End If

            End If

            エンド() '終了処理
        End If

        'フルラインの16ビットPICへの読み込み機能を追加（16F877Aでの表示・編集、内容不明）---------------
        If ProgType = WriterB.ProgTypeA_ft2 Or ProgType = WriterB.ProgTypeA_S Then
            ' CodeMem / 1023 rounds to the nearest whole block. CodeMem 32767 gives 32 blocks, and
            ' 32 × 1024 bytes covers addresses 0-32767.
            Dim blockCount As Integer = CodeMem / 1023

            Dim rr As Integer
            Dim row As Integer
            Dim ReadData As String, InData, DataOutHi As Byte
            Dim k As Integer

            ReadData = "" : Dim tmp As String


            ' Uses the same sampling mask rule as メモリ読み取り１６.
            If _Data_Out_Hi > 0 Then
                DataOutHi = _Data_Out_Hi
            Else
                DataOutHi = _Data_Out_Lo
            End If


            If スタート() = False Then Exit Sub

            FT_Reset()
            Set_Table_Pointer(0, True)
            FT_Reset()

            Main.ProgBarSet(0, CodeMem, 0, 2)

            ' Each block queues 1024 command-&H9 frames through メモリ読み取り１６NTime (ReadTime 1023
            ' means 1024 frames), then reads back 1024 × 40 = 40960 echo bytes.
            For rr = 0 To (blockCount - 1)

                メモリ読み取り１６NTime(&H9, 1023)

                Read_Data_Bytes(40960)

                For row = 0 To 1023
                    Main.ProgBarStart(rr * 1024 + row)
                    Application.DoEvents()
                    ReadData = ""
                    For k = 25 To 39 Step 2
                        ' Frame row starts at row*40, and its data samples are the odd offsets
                        ' 25-39 within it. Each frame yields one byte, stored at row + rr*1024.
                        InData = FT_In_Buffer((row * 40) + k)
                        If (InData And DataOutHi) = _Data_Out_Hi Then
                            tmp = "1"
                        Else
                            tmp = "0"
                        End If
                        ReadData = tmp + ReadData
                    Next
                    Lsb = Val(Convert.ToInt16(ReadData, 2))
                    CodeInDevice(row + (rr * 1024)) = Lsb
                Next
                'Flush EE data before next read
                FT_Reset()
            Next rr

            Main.ProgBarStop()

            エンド() '終了処理

            '-----------------------------------------------
        End If


        'ADPC4使用に変更 2004.3.20
        If ProgType = WriterB.ProgTypeA Or ProgType = WriterB.ProgTypeB Then
            If スタート() = False Then Exit Sub

            Set_Table_Pointer(0, False)

            Main.ProgBarSet(0, CodeMem, 0, 1)

            ' CodeMem \ 2 uses integer division, so CodeMem 32767 gives words 0-16383 (32768
            ' bytes). Each word's low and high bytes come from Lsb and Msb.
            For j = 0 To CodeMem \ 2
                メモリ読み取り１６(&H9)
                CodeInDevice(2 * j) = Lsb : CodeInDevice(2 * j + 1) = Msb
                Main.ProgBarStart(j)
                Application.DoEvents()
            Next

            Main.ProgBarStop()
            エンド() '終了処理
        End If

        Info = "プログラムメモリを読み取りました。" : UpdateMsg("I")

    End Sub

    ''' <summary>
    ''' Lays out ReadTime + 1 consecutive 40-byte read frames for CommandByte in FT_Out_Buffer and
    ''' sends them, but does not read. The caller follows with Read_Data_Bytes((ReadTime + 1) * 40)
    ''' and decodes offsets 25-39 of each frame, as プログラムメモリ読み取り１６ does. Nothing happens for writer
    ''' types other than ProgTypeA_ft2 and ProgTypeA_S.
    ''' </summary>
    Public Sub メモリ読み取り１６NTime(ByVal CommandByte As Byte, ByVal ReadTime As Integer)

        Dim CommandBit As Byte
        Dim i, k As Integer

        If ProgType = WriterB.ProgTypeA_ft2 Or ProgType = WriterB.ProgTypeA_S Then

            ' Frame k occupies bytes k*40 to k*40+39, with the layout used by メモリ読み取り１６: command
            ' bits at 0-7, data-low clocks at 8-23 and read clocks at 24-39. FT_Out_Buffer must
            ' therefore hold at least (ReadTime + 1) * 40 bytes.
            For k = 0 To ReadTime

                ' CommandBit is reloaded for every frame because the shifts in the loop below
                ' consume it.
                CommandBit = CommandByte
                For i = 0 To 3
                    If (CommandBit And 1) = 1 Then
                        FT_Out_Buffer((i * 2) + (k * 40)) = ProgMode + _Clock_Hi + _Data_Hi
                        FT_Out_Buffer((i * 2) + 1 + (k * 40)) = ProgMode + _Clock_Lo + _Data_Hi
                    Else

                        FT_Out_Buffer((i * 2) + (k * 40)) = ProgMode + _Clock_Hi + _Data_Lo
                        FT_Out_Buffer((i * 2) + 1 + (k * 40)) = ProgMode + _Clock_Lo + _Data_Lo
                    End If

                    CommandBit >>= 1

                Next

                For i = 0 To 7
                    FT_Out_Buffer((i * 2) + 8 + (k * 40)) = ProgMode + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer((i * 2) + 9 + (k * 40)) = ProgMode + _Clock_Lo + _Data_Lo
                Next

                For i = 0 To 7
                    FT_Out_Buffer((i * 2) + 24 + (k * 40)) = ProgMode + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer((i * 2) + 25 + (k * 40)) = ProgMode + _Clock_Lo + _Data_Lo
                Next
            Next


            ' With ReadTime 1023, this sends 1024 × 40 = 40960 bytes in one write.
            Write_Data_Bytes((ReadTime + 1) * 40)

            Exit Sub

        End If


    End Sub

    ''' <summary>
    ''' Reads the data EEPROM into EEDataInDevice using a method suited to each writer. The buffered
    ''' types use データメモリ読み取り１６NTime, and ProgTypeA_1 asks the writer for bulk EEPROM reads.
    ''' ProgTypeA and ProgTypeB run an instruction sequence per address followed by ＥＥデータ読み取り１６. It
    ''' returns early, without the completion message, only if スタート() or a ProgTypeA_1 request
    ''' fails.
    ''' </summary>
    Public Sub データメモリ読み取り１６() 'ADデータEEPROMの読み取り(PIC16F87)

        If スタート() = False Then Exit Sub '読み取り準備
        Dim i As Integer

        If ProgType = WriterB.ProgTypeA_ft2 Or ProgType = WriterB.ProgTypeA_S Then

            'Send start sequence to ensure correct clock pin state
            FT_Reset()
            ' These two instructions also open the ProgTypeA/ProgTypeB read below and both data
            ' EEPROM write paths in データメモリ書き込み１６.
            Send_Instruction(0, &H9E, &HA6, 0, 0)
            Send_Instruction(0, &H9C, &HA6, 0, 0)
            FT_Reset()

            データメモリ読み取り１６NTime()

        End If ' Done 1024 bit read for >=F877A device

        If ProgType = WriterB.ProgTypeA_1 Then
            ' Devices with DataMem below 256 are read in one EEReadNbyte request of DataMem + 1
            ' bytes. DataMem 1023 uses the four 256-byte requests below. Any other size is not
            ' read on this writer type.
            If DataMem < 256 Then
                If SetEEPROMAddr(0) = False Then Exit Sub
                Main.ProgBarSet(0, DataMem, 0, 2)
                If EEReadNbyte(DataMem + 1) = False Then Exit Sub

                For i = 0 To DataMem
                    受信()
                    Msb = 受信データ : EEDataInDevice(i) = Msb
                    Main.ProgBarStart(i)
                Next
                Main.ProgBarStop()
            End If
        End If

        If ProgType = WriterB.ProgTypeA_1 Then
            ' Four requests, preceded by SetEEPROMAddr at 0, 256, 512 and 768, fill
            ' EEDataInDevice(0..1023) in order.
            If DataMem = 1023 Then

                If SetEEPROMAddr(0) = False Then Exit Sub
                Main.ProgBarSet(0, 255, 0, 2)

                If EEReadNbyte(256) = False Then Exit Sub

                For i = 0 To 255
                    受信()
                    Msb = 受信データ : EEDataInDevice(i) = Msb
                    Main.ProgBarStart(i)
                Next

                Main.ProgBarStop()

                If SetEEPROMAddr(256) = False Then Exit Sub
                Main.ProgBarSet(0, 255, 0, 2)

                If EEReadNbyte(256) = False Then Exit Sub

                For i = 256 To 511
                    受信()
                    Msb = 受信データ : EEDataInDevice(i) = Msb
                    Main.ProgBarStart(i - 256)
                Next

                Main.ProgBarStop()

                If SetEEPROMAddr(512) = False Then Exit Sub
                Main.ProgBarSet(0, 255, 0, 2)

                If EEReadNbyte(256) = False Then Exit Sub

                For i = 512 To 767
                    受信()
                    Msb = 受信データ : EEDataInDevice(i) = Msb
                    Main.ProgBarStart(i - 256)
                Next

                Main.ProgBarStop()

                If SetEEPROMAddr(768) = False Then Exit Sub
                Main.ProgBarSet(0, 255, 0, 2)

                If EEReadNbyte(256) = False Then Exit Sub

                For i = 768 To 1023
                    受信()
                    Msb = 受信データ : EEDataInDevice(i) = Msb
                    Main.ProgBarStart(i - 256)
                Next

                Main.ProgBarStop()

            End If
        End If

        If ProgType = WriterB.ProgTypeA Or ProgType = WriterB.ProgTypeB Then
            'ADPC4使用に変更 2004.3.20
            Main.ProgBarSet(0, DataMem, 0, 2)

            Send_Instruction(0, &H9E, &HA6, 0, 0)
            Send_Instruction(0, &H9C, &HA6, 0, 0)

            FT_Reset()

            Dim A As Integer
            Dim flag3, flag As Byte
            Dim Command As String

            ' Dec2Hex(A, 4) splits the address into two bytes. For example, A = 300 gives "012C",
            ' so flag = &H01 (high) and flag3 = &H2C (low), which the instructions below load.
            For A = 0 To DataMem
                Command = Dec2Hex(A, 4)
                flag = CByte("&H" & Mid(Command, 1, 2))
                flag3 = CByte("&H" & Mid(Command, 3, 2))
                Main.ProgBarStart(A)

                Send_Instruction(0, &HE, flag3, 0, 1) 'Load low addr
                Send_Instruction(0, &H6E, &HA9, 0, 2) 'WriteToAddrBuf of TBLPLT of low addr
                Send_Instruction(0, &HE, flag, 0, 3) 'Load high addr
                Send_Instruction(0, &H6E, &HAA, 0, 4) 'WriteToAddrBuf of TBLPLT of high addr

                Send_Instruction(0, &H80, &HA6, 0, 5) 'EEPGD and WREN = Clearn
                Send_Instruction(0, &H50, &HA8, 0, 6) 'Read EE data to tablat
                Send_Instruction(0, &H6E, &HF5, 0, 7) 'saved data at TABLAT to SSPBUF register
                Send_Instruction(0, 0, 0, 0, 8) 'execute the read operation

                ＥＥデータ読み取り１６()   '8ビット受信
                ' ＥＥデータ読み取り１６ leaves the byte in Msb, so it is copied here before the next address
                ' overwrites it.
                EEDataInDevice(A) = Msb

                Application.DoEvents()
            Next
            Main.ProgBarStop()
        End If

        エンド() '終了処理
        Info = "データEEPROMを読み取りました。" : UpdateMsg("I")

    End Sub

    ''' <summary>
    ''' Programs code memory through the ProgTypeA_1 writer's block-write command, skipping blocks
    ''' whose bytes are all &amp;HFF. Each block of 8 × Latch bytes is sent as groups of eight. For
    ''' each group, the address is set with Set_Table_Pointer and command &amp;HD is sent and must
    ''' be echoed. Then nine bytes (a timing byte plus eight data bytes) are sent, and the writer
    ''' must answer with their checksum. For other writer types, only スタート(), エンド() and the final
    ''' message run.
    ''' </summary>
    Public Sub プログラムメモリ高速書き込み１６() 'ADプログラムメモリの書き込み(PIC16F87)

        Dim T0 As Byte
        Dim checkSum, Latch As Integer
        Dim cnt, cnt2, K, B As Integer

        ' T0 is the programming time divided by 100; for example, Tprog = 1000 gives 10. Latch
        ' counts eight-byte groups; for example, Device.Latch 32 gives 4.
        T0 = Tprog \ 100
        Latch = Device.Latch / 8


        Info = "プログラムメモリに書き込んでいます。" : UpdateMsg("I") : UpdateInfo()

        If スタート() = False Then Exit Sub

        If ProgType = WriterB.ProgTypeA_1 Then

            If SendData16(0, &H8E, &HA6, 0, 0) = False Then Exit Sub
            If SendData16(0, &H9C, &HA6, 0, 0) = False Then Exit Sub

            Main.ProgBarSet(0, CodeMem, 0, 3)
            Dim WRBuf() As Byte
            Dim ws As String = ""
            ' ws is the hex text of a block whose bytes are all &HFF, two "F" characters per byte.
            ' For example, Latch 4 gives 64 characters for 32 bytes.
            For cnt = 1 To (Latch)
                ws = ws & "FFFFFFFFFFFFFFFF"
            Next

            For K = 0 To CodeMem Step 8 * Latch
                Dim wt As String = ""
                For cnt = 0 To (Latch * 8) - 1
                    wt = wt & Dec2Hex(Code(K + cnt), 2)
                Next
                ' A block whose hex text equals ws is skipped entirely, with no transfer and no
                ' programming, but the progress bar still advances at SkipMe.
                If wt = ws Then GoTo SkipMe
                For cnt2 = 0 To Latch - 1

                    Set_Table_Pointer(K + cnt2 * 8, False)

                    Send_W509(&HD)
                    受信()
                    If 受信データ <> &HD Then
                        Info = "Command '0Dh' communication error !" : UpdateInfo()

                        Main.ProgBarStop()
                        Exit Sub
                    End If

                    ' ReDim WRBuf(8) makes nine bytes, indexes 0-8. Byte 0 is the timing byte, and
                    ' bytes 1-8 are Code(K + cnt2*8) through Code(K + cnt2*8 + 7).
                    ReDim WRBuf(8)
                    For B = 0 To 7
                        WRBuf(B + 1) = Code(K + B + cnt2 * 8)
                    Next

                    ' Only the last group of a block carries T0; earlier groups send 0 in its
                    ' place. With Latch 4, groups 0-2 send 0 and group 3 sends T0.
                    If cnt2 = Latch - 1 Then
                        WRBuf(0) = T0
                        checkSum = T0
                    Else
                        WRBuf(0) = 0
                        checkSum = 0
                    End If

                    ' The checksum is the byte sum of all nine bytes modulo 256, wrapped after
                    ' each addition. For example, T0 = 10 plus eight bytes of &H20 gives 10 + 256
                    ' = 266, which wraps to 10.
                    For cnt = 1 To 8
                        checkSum = checkSum + WRBuf(cnt)
                        If checkSum > &HFF Then checkSum = checkSum - &H100
                    Next

                    miWrite(WRBuf)

                    受信()

                    ' The writer's reply must equal this checksum. Otherwise the progress bar is
                    ' stopped and the method returns before the completion message.
                    If 受信データ <> checkSum Then
                        Info = "Command '0Dh' Checksum error !" : UpdateInfo()
                        Main.ProgBarStop()
                        Exit Sub
                    End If
                Next

' Both written and skipped blocks reach this label, so progress is reported for every block.
SkipMe:

                Main.ProgBarStart(K)

            Next

            Main.ProgBarStop()
        End If

        エンド() '終了処理
        Info = "プログラムメモリに書き込みました。" : UpdateMsg("OK") : UpdateInfo()

    End Sub

    ''' <summary>
    ''' Programs code memory in groups of eight bytes. ProgTypeA_1 uses SendData16. ProgTypeA and
    ''' ProgTypeB send a setup sequence, then the same per-group pattern through Send_Instruction.
    ''' The buffered types hand off to プログラムメモリ書き込み１６NTime. Unlike the fast write, every group is
    ''' sent, including groups that are all &amp;HFF.
    ''' </summary>
    Public Sub プログラムメモリ書き込み１６() 'ADプログラムメモリの書き込み(PIC16F87)

        Info = "プログラムメモリに書き込んでいます。" : UpdateMsg("I") : UpdateInfo()

        If スタート() = False Then Exit Sub

        If ProgType = WriterB.ProgTypeA_1 Then

            If SendData16(0, &H8E, &HA6, 0, 0) = False Then Exit Sub
            If SendData16(0, &H9C, &HA6, 0, 0) = False Then Exit Sub

            Main.ProgBarSet(0, CodeMem, 0, 3)

            ' Each group at i goes out as four 16-bit words, with the odd byte as the high
            ' argument (Code(i+1) before Code(i)). The first three words use command &HD and the
            ' fourth uses &HF. Any failed SendData16 stops the progress bar and returns.
            For i = 0 To CodeMem Step 8
                Set_Table_Pointer(i, False)
                If SendData16(&HD, Code(i + 1), Code(i), 0, 0) = False Then
                    Main.ProgBarStop()
                    Exit Sub
                End If
                If SendData16(&HD, Code(i + 3), Code(i + 2), 0, 0) = False Then
                    Main.ProgBarStop()
                    Exit Sub
                End If
                If SendData16(&HD, Code(i + 5), Code(i + 4), 0, 0) = False Then
                    Main.ProgBarStop()
                    Exit Sub
                End If
                If SendData16(&HF, Code(i + 7), Code(i + 6), 0, 0) = False Then
                    Main.ProgBarStop()
                    Exit Sub
                End If
                ' The group ends with a delay step of Tprog / 100, the same scaling used for T0 in
                ' プログラムメモリ高速書き込み１６.
                If SendData16(0, 0, 0, &H2, Tprog / 100) = False Then
                    Main.ProgBarStop()
                    Exit Sub
                End If

                Main.ProgBarStart(i)
                Application.DoEvents()
            Next

            Main.ProgBarStop()

        End If

        ' Sends a setup sequence before the first table pointer, then uses the same per-group word
        ' order as ProgTypeA_1, with ProgrammingTime(Tprog) as the delay.
        If ProgType = WriterB.ProgTypeA Or ProgType = WriterB.ProgTypeB Then
            'ADPC4使用に変更 2004.3.20
            Send_Instruction(0, &H8E, &HA6, 0, 0)
            Send_Instruction(0, &H8C, &HA6, 0, 0)

            Send_Instruction(0, &HE, &H3C, 0, 0)
            Send_Instruction(0, &H6E, &HF8, 0, 0)

            Send_Instruction(0, &HE, 0, 0, 0)
            Send_Instruction(0, &H6E, &HF7, 0, 0)

            Send_Instruction(0, &HE, 6, 0, 0)
            Send_Instruction(0, &H6E, &HF6, 0, 0)

            Send_Instruction(&HC, 0, 0, 0, 0)

            Send_Instruction(0, &H8E, &HA6, 0, 0)
            Send_Instruction(0, &H9C, &HA6, 0, 0)

            Main.ProgBarSet(0, CodeMem, 0, 3)

            For i = 0 To CodeMem Step 8
                Set_Table_Pointer(i, False)

                Send_Instruction(&HD, Code(i + 1), Code(i), 0, 0)
                Send_Instruction(&HD, Code(i + 3), Code(i + 2), 0, 0)
                Send_Instruction(&HD, Code(i + 5), Code(i + 4), 0, 0)
                Send_Instruction(&HF, Code(i + 7), Code(i + 6), 0, 0)
                ProgrammingTime(Tprog)

                Main.ProgBarStart(i)
                Application.DoEvents()
            Next

            Main.ProgBarStop()

        End If

        ' The buffered types build the whole stream, delays included, inside プログラムメモリ書き込み１６NTime,
        ' which writes rows of Latch bytes rather than 8-byte groups.
        If ProgType = WriterB.ProgTypeA_ft2 Or ProgType = WriterB.ProgTypeA_S Then
            'プログラムメモリ書き込み１６NTimeではビットが固定。それぞれのビット数計算に合わせたパルスを用意する必要あり

            プログラムメモリ書き込み１６NTime()
        End If


        エンド() '終了処理

        Info = "プログラムメモリに書き込みました。" : UpdateMsg("OK") : UpdateInfo()

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Writes code memory for the buffered writer, loading eight panels 8192 bytes apart on each
    ''' step of 64 bytes. After the panel loads, it sends 400 queued bytes, then a programming pulse
    ''' and sixteen trailing clocks as two more transfers. It calls neither スタート() nor エンド() itself.
    ''' </summary>
    Public Sub マルチパネル書き込み１６()
        Dim A, B, C As Integer

        Send_Instruction(0, &H8E, &HA6, 0, 1)
        Send_Instruction(0, &H8C, &HA6, 0, 2)

        Send_Instruction(0, &H86, &HA6, 0, 3)

        Send_Instruction(0, &HE, &H3C, 0, 4)
        Send_Instruction(0, &H6E, &HF8, 0, 5)

        Send_Instruction(0, &HE, 0, 0, 6)
        Send_Instruction(0, &H6E, &HF7, 0, 7)

        Send_Instruction(0, &HE, 6, 0, 8)
        Send_Instruction(0, &H6E, &HF6, 0, 9)

        Send_Instruction(&HC, 0, &H40, 0, 10)
        Send_Instruction(0, &H8E, &HA6, 0, 10)
        Send_Instruction(0, &H9C, &HA6, 0, 11)

        Write_Data_Bytes(440) 'Length required to send one 64 byte write line


        FT_Reset()

        Main.ProgBarSet(0, CodeMem, 0, 3)

        For A = 0 To CodeMem Step 64
            ' At moment FT2232 programmert digital control signal CSout is only
            ' On AD0 which is bit 0 of port B.  AD1 = 0 and AD2 = 1 for
            ' isolated programming

            For B = 0 To 7
                ' Panels are 8192 bytes apart, so B = 0..7 spans offsets 0 to 57344 from the row
                ' base. Each pass of A loads 8 bytes into each of the 8 panels, so the row base
                ' inside a panel is A \ 8.
                Dim PanelAddress As Integer = (A \ 8) + (B * 8192)
                Set_Table_Pointer(PanelAddress, False)
                Send_Instruction(&HD, Code(PanelAddress + 1), Code(PanelAddress), 0, 7)
                Send_Instruction(&HD, Code(PanelAddress + 3), Code(PanelAddress + 2), 0, 8)
                Send_Instruction(&HD, Code(PanelAddress + 5), Code(PanelAddress + 4), 0, 9)
                Send_Instruction(&HC, Code(PanelAddress + 7), Code(PanelAddress + 6), 0, 10)
            Next

            Write_Data_Bytes(400)

            ' Start programming sequence with 16 us minimum delay

            For C = 0 To 2

                ' Programming pulse: three clock pulses at offsets 400-405 follow the 400 queued
                ' bytes, and offset 406 holds the clock high. 407 bytes are sent, so the transfer
                ' ends with the clock high.
                FT_Out_Buffer((C * 2) + 400) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer((C * 2) + 1 + 400) = ProgMode + _Clock_Lo + _Data_Lo

            Next

            FT_Out_Buffer(402 + 4) = ProgMode + _Clock_Hi + _Data_Lo

            Write_Data_Bytes(407)

            Purge_USB_Device_Out()

            ' After the purge, the next transfer starts at offset 0 by dropping the clock, then
            ' sixteen clock pulses fill offsets 1-32, for 33 bytes in all.
            FT_Out_Buffer(0) = ProgMode + _Clock_Lo + _Data_Lo

            For C = 0 To 15

                FT_Out_Buffer(C * 2 + 1) = ProgMode + _Clock_Hi + _Data_Lo

                FT_Out_Buffer(C * 2 + 1 + 1) = ProgMode + _Clock_Lo + _Data_Lo

            Next

            Write_Data_Bytes(33)

            Main.ProgBarStart(A)
            Application.DoEvents()

        Next

        Main.ProgBarStop()

    End Sub

    ''' <summary>
    ''' Programs code memory for the buffered writer types in rows of Latch bytes, sixteen rows per
    ''' batch. Each row is laid out in FT_Out_Buffer at offset CST*B: table address, Latch/2 data
    ''' words, a programming pulse held for Tprog bytes, and sixteen trailing clocks. A batch of
    ''' sixteen rows goes out in one Write_Data_Bytes; batches whose bytes are all &amp;HFF are not
    ''' sent.
    ''' </summary>
    Public Sub プログラムメモリ書き込み１６NTime() 'ProgTypeA_S used

        'Set Table pointer = 0 before WRITE command.
        Send_Instruction(0, &H8E, &HA6, 0, 1)
        Send_Instruction(0, &H8C, &HA6, 0, 2)

        Send_Instruction(0, &HE, &H3C, 0, 3)
        Send_Instruction(0, &H6E, &HF8, 0, 4)

        Send_Instruction(0, &HE, 0, 0, 5)
        Send_Instruction(0, &H6E, &HF7, 0, 6)

        Send_Instruction(0, &HE, 6, 0, 7)
        Send_Instruction(0, &H6E, &HF6, 0, 8)

        '******* 最後にnopが2サイクルいる。　********
        Send_Instruction(&HC, 0, 0, 0, 9)

        Send_Instruction(0, &H8E, &HA6, 0, 10)
        Send_Instruction(0, &H9C, &HA6, 0, 11)

        Write_Data_Bytes(440) 'Length required to send one 64 byte write line

        FT_Reset()

        Main.ProgBarSet(0, CodeMem, 0, 3)

        ' Latch is capped at 16 before CST is computed, so larger values are limited here.
        If Latch >= 16 Then Latch = 16 'Was 64 before August 17, 2002

        Dim CST As Integer

        ' CST is the exact byte length of one row. It is 240 + 20*Latch (equal to (6 + Latch/2) ×
        ' 40, for the address and data instructions), plus 6 start-pulse bytes, 1 clock-high byte,
        ' Tprog held bytes, 1 clock-low byte and 32 trailing-clock bytes. Latch 8 and Tprog 1000
        ' give 280 + 160 + 1000 = 1440.
        CST = 280 + (20 * Latch) + Tprog

        Dim A, B, C As Integer

        ' A batch covers 16 × Latch bytes (128 bytes for Latch 8), and row B starts at A +
        ' Latch*B.
        For A = 0 To CodeMem Step 16 * Latch

            Dim CHcode As Integer = 0

            For B = 0 To 15 'B = Latch needs to be 0 to 7

                CHcode = 0
                ' The sum covers the whole batch, not just row B, so it is the same for every B. A
                ' batch of all &HFF sums to 16 × Latch × 255 (32640 for Latch 8) and leaves the
                ' row loop on its first pass.
                For D = A To A + (16 * Latch) - 1

                    CHcode += Code(D)

                Next

                If CHcode = (16 * Latch * 255) Then Exit For

                ' Dec2Hex(..., 6) splits the row address into three bytes, high to low. For
                ' example, address &H012340 gives ta = &H01, tb = &H23 and tc = &H40, which the
                ' first six instructions load.
                Dim t As String = Dec2Hex(A + (Latch * B), 6)
                Dim ta, tb, tc As Byte

                ta = CByte("&H" & Mid(t, 1, 2))
                tb = CByte("&H" & Mid(t, 3, 2))
                tc = CByte("&H" & Mid(t, 5, 2))

                ' The fifth argument is offset by CST*B/40 for row B, while the direct
                ' FT_Out_Buffer writes below use CST*B bytes. Slot numbers 1-6 carry the address,
                ' and 7 onward carry the data words.
                Send_Instruction(0, &HE, ta, 0, 1 + (CST * B / 40))
                Send_Instruction(0, &H6E, &HF8, 0, 2 + (CST * B / 40))
                Send_Instruction(0, &HE, tb, 0, 3 + (CST * B / 40))
                Send_Instruction(0, &H6E, &HF7, 0, 4 + (CST * B / 40))
                Send_Instruction(0, &HE, tc, 0, 5 + (CST * B / 40))
                Send_Instruction(0, &H6E, &HF6, 0, 6 + (CST * B / 40))

                ' Each data word passes the odd byte as the high argument and the even byte as the
                ' low one. The last word of the row uses command &HF and the others use &HD.
                Send_Instruction(&HD, Code(A + 1 + (Latch * B)), Code(A + (Latch * B)), 0, 7 + (CST * B / 40))
                Send_Instruction(&HD, Code(A + 3 + (Latch * B)), Code(A + 2 + (Latch * B)), 0, 8 + (CST * B / 40))
                Send_Instruction(&HD, Code(A + 5 + (Latch * B)), Code(A + 4 + (Latch * B)), 0, 9 + (CST * B / 40))


                ' The layout is chosen by Latch: 8 bytes give 4 words, 16 give 8, 32 give 16 and
                ' 64 give 32. Any other Latch value reaches the final Else, which reports the
                ' size, stops the bar, resets, ends the session and returns.
                If Latch = 8 Then
                    Send_Instruction(&HF, Code(A + 7 + (Latch * B)), Code(A + 6 + (Latch * B)), 0, 10 + (CST * B / 40))
                Else
                    Send_Instruction(&HD, Code(A + 7 + (Latch * B)), Code(A + 6 + (Latch * B)), 0, 10 + (CST * B / 40))
                    Send_Instruction(&HD, Code(A + 9 + (Latch * B)), Code(A + 8 + (Latch * B)), 0, 11 + (CST * B / 40))
                    Send_Instruction(&HD, Code(A + 11 + (Latch * B)), Code(A + 10 + (Latch * B)), 0, 12 + (CST * B / 40))
                    Send_Instruction(&HD, Code(A + 13 + (Latch * B)), Code(A + 12 + (Latch * B)), 0, 13 + (CST * B / 40))
                    If Latch = 16 Then
                        Send_Instruction(&HF, Code(A + 15 + (Latch * B)), Code(A + 14 + (Latch * B)), 0, 14 + (CST * B / 40))
                    Else
                        Send_Instruction(&HD, Code(A + 15 + (Latch * B)), Code(A + 14 + (Latch * B)), 0, 14 + (CST * B / 40))
                        Send_Instruction(&HD, Code(A + 17 + (Latch * B)), Code(A + 16 + (Latch * B)), 0, 15 + (CST * B / 40))
                        Send_Instruction(&HD, Code(A + 19 + (Latch * B)), Code(A + 18 + (Latch * B)), 0, 16 + (CST * B / 40))
                        Send_Instruction(&HD, Code(A + 21 + (Latch * B)), Code(A + 20 + (Latch * B)), 0, 17 + (CST * B / 40))
                        Send_Instruction(&HD, Code(A + 23 + (Latch * B)), Code(A + 22 + (Latch * B)), 0, 18 + (CST * B / 40))
                        Send_Instruction(&HD, Code(A + 25 + (Latch * B)), Code(A + 24 + (Latch * B)), 0, 19 + (CST * B / 40))
                        Send_Instruction(&HD, Code(A + 27 + (Latch * B)), Code(A + 26 + (Latch * B)), 0, 20 + (CST * B / 40))
                        Send_Instruction(&HD, Code(A + 29 + (Latch * B)), Code(A + 28 + (Latch * B)), 0, 21 + (CST * B / 40))
                        If Latch = 32 Then
                            Send_Instruction(&HF, Code(A + 31 + (Latch * B)), Code(A + 30 + (Latch * B)), 0, 22 + (CST * B))
                        Else
                            Send_Instruction(&HD, Code(A + 31 + (Latch * B)), Code(A + 30 + (Latch * B)), 0, 22 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 33 + (Latch * B)), Code(A + 32 + (Latch * B)), 0, 23 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 35 + (Latch * B)), Code(A + 34 + (Latch * B)), 0, 24 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 37 + (Latch * B)), Code(A + 36 + (Latch * B)), 0, 25 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 39 + (Latch * B)), Code(A + 38 + (Latch * B)), 0, 26 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 41 + (Latch * B)), Code(A + 40 + (Latch * B)), 0, 27 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 43 + (Latch * B)), Code(A + 42 + (Latch * B)), 0, 28 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 45 + (Latch * B)), Code(A + 44 + (Latch * B)), 0, 29 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 47 + (Latch * B)), Code(A + 46 + (Latch * B)), 0, 30 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 49 + (Latch * B)), Code(A + 48 + (Latch * B)), 0, 31 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 51 + (Latch * B)), Code(A + 50 + (Latch * B)), 0, 32 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 53 + (Latch * B)), Code(A + 52 + (Latch * B)), 0, 33 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 55 + (Latch * B)), Code(A + 54 + (Latch * B)), 0, 34 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 57 + (Latch * B)), Code(A + 56 + (Latch * B)), 0, 35 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 59 + (Latch * B)), Code(A + 58 + (Latch * B)), 0, 36 + (CST * B / 40))
                            Send_Instruction(&HD, Code(A + 61 + (Latch * B)), Code(A + 60 + (Latch * B)), 0, 37 + (CST * B / 40))
                            If Latch = 64 Then
                                Send_Instruction(&HF, Code(A + 63 + (Latch * B)), Code(A + 62 + (Latch * B)), 0, 38 + (CST * B / 40))
                            Else
                                Info = "Write buffer サイズが64バイトを超えるデバイスは未登録です!" : UpdateInfo() : UpdateMsg("C")
                                Main.ProgBarStop()
                                FT_Reset()
                                エンド()
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' Start programming sequence with > 16us minimum delay

                For C = 0 To 2
                    ' After the instruction bytes, three clock pulses start at offset 240 +
                    ' 20*Latch. The clock is then held high from 246 + 20*Latch through Tprog
                    ' further bytes, so Tprog sets the pulse length in buffer bytes.
                    FT_Out_Buffer((C * 2) + 240 + (20 * Latch) + (CST * B)) = ProgMode + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer((C * 2) + 1 + 240 + (20 * Latch) + (CST * B)) = ProgMode + _Clock_Lo + _Data_Lo
                Next

                FT_Out_Buffer(246 + (20 * Latch) + (CST * B)) = ProgMode + _Clock_Hi + _Data_Lo

                For C = 0 To (Tprog - 1)
                    FT_Out_Buffer(247 + C + (20 * Latch) + (CST * B)) = ProgMode + _Clock_Hi + _Data_Lo
                Next


                ' The clock drops right after the held bytes, then sixteen pulses fill the rest of
                ' the row. With Latch 8 and Tprog 1000, the last byte written is offset 1439, one
                ' below CST = 1440.
                FT_Out_Buffer(247 + (20 * Latch) + Tprog + (CST * B)) = ProgMode + _Clock_Lo + _Data_Lo

                'Two 10 ms delays
                For C = 0 To 15
                    FT_Out_Buffer((C * 2) + 8 + 240 + (20 * Latch) + Tprog + (CST * B)) = ProgMode + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer((C * 2) + 9 + 240 + (20 * Latch) + Tprog + (CST * B)) = ProgMode + _Clock_Lo + _Data_Lo
                Next

                ' Progress uses A + B, so the bar moves by one per row within each batch.
                Main.ProgBarStart(A + B)
                Application.DoEvents()

            Next

            ' CHcode still holds the batch sum after the row loop. A skipped all-&HFF batch
            ' therefore sends nothing; otherwise all sixteen rows (CST × 16 bytes) go out
            ' together.
            If (CHcode <> (16 * Latch * 255)) Then
                Write_Data_Bytes(CST * 16)
                Purge_USB_Device_Out()
            End If

        Next

        Main.ProgBarStop()

    End Sub

    ''' <summary>
    ''' Programs code memory one row of Latch bytes per pass. Each pass sets the table pointer,
    ''' queues Latch/2 data words and sends them with one Write_Data_Bytes sized for the instruction
    ''' count. The programming pulse and sixteen trailing clocks follow as separate transfers.
    ''' Unlike プログラムメモリ書き込み１６NTime, it does not skip &amp;HFF blocks and does not cap Latch.
    ''' </summary>
    Public Sub プログラムメモリ書き込み１６NTime1()

        'Set Table pointer = 0 before WRITE command.
        Send_Instruction(0, &H8E, &HA6, 0, 1)
        Send_Instruction(0, &H8C, &HA6, 0, 2)

        Send_Instruction(0, &HE, &H3C, 0, 3)
        Send_Instruction(0, &H6E, &HF8, 0, 4)

        Send_Instruction(0, &HE, 0, 0, 5)
        Send_Instruction(0, &H6E, &HF7, 0, 6)

        Send_Instruction(0, &HE, 6, 0, 7)
        Send_Instruction(0, &H6E, &HF6, 0, 8)

        '******* 最後にnopが2サイクルいる。　********
        Send_Instruction(&HC, 0, 0, 0, 9)

        Send_Instruction(0, &H8E, &HA6, 0, 10)
        Send_Instruction(0, &H9C, &HA6, 0, 11)

        Write_Data_Bytes(440) 'Length required to send one 64 byte write line

        FT_Reset()

        Main.ProgBarSet(0, CodeMem, 0, 3)

        Dim A, B As Integer

        For A = 0 To CodeMem Step Latch

            Set_Table_Pointer(A, False)

            Send_Instruction(&HD, Code(A + 1), Code(A), 0, 7)
            Send_Instruction(&HD, Code(A + 3), Code(A + 2), 0, 8)
            Send_Instruction(&HD, Code(A + 5), Code(A + 4), 0, 9)

            ' Transfer sizes are 40 bytes per instruction slot: 400 = 10 × 40 for Latch 8, 560 =
            ' 14 × 40 for 16, 880 = 22 × 40 for 32, and 1520 = 38 × 40 for 64.
            If Latch = 8 Then
                Send_Instruction(&HF, Code(A + 7), Code(A + 6), 0, 10)
                Write_Data_Bytes(400)
            Else

                Send_Instruction(&HD, Code(A + 7), Code(A + 6), 0, 10)
                Send_Instruction(&HD, Code(A + 9), Code(A + 8), 0, 11)
                Send_Instruction(&HD, Code(A + 11), Code(A + 10), 0, 12)
                Send_Instruction(&HD, Code(A + 13), Code(A + 12), 0, 13)

                If Latch = 16 Then
                    Send_Instruction(&HF, Code(A + 15), Code(A + 14), 0, 14)
                    Write_Data_Bytes(560)
                Else
                    Send_Instruction(&HD, Code(A + 15), Code(A + 14), 0, 14)
                    Send_Instruction(&HD, Code(A + 17), Code(A + 16), 0, 15)
                    Send_Instruction(&HD, Code(A + 19), Code(A + 18), 0, 16)
                    Send_Instruction(&HD, Code(A + 21), Code(A + 20), 0, 17)
                    Send_Instruction(&HD, Code(A + 23), Code(A + 22), 0, 18)
                    Send_Instruction(&HD, Code(A + 25), Code(A + 24), 0, 19)
                    Send_Instruction(&HD, Code(A + 27), Code(A + 26), 0, 20)
                    Send_Instruction(&HD, Code(A + 29), Code(A + 28), 0, 21)

                    If Latch = 32 Then
                        Send_Instruction(&HF, Code(A + 31), Code(A + 30), 0, 22)
                        Write_Data_Bytes(880)
                    Else
                        Send_Instruction(&HD, Code(A + 31), Code(A + 30), 0, 22)
                        Send_Instruction(&HD, Code(A + 33), Code(A + 32), 0, 23)
                        Send_Instruction(&HD, Code(A + 35), Code(A + 34), 0, 24)
                        Send_Instruction(&HD, Code(A + 37), Code(A + 36), 0, 25)
                        Send_Instruction(&HD, Code(A + 39), Code(A + 38), 0, 26)
                        Send_Instruction(&HD, Code(A + 41), Code(A + 40), 0, 27)
                        Send_Instruction(&HD, Code(A + 43), Code(A + 42), 0, 28)
                        Send_Instruction(&HD, Code(A + 45), Code(A + 44), 0, 29)
                        Send_Instruction(&HD, Code(A + 47), Code(A + 46), 0, 30)
                        Send_Instruction(&HD, Code(A + 49), Code(A + 48), 0, 31)
                        Send_Instruction(&HD, Code(A + 51), Code(A + 50), 0, 32)
                        Send_Instruction(&HD, Code(A + 53), Code(A + 52), 0, 33)
                        Send_Instruction(&HD, Code(A + 55), Code(A + 54), 0, 34)
                        Send_Instruction(&HD, Code(A + 57), Code(A + 56), 0, 35)
                        Send_Instruction(&HD, Code(A + 59), Code(A + 58), 0, 36)
                        Send_Instruction(&HD, Code(A + 61), Code(A + 60), 0, 37)

                        If Latch = 64 Then
                            Send_Instruction(&HF, Code(A + 63), Code(A + 62), 0, 38)
                            Write_Data_Bytes(1520)
                        End If
                    End If
                End If
            End If

            ' Start programming sequence with > 16us minimum delay
            For B = 0 To 2
                ' The pulse is laid out at 240 + 20*Latch, and 247 + 20*Latch bytes are sent. This
                ' transfer therefore resends whatever the buffer holds below that offset, followed
                ' by three pulses and a clock-high byte.
                FT_Out_Buffer((B * 2) + 240 + (20 * Latch)) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer((B * 2) + 1 + 240 + (20 * Latch)) = ProgMode + _Clock_Lo + _Data_Lo
            Next

            FT_Out_Buffer(246 + (20 * Latch)) = ProgMode + _Clock_Hi + _Data_Lo

            Write_Data_Bytes(247 + (20 * Latch))

            Purge_USB_Device_Out()

            ' After the purge, offset 0 drops the clock that the previous transfer left high, and
            ' offsets 1-32 hold sixteen clock pulses, for a 33-byte transfer.
            FT_Out_Buffer(0) = ProgMode + _Clock_Lo + _Data_Lo

            For B = 0 To 15
                FT_Out_Buffer(B * 2 + 1) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(B * 2 + 1 + 1) = ProgMode + _Clock_Lo + _Data_Lo
            Next

            Write_Data_Bytes(33)

            Main.ProgBarStart(A)
            Application.DoEvents()

        Next

        Main.ProgBarStop()


    End Sub

    ''' <summary>
    ''' Writes EEData(0..DataMem) to the data EEPROM. ProgTypeA_1 streams every byte through EEWrite
    ''' after one SetEEPROMAddr(0). ProgTypeA, ProgTypeB and the buffered types skip bytes equal to
    ''' &amp;HFF. For every other byte, they send a sequence that loads the low and high address and
    ''' the data, sends the &amp;H55/&amp;HAA pair and a start step, and then waits TprogD.
    ''' </summary>
    Public Sub データメモリ書き込み１６() 'ADデータEEPROMの書き込み(PIC16F87)

        Dim flag, flag3 As Byte
        Dim Command As String

        Info = "データEEPROMに書き込んでいます。" : UpdateMsg("I") : UpdateInfo()
        If スタート() = False Then Exit Sub

        Dim n As Integer

        If ProgType = WriterB.ProgTypeA_1 Then
            If SetEEPROMAddr(0) = False Then Exit Sub

            Main.ProgBarSet(0, DataMem, 0, 4)

            ' The address is set once before the loop, and EEWrite is given only the data byte.
            ' The closing SendData16 is checked, and its failure stops the bar and returns.
            For n = 0 To DataMem
                EEWrite(EEData(n))
                Main.ProgBarStart(n)
            Next
            If SendData16(0, &H94, &HA6, 0, 0) = False Then
                Main.ProgBarStop()
                Exit Sub
            End If

            Main.ProgBarStop()
        End If

        If ProgType = WriterB.ProgTypeA Or ProgType = WriterB.ProgTypeB Then
            'ADPC4使用に変更 2004.3.20
            Main.ProgBarSet(0, DataMem, 0, 4)

            Send_Instruction(0, &H9E, &HA6, 0, 0)
            Send_Instruction(0, &H9C, &HA6, 0, 0)

            For n = 0 To DataMem
                Main.ProgBarStart(n)
                ' Bytes equal to &HFF, the value ブランクチェック１６ expects in a blank device, are not
                ' sent.
                If EEData(n) <> &HFF Then

                    ' Uses the same address split as データメモリ読み取り１６; for example, n = 300 gives high
                    ' &H01 and low &H2C.
                    Command = Dec2Hex(n, 4)
                    flag = CByte("&H" & Mid(Command, 1, 2))
                    flag3 = CByte("&H" & Mid(Command, 3, 2))

                    Send_Instruction(0, &HE, flag3, 0, 0)
                    Send_Instruction(0, &H6E, &HA9, 0, 0)
                    Send_Instruction(0, &HE, flag, 0, 0)
                    Send_Instruction(0, &H6E, &HAA, 0, 0)

                    Send_Instruction(0, &HE, EEData(n), 0, 0)
                    Send_Instruction(0, &H6E, &HA8, 0, 0)
                    Send_Instruction(0, &H84, &HA6, 0, 0)

                    Send_Instruction(0, &HE, &H55, 0, 0)
                    Send_Instruction(0, &H6E, &HA7, 0, 0)
                    Send_Instruction(0, &HE, &HAA, 0, 0)
                    Send_Instruction(0, &H6E, &HA7, 0, 0)

                    Send_Instruction(0, &H82, &HA6, 0, 0)
                    Send_Instruction(0, &H50, &HA6, 0, 0)
                    Send_Instruction(0, &H6E, &HF5, 0, 0)

                    ' ProgTypeA and ProgTypeB pass TprogD to Send_Instruction as the wait. The
                    ' buffered path below sends a zero wait instead, then waits on the host with
                    ' Timing.us(TprogD).
                    Send_Instruction(2, 0, 0, TprogD, 0)
                    Send_Instruction(0, &H94, &HA6, 0, 0)

                End If
                Application.DoEvents()
            Next
            Main.ProgBarStop()

        End If

        '=== ADPC4.54B linear flash area Word write algorithm ===
        'Based on Word Write Cycle, Flash program memory,

        '2005/02/25
        If ProgType = WriterB.ProgTypeA_ft2 Or ProgType = WriterB.ProgTypeA_S Then
            ' FTDIFT2232
            Main.ProgBarSet(0, DataMem, 0, 4)

            Send_Instruction(0, &H9E, &HA6, 0, 1)
            Send_Instruction(0, &H9C, &HA6, 0, 2)

            ' 80 = 2 × 40 bytes, for the two instructions queued in slots 1 and 2.
            Write_Data_Bytes(80)

            For n = 0 To DataMem
                Main.ProgBarStart(n)

                If EEData(n) <> &HFF Then

                    Command = Dec2Hex(n, 4)
                    flag = CByte("&H" & Mid(Command, 1, 2))
                    flag3 = CByte("&H" & Mid(Command, 3, 2))

                    Send_Instruction(0, &HE, flag3, 0, 1)
                    Send_Instruction(0, &H6E, &HA9, 0, 2)
                    Send_Instruction(0, &HE, flag, 0, 3)
                    Send_Instruction(0, &H6E, &HAA, 0, 4)

                    Send_Instruction(0, &HE, EEData(n), 0, 5)
                    Send_Instruction(0, &H6E, &HA8, 0, 6)

                    Send_Instruction(0, &H84, &HA6, 0, 7)

                    Send_Instruction(0, &HE, &H55, 0, 8)
                    Send_Instruction(0, &H6E, &HA7, 0, 9)
                    Send_Instruction(0, &HE, &HAA, 0, 10)
                    Send_Instruction(0, &H6E, &HA7, 0, 11)

                    Send_Instruction(0, &H82, &HA6, 0, 12)
                    Send_Instruction(0, &H50, &HA6, 0, 13)
                    Send_Instruction(0, &H6E, &HF5, 0, 14)

                    Send_Instruction(2, 0, 0, 0, 15)

                    ' 600 = 15 × 40 bytes, for the fifteen instructions queued in slots 1-15. They
                    ' are sent before the host-side TprogD wait.
                    Write_Data_Bytes(600)

                    Timing.us(TprogD)

                    Send_Instruction(0, &H94, &HA6, 0, 0)

                    If (ProgType = WriterB.ProgTypeA_ft2 Or ProgType = WriterB.ProgTypeA_S) Then 'ProgTypeA_ft2 tends to crash out

                        ' The reset runs only for written bytes whose address is a multiple of 63
                        ' (0, 63, 126, ...); skipped &HFF bytes never trigger it.
                        If n Mod 63 = 0 Then 'Periodic FT_Reset() needed
                            FT_Reset()
                        End If

                    End If

                End If
                Application.DoEvents()
            Next
            Main.ProgBarStop()
        End If

        エンド() '終了処理
        Info = "データEEPROMに書き込みました。" : UpdateInfo() : UpdateMsg("OK")

    End Sub

    ''' <summary>
    ''' Writes the seven configuration words at &amp;H300000. With SetErasedValue False, it first
    ''' rebuilds Cfg from the edited CfgL/CfgH pairs. With True, it writes whatever Cfg already
    ''' holds, which is how バルク消去１６ programs its fixed values. Each word is written twice, and each
    ''' write is followed by a TprogC delay and the instruction (&amp;H2A, &amp;HF6).
    ''' </summary>
    Public Sub コンフィグメモリ書き込み１６(ByVal SetErasedValue As Boolean)
        'コンフィグメモリ書き込み(PIC16F87x)

        If SetErasedValue = False Then
            ' CfgL(n) and CfgH(n) become Cfg(2n) and Cfg(2n+1), the order in which the write loop
            ' sends them.
            Cfg(0) = CfgL(0) : Cfg(1) = CfgH(0)
            Cfg(2) = CfgL(1) : Cfg(3) = CfgH(1)
            Cfg(4) = CfgL(2) : Cfg(5) = CfgH(2)
            Cfg(6) = CfgL(3) : Cfg(7) = CfgH(3)
            Cfg(8) = CfgL(4) : Cfg(9) = CfgH(4)
            Cfg(10) = CfgL(5) : Cfg(11) = CfgH(5)
            Cfg(12) = CfgL(6) : Cfg(13) = CfgH(6)
        End If

        Info = "コンフィグワードを書き込んでいます。" : UpdateInfo() : UpdateMsg("I") : Application.DoEvents()
        If スタート() = False Then Exit Sub

        If ProgType = WriterB.ProgTypeA_1 Then

            If SendData16(0, &H8E, &HA6, 0, 0) = False Then Exit Sub 'EEPGD set to access config mem
            If SendData16(0, &H8C, &HA6, 0, 0) = False Then Exit Sub 'CFGS set to access config mem
            If SendData16(0, &HEF, 0, 0, 0) = False Then Exit Sub 'write setup code first
            If SendData16(0, &HF8, 0, 0, 0) = False Then Exit Sub 'write setup code second
            Set_Table_Pointer(&H300000, False)

            ' i = 0, 2, ..., 12 walks the seven words. Word i/2 is sent with Cfg(i+1) as the high
            ' argument and Cfg(i) as the low one; any failed SendData16 returns immediately.
            For i = 0 To 13 Step 2

                If SendData16(&HF, Cfg(i + 1), Cfg(i), 0, 0) = False Then Exit Sub  'SvData の MSBなの？LSBなの？ 2004.4.9
                If SendData16(0, 0, 0, 2, TprogC / 100) = False Then Exit Sub

                If SendData16(0, &H2A, &HF6, 0, 0) = False Then Exit Sub
                If SendData16(&HF, Cfg(i + 1), Cfg(i), 0, 0) = False Then Exit Sub
                If SendData16(0, 0, 0, 2, TprogC / 100) = False Then Exit Sub

                If SendData16(0, &H2A, &HF6, 0, 0) = False Then Exit Sub

            Next

        Else 'ADPC4
            'ADPC4使用に変更 2004.3.20
            Send_Instruction(0, &H8E, &HA6, 0, 0)
            ' Every writer type other than ProgTypeA_1 takes this branch, including the buffered
            ' ones, with ProgrammingTime(TprogC) as the delay.
            Send_Instruction(0, &H8C, &HA6, 0, 0)
            Send_Instruction(0, &HEF, 0, 0, 0)
            Send_Instruction(0, &HF8, &HA6, 0, 0)

            Set_Table_Pointer(&H300000, True)

            For i = 0 To 13 Step 2
                Send_Instruction(&HF, Cfg(i + 1), Cfg(i), 0, 0)
                ProgrammingTime(TprogC)
                Send_Instruction(0, &H2A, &HF6, 0, 2) '4.5.8 added to same line
                Send_Instruction(&HF, Cfg(i + 1), Cfg(i), 0, 0)
                ProgrammingTime(TprogC)
                Send_Instruction(0, &H2A, &HF6, 0, 0) '4.5.8 added to same line
            Next

        End If

        エンド() '終了処理
        Info = "コンフィグワードを書き込みました。" : UpdateInfo() : UpdateMsg("OK")

    End Sub

    ''' <summary>
    ''' Writes the four user ID words at UserIDadr, each byte ORed with UserIDUpper. ProgTypeA_1
    ''' always writes the UserID1..UserID8 values. The other writer types write &amp;HFF to all
    ''' eight bytes instead when EraseUserID is True. The first three words use command &amp;HD and
    ''' the last uses &amp;HF, followed by one TprogC delay.
    ''' </summary>
    Public Sub ユーザーID書き込み１６(ByVal EraseUserID As Boolean) 'ユーザーIDの書き込み
        'ユーザーIDの書き込み(PIC16F87)
        Info = "ユーザーＩＤロケーションに書き込んでいます。" : UpdateInfo() : UpdateMsg("I") : Application.DoEvents()

        If ProgType = WriterB.ProgTypeA_1 Then 'ADPC2
            If スタート() = False Then Exit Sub
            If SendData16(0, &H8E, &HA6, 0, 0) = False Then Exit Sub 'EEPGD set to access config mem
            If SendData16(0, &H9C, &HA6, 0, 0) = False Then Exit Sub 'WREN set to allow write
            Set_Table_Pointer(UserIDadr, False)

            ' Pairs are sent high byte first: UserID2 with UserID1, then 4 with 3, 6 with 5, and 8
            ' with 7.
            If SendData16(&HD, UserID2 Or UserIDUpper, UserID1 Or UserIDUpper, 0, 0) = False Then Exit Sub
            If SendData16(&HD, UserID4 Or UserIDUpper, UserID3 Or UserIDUpper, 0, 0) = False Then Exit Sub
            If SendData16(&HD, UserID6 Or UserIDUpper, UserID5 Or UserIDUpper, 0, 0) = False Then Exit Sub
            If SendData16(&HF, UserID8 Or UserIDUpper, UserID7 Or UserIDUpper, 0, 0) = False Then Exit Sub
            If SendData16(0, 0, 0, 2, TprogC / 100) = False Then Exit Sub 'for 2008

        Else 'ADPC4
            'ADPC4使用に変更 2004.3.20
            If スタート() = False Then Exit Sub
            Send_Instruction(0, &H8E, &HA6, 0, 0)
            Send_Instruction(0, &H9C, &HA6, 0, 0)
            Set_Table_Pointer(UserIDadr, True)

            If EraseUserID = True Then
                Send_Instruction(&HD, &HFF, &HFF, 0, 0)
                Send_Instruction(&HD, &HFF, &HFF, 0, 0)
                Send_Instruction(&HD, &HFF, &HFF, 0, 0)
                Send_Instruction(&HF, &HFF, &HFF, 0, 0)
            Else
                Send_Instruction(&HD, UserID2 Or UserIDUpper, UserID1 Or UserIDUpper, 0, 0)
                Send_Instruction(&HD, UserID4 Or UserIDUpper, UserID3 Or UserIDUpper, 0, 0)
                Send_Instruction(&HD, UserID6 Or UserIDUpper, UserID5 Or UserIDUpper, 0, 0)
                Send_Instruction(&HF, UserID8 Or UserIDUpper, UserID7 Or UserIDUpper, 0, 0)
            End If
            ProgrammingTime(TprogC)
        End If


        エンド() '終了処理
        Info = "ユーザーIDロケーションに書き込みました。" : UpdateInfo() : UpdateMsg("OK")

    End Sub

    ''' <summary>
    ''' Reads the whole program memory with プログラムメモリ読み取り１６ and compares it word by word with Code.
    ''' Mismatches are counted, and the first ten are listed in Info. When ShowVerifyVisual is set,
    ''' grid cells are coloured and the first failing cell is selected at the end. Returns False
    ''' with the error count on any mismatch, and True otherwise.
    ''' </summary>
    Public Function プログラムメモリ照合１６() As Boolean

        Dim i As Integer
        Dim cpos, rpos, LoadbitEr As Integer
        LoadbitEr = 0

        '1.k = 0
        Info = "プログラムメモリを照合しています……" : UpdateInfo() : UpdateMsg("I")
        Application.DoEvents()
        '2.デバイスの内容をメモリーに読み込む
        プログラムメモリ読み取り１６()

        '3.照合ルーチン
        '   3.1 k = k + 1
        '   3.2 k番地をデバイスとバッファから読み込んで16進2桁ずつに分割してカンマで数字の連結にする。
        '   3.3 両者の数字を比較して一致していれば３に戻る。
        '   3.4 数字が一致しなければ次の桁を比較する。
        '   3.5 同じユーザコードであれば３に戻る

        Main.ProgBarSet(0, (CodeMem - 1) / 2, 0, 5)

        ' (CodeMem - 1) / 2 is the last word index; CodeMem 32767 gives 16383, so bytes 0-32767
        ' are compared.
        For i = 0 To (CodeMem - 1) / 2

            If i > 8 Then Main.DataGridCode.Visible = False

            ' The bar counts down: its position starts at the last word index and reaches 0 on the
            ' final pass.
            Main.ProgBarStart(((CodeMem - 1) / 2) - i)
            Application.DoEvents()
            Dim DevKominfo, BufKominfo As Integer
            ' Words are little-endian: device bytes &H34 at 2i and &H12 at 2i+1 give &H1234.
            DevKominfo = CodeInDevice((2 * i) + 1) * 256 + CodeInDevice(2 * i)
            BufKominfo = Code((2 * i) + 1) * 256 + Code(2 * i)


            If DevKominfo <> BufKominfo Then
                LoadbitEr += 1 ' エラーの場合
                ' The grid cell is (column (i Mod 8) + 1, row i \ 8), with eight words per row.
                ' For example, word 19 maps to column 4, row 2, and the message shows its byte
                ' address i*2 = 38 as "0026h".
                If LoadbitEr = 1 Then '最初のエラーであれば，セルに色を付けボックスを移動
                    rpos = (i Mod 8) + 1
                    cpos = (i \ 8)
                End If
                If LoadbitEr <= 10 Then
                    Info = (Dec2Hex(i * 2, 4)) & "h番地で照合のエラーがありました。正：" & Dec2Hex(Code((2 * i) + 1) * 256 + (Code(2 * i)), 4) & "h、誤：" & Dec2Hex(CodeInDevice((2 * i) + 1) * 256 + CodeInDevice(2 * i), 4) & "h" : UpdateInfo()
                    Application.DoEvents()
                End If

                ' From the eleventh error on, only the count grows; this single notice says that
                ' further errors are no longer listed.
                If LoadbitEr = 11 Then
                    Info = "照合エラーが多いので記録を中止しました。" : UpdateInfo() : Application.DoEvents()
                End If

                If ShowVerifyVisual = True Then
                    Main.DataGridCode((i Mod 8) + 1, i \ 8).Style.BackColor = Color.LightSalmon
                    Application.DoEvents()
                End If

            Else
                If ShowVerifyVisual = True Then
                    Main.DataGridCode((i Mod 8) + 1, i \ 8).Selected = True
                    Main.DataGridCode((i Mod 8) + 1, i \ 8).Selected = False
                    Main.DataGridCode((i Mod 8) + 1, i \ 8).Style.BackColor = Color.LightGreen
                    Application.DoEvents()
                End If
            End If
            If i = 10 Then
                Main.DataGridCode.Visible = False
                Application.DoEvents()
            End If
        Next

        Main.DataGridCode.Visible = True

        Main.ProgBarStop() : Application.DoEvents()

        If LoadbitEr > 0 Then
            If ShowVerifyVisual = True Then
                Main.DataGridCode(rpos, cpos).Selected = True : Main.DataGridCode(rpos, cpos).Selected = False : Application.DoEvents()
            End If
            Info = "照合エラー！ プログラムメモリに" & LoadbitEr & "個のエラーがあります。" : UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabDeviceInfo
            Main.TabDevice.SelectedTab = Main.TabCode

            Application.DoEvents()


            Return False
        End If

        If ShowVerifyVisual = True Then
            Main.DataGridCode(1, 0).Selected = True
            Main.DataGridCode(1, 0).Selected = False
            Application.DoEvents()
        End If

        Info = "プログラムメモリを照合しました。" : UpdateInfo() : UpdateMsg("OK")
        Return True

    End Function

    ''' <summary>
    ''' Compares the data EEPROM, read back through データメモリ読み取り１６, with EEData on the low eight bits
    ''' of each byte. Reporting follows the program memory check, but with sixteen bytes per grid
    ''' row and only the first four mismatches listed. With DataMem = 0, it returns False at once,
    ''' without reading or reporting.
    ''' </summary>
    Public Function データメモリ照合１６() As Boolean

        Dim m, LoadbitEr, columPos, RowPos As Integer '設計変数
        LoadbitEr = 0

        If DataMem = 0 Then Exit Function

        Info = "データEEPROMを照合しています。" : UpdateInfo() : UpdateMsg("I")

        データメモリ読み取り１６()

        Main.ProgBarSet(0, DataMem, 0, 5)

        For m = 0 To DataMem
            If ((EEDataInDevice(m) And &HFF) <> (EEData(m) And &HFF)) Then
                LoadbitEr += 1 ' エラーの場合
                If LoadbitEr = 1 Then '最初のエラーであれば，セルに色を付けボックスを移動
                    ' For example, byte m = 37 sits at column (37 Mod 16) + 1 = 6 and row 37 \ 16
                    ' = 2.
                    RowPos = (m Mod 16) + 1
                    columPos = (m \ 16)
                End If
                If LoadbitEr <= 4 Then
                    Info = Dec2Hex(m, 4) & "h番地で照合のエラーがありました。正：" & Dec2Hex(EEData(m), 2) & "h、誤：" & Dec2Hex(EEDataInDevice(m), 2) & "h"
                    UpdateInfo()
                End If

                If LoadbitEr = 5 Then
                    Info = "照合エラーが多いので記録を中止しました。"
                    UpdateInfo()
                End If

                If ShowVerifyVisual = True Then
                    Main.DataGridEEPROM((m Mod 16) + 1, m \ 16).Style.BackColor = Color.LightSalmon
                End If
                Application.DoEvents()
            Else
                If ShowVerifyVisual = True Then
                    Main.DataGridEEPROM((m Mod 16) + 1, m \ 16).Selected = True
                    Main.DataGridEEPROM((m Mod 16) + 1, m \ 16).Selected = False
                    Main.DataGridEEPROM((m Mod 16) + 1, m \ 16).Style.BackColor = Color.LightGreen
                End If
                Application.DoEvents()
            End If
            If m = 10 Then
                Main.DataGridEEPROM.Visible = False
            End If
            Main.ProgBarStart(m)
            Application.DoEvents()
        Next

        Main.ProgBarStop()
        Main.DataGridEEPROM.Visible = True '2004.3.30

        If LoadbitEr > 0 Then
            If ShowVerifyVisual = True Then
                Main.DataGridEEPROM(RowPos, columPos).Selected = True : Main.DataGridEEPROM(RowPos, columPos).Selected = False
            End If
            Info = "照合のエラー！ データEEPROMに" & LoadbitEr & "個のエラーがあります。" : UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabDeviceInfo
            Main.TabDevice.SelectedTab = Main.TabData
            Return False
        End If

        If ShowVerifyVisual = True Then
            Main.DataGridEEPROM(1, 0).Selected = True
            Main.DataGridEEPROM(1, 0).Selected = False
        End If

        Info = "データEEPROMの照合完了、書き込みエラーはありません。" : UpdateInfo() : UpdateMsg("OK")
        Return True

    End Function

    ''' <summary>
    ''' Reads the seven configuration words into Cfg again and compares each byte with CfgL/CfgH
    ''' under MaskL/MaskH, so bits outside a mask never count. Every mismatching byte is reported,
    ''' then the configuration tab is shown and False is returned. A failure of スタート() or of a
    ''' receive also returns False.
    ''' </summary>
    Public Function コンフィグメモリ照合１６() As Boolean
        'コンフィグメモリ照合(PIC16F87x)
        Dim i, ErList As Integer
        ErList = 0
        Info = "コンフィグワードを照合しています。" : UpdateInfo() : UpdateMsg("I") : Application.DoEvents()

        If スタート() = False Then Return False

        Set_Table_Pointer(&H300000, True)

        For i = 0 To 6
            If ProgType = WriterB.ProgTypeA_1 Then
                If Receive8(&H9) = False Then Return False '8ビット受信
                Cfg(i * 2) = 受信データ
                If Receive8(&H9) = False Then Return False
                Cfg(i * 2 + 1) = 受信データ
            Else
                メモリ読み取り１６(&H9)
                Cfg(i * 2) = Lsb
                Cfg(i * 2 + 1) = Msb
            End If
        Next

        エンド()

        ' Masked compare: with MaskL(0) = &H0F, an expected &H25 and a read &HF5 both reduce to
        ' &H05 and pass. Pair n uses Cfg(2n) for the low byte and Cfg(2n+1) for the high byte.
        If (CfgL(0) And MaskL(0)) <> (Cfg(0) And MaskL(0)) Then
            Info = "CONFIG1Lの照合でエラーがありました。正：" & Dec2Hex(CfgL(0) And MaskL(0), 2) & "h、誤：" & Dec2Hex(Cfg(0) And MaskL(0), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgH(0) And MaskH(0)) <> (Cfg(1) And MaskH(0)) Then
            Info = "CONFIG1Hの照合でエラーがありました。正：" & Dec2Hex(CfgH(0) And MaskH(0), 2) & "h、誤：" & Dec2Hex(Cfg(1) And MaskH(0), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgL(1) And MaskL(1)) <> (Cfg(2) And MaskL(1)) Then
            Info = "CONFIG2Lの照合でエラーがありました。正：" & Dec2Hex(CfgL(1) And MaskL(1), 2) & "h、誤：" & Dec2Hex(Cfg(2) And MaskL(1), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgH(1) And MaskH(1)) <> (Cfg(3) And MaskH(1)) Then
            Info = "CONFIG2Hの照合でエラーがありました。正：" & Dec2Hex(CfgH(1) And MaskH(1), 2) & "h、誤：" & Dec2Hex(Cfg(3) And MaskH(1), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgL(2) And MaskL(2)) <> (Cfg(4) And MaskL(2)) Then
            Info = "CONFIG3Lの照合でエラーがありました。正：" & Dec2Hex(CfgL(2) And MaskL(2), 2) & "h、誤：" & Dec2Hex(Cfg(4) And MaskL(2), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgH(2) And MaskH(2)) <> (Cfg(5) And MaskH(2)) Then
            Info = "CONFIG3Hの照合でエラーがありました。正：" & Dec2Hex(CfgH(2) And MaskH(2), 2) & "h、誤：" & Dec2Hex(Cfg(5) And MaskH(2), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgL(3) And MaskL(3)) <> (Cfg(6) And MaskL(3)) Then
            Info = "CONFIG4Lの照合でエラーがありました。正：" & Dec2Hex(CfgL(3) And MaskL(3), 2) & "h、誤：" & Dec2Hex(Cfg(6) And MaskL(3), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgH(3) And MaskH(3)) <> (Cfg(7) And MaskH(3)) Then
            Info = "CONFIG4Hの照合でエラーがありました。正：" & Dec2Hex(CfgH(3) And MaskH(3), 2) & "h、誤：" & Dec2Hex(Cfg(7) And MaskH(3), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgL(4) And MaskL(4)) <> (Cfg(8) And MaskL(4)) Then
            Info = "CONFIG5Lの照合でエラーがありました。正：" & Dec2Hex(CfgL(4) And MaskL(4), 2) & "h、誤：" & Dec2Hex(Cfg(8) And MaskL(4), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgH(4) And MaskH(4)) <> (Cfg(9) And MaskH(4)) Then
            Info = "CONFIG5Hの照合でエラーがありました。正：" & Dec2Hex(CfgH(4) And MaskH(4), 2) & "h、誤：" & Dec2Hex(Cfg(9) And MaskH(4), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgL(5) And MaskL(5)) <> (Cfg(10) And MaskL(5)) Then
            Info = "CONFIG6Lの照合でエラーがありました。正：" & Dec2Hex(CfgL(5) And MaskL(5), 2) & "h、誤：" & Dec2Hex(Cfg(10) And MaskL(5), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgH(5) And MaskH(5)) <> (Cfg(11) And MaskH(5)) Then
            Info = "CONFIG6Hの照合でエラーがありました。正：" & Dec2Hex(CfgH(5) And MaskH(5), 2) & "h、誤：" & Dec2Hex(Cfg(11) And MaskH(5), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgL(6) And MaskL(6)) <> (Cfg(12) And MaskL(6)) Then
            Info = "CONFIG7Lの照合でエラーがありました。正：" & Dec2Hex(CfgL(6) And MaskL(6), 2) & "h、誤：" & Dec2Hex(Cfg(12) And MaskL(6), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If (CfgH(6) And MaskH(6)) <> (Cfg(13) And MaskH(6)) Then
            Info = "CONFIG7Hの照合でエラーがありました。正：" & Dec2Hex(CfgH(6) And MaskH(6), 2) & "h、誤：" & Dec2Hex(Cfg(13) And MaskH(6), 2) & "h"
            UpdateInfo() : ErList = ErList + 1
        End If

        If ErList <> 0 Then
            Info = "コンフィグワードの照合でエラーがありました。" : UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabDeviceInfo
            Main.TabDevice.SelectedTab = Main.TabConfig
            Application.DoEvents()
            Return False
        End If

        Info = "コンフィグワードの照合完了、書き込みエラーはありません。" : UpdateInfo() : UpdateMsg("OK")
        Return True

    End Function

    ''' <summary>
    ''' Reads the eight user ID bytes into UserID(0..7) and compares each with UserID1..UserID8
    ''' under UserIDmask. It stops at the first mismatch with a message and returns False.
    ''' </summary>
    Public Function ユーザーID照合１６() As Boolean
        'ユーザーIDの照合(PIC16F87x)
        Info = "ユーザーID ロケーションを照合しています。" : UpdateInfo() : UpdateMsg("I") : Application.DoEvents()

        If スタート() = False Then Return False

        Set_Table_Pointer(UserIDadr, True)

        For i = 0 To 3
            If ProgType = WriterB.ProgTypeA_1 Then
                If Receive8(&H9) = False Then Return False '8ビット受信
                UserID(i * 2) = 受信データ
                If Receive8(&H9) = False Then Return False '8ビット受信
                UserID(i * 2 + 1) = 受信データ
            Else
                メモリ読み取り１６(&H9)
                UserID(i * 2) = Lsb : UserID(i * 2 + 1) = Msb
            End If
        Next

        エンド()

        ' Only bits set in UserIDmask are compared: UserID(0) against UserID1, and so on up to
        ' UserID(7) against UserID8.
        If (UserID1 And UserIDmask) <> (UserID(0) And UserIDmask) Then
            Info = "ID1 で照合のエラーがありました。正：" & Dec2Hex(UserID1 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(0) And UserIDmask, 2)
            UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabConfig
            Application.DoEvents()
            Return False
        End If

        If (UserID2 And UserIDmask) <> (UserID(1) And UserIDmask) Then
            Info = "ID2 で照合のエラーがありました。正：" & Dec2Hex(UserID2 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(1) And UserIDmask, 2)
            UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabConfig
            Application.DoEvents()
            Return False
        End If

        If (UserID3 And UserIDmask) <> (UserID(2) And UserIDmask) Then
            Info = "ID3 で照合のエラーがありました。正：" & Dec2Hex(UserID3 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(2) And UserIDmask, 2)
            UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabConfig
            Application.DoEvents()
            Return False
        End If

        If (UserID4 And UserIDmask) <> (UserID(3) And UserIDmask) Then
            Info = "ID4 で照合のエラーがありました。正：" & Dec2Hex(UserID4 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(3) And UserIDmask, 2)
            UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabConfig
            Application.DoEvents()
            Return False
        End If

        If (UserID5 And UserIDmask) <> (UserID(4) And UserIDmask) Then
            Info = "ID5 で照合のエラーがありました。正：" & Dec2Hex(UserID5 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(4) And UserIDmask, 2)
            UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabConfig
            Application.DoEvents()
            Return False
        End If

        If (UserID6 And UserIDmask) <> (UserID(5) And UserIDmask) Then
            Info = "ID6 で照合のエラーがありました。正：" & Dec2Hex(UserID6 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(5) And UserIDmask, 2)
            UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabConfig
            Application.DoEvents()
            Return False
        End If

        If (UserID7 And UserIDmask) <> (UserID(6) And UserIDmask) Then
            Info = "ID7 で照合のエラーがありました。正：" & Dec2Hex(UserID7 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(6) And UserIDmask, 2)
            UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabConfig
            Application.DoEvents()
            Return False
        End If

        If (UserID8 And UserIDmask) <> (UserID(7) And UserIDmask) Then
            Info = "ID8 で照合のエラーがありました。正：" & Dec2Hex(UserID8 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(7) And UserIDmask, 2)
            UpdateInfo() : UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabDeviceInfo
            Main.TabControl.SelectedTab = Main.TabUserID
            Application.DoEvents()
            Return False
        End If

        Info = "ユーザーID ロケーションの照合完了、書き込みエラーはありません。" : UpdateInfo() : UpdateMsg("OK")
        Return True

    End Function


    ''' <summary>
    ''' Erases the device by the method named in Device.EraseAlgo. Each case opens a session, sets
    ''' the table pointer to fixed addresses and sends one or more erase commands, each followed by
    ''' a wait. The two 18FX cases also write fixed configuration values and the user IDs
    ''' afterwards. An EraseAlgo that matches no case sends nothing, yet the completion message is
    ''' still shown.
    ''' </summary>
    Public Sub バルク消去１６()
        '一括消去(PIC16F87x)
        Dim C, D As Byte
        Info = "デバイスを消去しています。" : UpdateInfo() : UpdateMsg("I") : Application.DoEvents()
        Dim TeraVDD As Byte
        Dim TeraVDDus As Integer = 0
        ' Long erase times are split. The part up to 20000 is passed as TeraVDD in units of 100,
        ' capped at 200, and the rest is waited on the host with Timing.us. With Device.Tera and
        ' Tera both 25000, TeraVDD is 200 and TeraVDDus is 5000; with both 5000, they are 50 and
        ' 0.
        If Device.Tera > 20000 Then
            TeraVDD = 200
            TeraVDDus = Tera - 20000
        Else
            TeraVDD = Tera / 100
        End If
        Select Case Device.EraseAlgo
            ' Sends one erase command with bytes 0 and &H80 at table address 3932164, then an idle
            ' instruction and the erase wait. ProgTypeA_1 waits with TeraVDD plus TeraVDDus, while
            ' the other writers pass Tera directly.
            Case "Write80h" ' ADPC2用 (2002/02/17)
                If スタート() = False Then Exit Sub
                Set_Table_Pointer(3932164, True)
                If ProgType = WriterB.ProgTypeA_1 Then
                    If SendData16(&HC, 0, &H80, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub 'NOP 2
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                Else
                    Send_Instruction(&HC, 0, &H80, 0, 0)
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                End If
                エンド()

            ' Two-step erase: bytes C,C at address 3932165, then D,D at 3932164 followed by the
            ' wait. Each case name spells C and D in hex; for example, "Write0F87h" gives C = &H0F
            ' and D = &H87.
            Case "Write0180h", "Write018Ah", "Write0F87h", "Write0F8Fh", "Write8080h", "WriteFF87h"
                'ADPC4使用
                Select Case Device.EraseAlgo
                    Case "Write0180h"
                        C = 1 : D = &H80
                    Case "Write018Ah"
                        C = 1 : D = &H8A
                    Case "Write0F87h"
                        C = 15 : D = &H87
                    Case "Write0F8Fh"
                        C = 15 : D = &H8F
                    Case "Write8080h"
                        C = &H80 : D = &H80
                    Case "WriteFF87h"
                        C = &HFF : D = &H87
                End Select
                If スタート() = False Then Exit Sub
                Set_Table_Pointer(3932165, True)
                If ProgType = WriterB.ProgTypeA_1 Then
                    If SendData16(&HC, C, C, 0, 0) = False Then Exit Sub 'row erase
                Else
                    Send_Instruction(&HC, C, C, 0, 0)
                End If
                Set_Table_Pointer(3932164, True)
                If ProgType = WriterB.ProgTypeA_1 Then
                    If SendData16(&HC, D, D, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub 'NOP 2
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                Else
                    Send_Instruction(&HC, D, D, 0, 0)
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                End If
                エンド()

            ' Uses the same two-step shape with &H3F and &H8F. A second pass with 0 and &H84
            ' follows only when DataMem is above 0 and ED is set.
            Case "Write3F8Fh"
                'ADPC4使用
                If スタート() = False Then Exit Sub
                Set_Table_Pointer(3932165, True)
                If ProgType = WriterB.ProgTypeA_1 Then
                    If SendData16(&HC, &H3F, &H3F, 0, 0) = False Then Exit Sub 'row erase
                Else
                    Send_Instruction(&HC, &H3F, &H3F, 0, 0)
                End If
                Set_Table_Pointer(3932164, True)
                If ProgType = WriterB.ProgTypeA_1 Then
                    If SendData16(&HC, &H8F, &H8F, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub 'NOP 2
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                Else
                    Send_Instruction(&HC, &H8F, &H8F, 0, 0)
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                End If
                エンド()

                If DataMem > 0 Then
                    If ED Then
                        If スタート() = False Then Exit Sub
                        Set_Table_Pointer(3932165, True)
                        If ProgType = WriterB.ProgTypeA_1 Then
                            If SendData16(&HC, 0, 0, 0, 0) = False Then Exit Sub 'row erase
                        Else
                            Send_Instruction(&HC, 0, 0, 0, 0)
                        End If
                        Set_Table_Pointer(3932164, True)
                        If ProgType = WriterB.ProgTypeA_1 Then
                            If SendData16(&HC, &H84, &H84, 0, 0) = False Then Exit Sub
                            If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub 'NOP 2
                            If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                            Timing.us(TeraVDDus)
                        Else
                            Send_Instruction(&HC, &H84, &H84, 0, 0)
                            Send_Instruction(0, 0, 0, 0, 0)
                            Send_Instruction(0, 0, 0, Tera, 0)
                        End If
                    End If
                End If

            ' Cfg is preloaded with fixed values because this case ends with コンフィグメモリ書き込み１６(True),
            ' which writes Cfg as it stands instead of rebuilding it from CfgL/CfgH.
            Case "18FX439" '2003.1.25
                'Vpp の切り替えをハードウエアで行う事は考えていない。
                Cfg(0) = &H0    ' Static values for Config Word for 18FX439
                Cfg(1) = &H27
                Cfg(2) = &HF
                Cfg(3) = &HF
                Cfg(4) = &H0
                Cfg(5) = &H1
                Cfg(6) = &H85
                Cfg(7) = &H0
                Cfg(8) = &H7
                Cfg(9) = &HC0
                Cfg(10) = &H7
                Cfg(11) = &HE0
                Cfg(12) = &H7
                Cfg(13) = &H40 'Config END

                If スタート() = False Then Exit Sub
                ' Sends four erase commands with second bytes &H81, &H82, &H83 and &H88, each
                ' followed by an idle instruction and the wait.
                Set_Table_Pointer(3932164, True)
                If ProgType = WriterB.ProgTypeA_1 Then
                    If SendData16(&HC, 0, &H81, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                    If SendData16(&HC, 0, &H82, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                    If SendData16(&HC, 0, &H83, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                    If SendData16(&HC, 0, &H88, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)

                    ' Even and Odd memory high byte column from 0x2000

                    Set_Table_Pointer(3932166, True)

                    If SendData16(0, &H8E, &HA6, 0, 0) = False Then Exit Sub
                    If SendData16(0, &H9C, &HA6, 0, 0) = False Then Exit Sub

                    ' Covers 64 rows from &H2000, &H40 bytes apart (&H2000 to &H2FC0); each row
                    ' gets the &H55/&HAA sequence and the TeraVDD wait.
                    For ii As Integer = 0 To &H3F

                        Set_Table_Pointer(&H2000 + (&H40 * ii), True)

                        If SendData16(0, &H84, &HA6, 0, 0) = False Then Exit Sub
                        If SendData16(0, &H88, &HA6, 0, 0) = False Then Exit Sub

                        If SendData16(0, &HE, &H55, 0, 0) = False Then Exit Sub
                        If SendData16(0, &H6E, &HA7, 0, 0) = False Then Exit Sub
                        If SendData16(0, &HE, &HAA, 0, 0) = False Then Exit Sub
                        If SendData16(0, &H6E, &HA7, 0, 0) = False Then Exit Sub
                        If SendData16(0, &H82, &HA6, 0, 0) = False Then Exit Sub
                        If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub

                        If SendData16(0, &H94, &HA6, 0, 0) = False Then Exit Sub

                    Next

                Else
                    ' Other writer types get the same command order, with Tera passed to
                    ' Send_Instruction as the wait.
                    Send_Instruction(&HC, 0, &H81, 0, 0) 'Auchip Erase
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                    Send_Instruction(&HC, 0, &H82, 0, 0) 'Auchip Erase
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                    Send_Instruction(&HC, 0, &H83, 0, 0) 'Auchip Erase
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                    Send_Instruction(&HC, 0, &H88, 0, 0) 'Auchip Erase
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)

                    ' Even and Odd memory high byte column from 0x2000

                    Set_Table_Pointer(3932166, True)

                    Send_Instruction(0, &H8E, &HA6, 0, 0) 'EEPGD set to access program memory
                    Send_Instruction(0, &H9C, &HA6, 0, 0) 'WREN set to allow write

                    For ii As Integer = 0 To &H3F

                        Set_Table_Pointer(&H2000 + (&H40 * ii), True)

                        Send_Instruction(0, &H84, &HA6, 0, 0) ' R/W EECON1<1> set to allow write
                        Send_Instruction(0, &H88, &HA6, 0, 0) ' R/W EECON1<3> set to allow writes

                        Send_Instruction(0, &HE, &H55, 0, 8)
                        Send_Instruction(0, &H6E, &HA7, 0, 9)
                        Send_Instruction(0, &HE, &HAA, 0, 10)
                        Send_Instruction(0, &H6E, &HA7, 0, 11)

                        Send_Instruction(0, &H82, &HA6, 0, 0) ' R/W EECON1<1> set to allow write
                        Send_Instruction(0, 0, 0, Tera, 0) ' R/W EECON1<3> set to allow writes

                        Send_Instruction(0, &H94, &HA6, 0, 0)

                    Next

                End If

                エンド()

                コンフィグメモリ書き込み１６(True)
                ユーザーID書き込み１６(True)


            ' Uses the same fixed configuration values as 18FX439, with six erase commands (&H81,
            ' &H82, &H83, &H88, &H89, &H8A) and no row loop. It then writes Cfg and the user IDs
            ' through the same two calls.
            Case "18FX539"
                'Vpp の切り替えをハードウエアで行う事は考えていない。
                Cfg(0) = &H0    ' Static values for Config Word for 18FX539
                Cfg(1) = &H27
                Cfg(2) = &HF
                Cfg(3) = &HF
                Cfg(4) = &H0
                Cfg(5) = &H1
                Cfg(6) = &H85
                Cfg(7) = &H0
                Cfg(8) = &H7
                Cfg(9) = &HC0
                Cfg(10) = &H7
                Cfg(11) = &HE0
                Cfg(12) = &H7
                Cfg(13) = &H40 'Config END

                If スタート() = False Then Exit Sub
                Set_Table_Pointer(3932164, True)

                If ProgType = WriterB.ProgTypeA_1 Then

                    If SendData16(&HC, 0, &H81, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                    If SendData16(&HC, 0, &H82, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                    If SendData16(&HC, 0, &H83, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                    If SendData16(&HC, 0, &H88, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                    If SendData16(&HC, 0, &H89, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                    If SendData16(&HC, 0, &H8A, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 0, 0) = False Then Exit Sub
                    If SendData16(0, 0, 0, 1, TeraVDD) = False Then Exit Sub
                    Timing.us(TeraVDDus)
                Else
                    Send_Instruction(&HC, 0, &H81, 0, 0) 'Auchip Erase
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                    Send_Instruction(&HC, 0, &H82, 0, 0) 'Auchip Erase
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                    Send_Instruction(&HC, 0, &H83, 0, 0) 'Auchip Erase
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                    Send_Instruction(&HC, 0, &H88, 0, 0) 'Auchip Erase
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                    Send_Instruction(&HC, 0, &H89, 0, 0) 'Auchip Erase
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                    Send_Instruction(&HC, 0, &H8A, 0, 0) 'Auchip Erase
                    Send_Instruction(0, 0, 0, 0, 0)
                    Send_Instruction(0, 0, 0, Tera, 0)
                End If

                エンド()

                コンフィグメモリ書き込み１６(True)
                ユーザーID書き込み１６(True)


        End Select

        Info = "デバイスを消去しました。" : UpdateInfo() : UpdateMsg("OK")

    End Sub


    ''' <summary>
    ''' Checks that the device reads as blank. Program and data memory bytes must all be &amp;HFF,
    ''' and each user ID low byte must be &amp;HFF. Each configuration byte must equal DefL/DefH
    ''' under MaskL/MaskH. The check stops at the first area that fails, with a message. Only when
    ''' everything passes does it copy the read configuration into CfgL/CfgH and report the device
    ''' as probably blank.
    ''' </summary>
    Public Sub ブランクチェック１６()

        Info = "ブランクチェックしています。" : UpdateInfo() : UpdateMsg("I")

        Info = DevName & "から読み取っています。" : UpdateInfo() : UpdateMsg("I")
        Application.DoEvents()

        ' With CheckDeviceID set, a failed ID read aborts before any memory is read. Without it,
        ' the check runs on whatever device answers.
        If CheckDeviceID Then 'デバイスＩＤのチェックをする
            If Not デバイスＩＤ読み取り１６() Then
                Info = "デバイスの読み取りを中止しました！" : UpdateMsg("N") : UpdateInfo() : Exit Sub
            End If
        End If

        プログラムメモリ読み取り１６()

        ' Any byte other than &HFF ends the check. The loop runs 0 To CodeMem, so CodeMem is the
        ' last byte index.
        For i = 0 To CodeMem
            If CodeInDevice(i) <> &HFF Then
                Info = "プログラムメモリはブランクではありません。" : UpdateInfo() : UpdateMsg("C") : Exit Sub
            End If
        Next

        ' Data memory is read and tested only when DataMem is nonzero.
        If DataMem <> 0 Then
            データメモリ読み取り１６()
            For i = 0 To DataMem
                If EEDataInDevice(i) <> &HFF Then
                    Info = "データEEPROMはブランクではありません！" : UpdateInfo() : UpdateMsg("C") : Exit Sub
                End If
            Next
        End If

        ユーザーID読み取り１６()

        ' Only the low byte is tested; the message shows the full value found.
        If (UserID1 And &HFF) <> &HFF Then
            Info = "IDロケーション1はブランク時の状態ではありません（" & Dec2Hex(UserID1, 2) & "hが書き込まれています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If

        If (UserID2 And &HFF) <> &HFF Then
            Info = "IDロケーション2はブランク時の状態ではありません（" & Dec2Hex(UserID2, 2) & "hが書き込まれています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If

        If (UserID3 And &HFF) <> &HFF Then
            Info = "IDロケーション3はブランク時の状態ではありません（" & Dec2Hex(UserID3, 2) & "hが書き込まれています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If

        If (UserID4 And &HFF) <> &HFF Then
            Info = "IDロケーション4はブランク時の状態ではありません（" & Dec2Hex(UserID4, 2) & "hが書き込まれています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If

        If (UserID5 And &HFF) <> &HFF Then
            Info = "IDロケーション5はブランク時の状態ではありません（" & Dec2Hex(UserID5, 2) & "hが書き込まれています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If

        If (UserID6 And &HFF) <> &HFF Then
            Info = "IDロケーション6はブランク時の状態ではありません（" & Dec2Hex(UserID6, 2) & "hが書き込まれています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If

        If (UserID7 And &HFF) <> &HFF Then
            Info = "IDロケーション7はブランク時の状態ではありません（" & Dec2Hex(UserID7, 2) & "hが書き込まれています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If

        If (UserID8 And &HFF) <> &HFF Then
            Info = "IDロケーション8はブランク時の状態ではありません（" & Dec2Hex(UserID8, 2) & "hが書き込まれています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If

        コンフィグメモリ読み取り１６()

        ' Each masked byte must equal its masked default: Cfg(2n) against DefL(n) under MaskL(n),
        ' and Cfg(2n+1) against DefH(n) under MaskH(n).
        If (Cfg(0) And MaskL(0)) <> (MaskL(0) And DefL(0)) Then
            Info = "CONFIG1Lはブランク時の状態ではありません（" & Dec2Hex(Cfg(0), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(1) And MaskH(0)) <> (MaskH(0) And DefH(0)) Then
            Info = "CONFIG1Hはブランク時の状態ではありません（" & Dec2Hex(Cfg(1), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(2) And MaskL(1)) <> (MaskL(1) And DefL(1)) Then
            Info = "CONFIG2Lはブランク時の状態ではありません（" & Dec2Hex(Cfg(2), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(3) And MaskH(1)) <> (MaskH(1) And DefH(1)) Then
            Info = "CONFIG2Hはブランク時の状態ではありません（" & Dec2Hex(Cfg(3), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(4) And MaskL(2)) <> (MaskL(2) And DefL(2)) Then
            Info = "CONFIG3Lはブランク時の状態ではありません（" & Dec2Hex(Cfg(4), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(5) And MaskH(2)) <> (MaskH(2) And DefH(2)) Then
            Info = "CONFIG3Hはブランク時の状態ではありません（" & Dec2Hex(Cfg(5), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(6) And MaskL(3)) <> (MaskL(3) And DefL(3)) Then
            Info = "CONFIG4Lはブランク時の状態ではありません（" & Dec2Hex(Cfg(6), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(7) And MaskH(3)) <> (MaskH(3) And DefH(3)) Then
            Info = "CONFIG4Hはブランク時の状態ではありません（" & Dec2Hex(Cfg(7), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(8) And MaskL(4)) <> (MaskL(4) And DefL(4)) Then
            Info = "CONFIG5Lはブランク時の状態ではありません（" & Dec2Hex(Cfg(8), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(9) And MaskH(4)) <> (MaskH(4) And DefH(4)) Then
            Info = "CONFIG5Hはブランク時の状態ではありません（" & Dec2Hex(Cfg(9), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(10) And MaskL(5)) <> (MaskL(5) And DefL(5)) Then
            Info = "CONFIG6Lはブランク時の状態ではありません（" & Dec2Hex(Cfg(10), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(11) And MaskH(5)) <> (MaskH(5) And DefH(5)) Then
            Info = "CONFIG6Hはブランク時の状態ではありません（" & Dec2Hex(Cfg(11), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(12) And MaskL(6)) <> (MaskL(6) And DefL(6)) Then
            Info = "CONFIG7Lはブランク時の状態ではありません（" & Dec2Hex(Cfg(12), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If
        If (Cfg(13) And MaskH(6)) <> (MaskH(6) And DefH(6)) Then
            Info = "CONFIG7Hはブランク時の状態ではありません（" & Dec2Hex(Cfg(13), 2) & "hに設定されています）。"
            UpdateInfo() : UpdateMsg("N")
            Exit Sub
        End If

        ' After this copy, CfgL/CfgH hold the values just read, which a later
        ' コンフィグメモリ書き込み１６(False) would write back.
        CfgL(0) = Cfg(0) : CfgH(0) = Cfg(1)
        CfgL(1) = Cfg(2) : CfgH(1) = Cfg(3)
        CfgL(2) = Cfg(4) : CfgH(2) = Cfg(5)
        CfgL(3) = Cfg(6) : CfgH(3) = Cfg(7)
        CfgL(4) = Cfg(8) : CfgH(4) = Cfg(9)
        CfgL(5) = Cfg(10) : CfgH(5) = Cfg(11)
        CfgL(6) = Cfg(12) : CfgH(6) = Cfg(13)

        Info = "デバイスはおそらくブランクです。" : UpdateInfo() : UpdateMsg("E")

    End Sub

End Module
End Namespace
