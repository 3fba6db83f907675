' Reads, writes, erases, verifies and blank-checks a serial I2C EEPROM by driving the bus one
' clock pulse at a time through Data_High, Data_Low, Clock_High and Clock_Low, and by sampling
' Data_Input. Each top-level function picks a path from Device.EE_PageSize (page or single-byte
' mode) and from CheckBoxSelectedBlock (every block, or only Device.Block_Num). It then calls the
' bus routines, which frame each transfer with ControlByte: start, the 1010 prefix, three select
' bits, the R/W bit and an acknowledge check. Reads fill the shared EEDataInDevice array. Writes
' take their data from EEData, copied a page at a time into Device.I2C_WriteBuff. 照合Ｉ２Ｃ and
' ブランクチェックＩ２Ｃ first call 読み取るＩ２Ｃ and then compare that array.
Option Strict Off
Option Explicit On
Namespace PICProg4U
Module CommandEEPROM
#Region "  I2C - EEPROM のコマンド類 "

    ''' <summary>
    ''' Fills EEDataInDevice from the chip and returns True, or returns False when Writer.スタート fails
    ''' or a bus step gets no acknowledge. In page mode it reads whole blocks with
    ''' I2C_SequentialRead, covering every block or only Device.Block_Num as CheckBoxSelectedBlock
    ''' decides. Otherwise it fetches every byte singly with I2C_CurrentRead. The verify and
    ''' blank-check functions rely on the array it leaves behind.
    ''' </summary>
    Public Function 読み取るＩ２Ｃ() As Boolean
        Dim AddressH, AddressL As Byte
        Dim i As Integer

        ' EE_PageSize above 0 selects the block-based paths; 0 or less falls through to the
        ' byte-at-a-time path at the end.
        If Device.EE_PageSize > 0 Then
            '-----------------------------------------------------
            '   シリアルEEPROMのページアクセス（高速モード）
            '-----------------------------------------------------
            Call Main.GetSlaveAddress()

            ' Last address of the whole memory, split into two bytes. For EE_MemSize = 2048 this
            ' is 2047, giving AddressH = 7 and AddressL = &HFF. The shift binds tighter than And,
            ' so the value is shifted first and then masked.
            AddressH = CByte((Device.EE_MemSize - 1) >> 8 And &HFF)
            AddressL = CByte((Device.EE_MemSize - 1) And &HFF)

            If Main.CheckBoxSelectedBlock.CheckState = CheckState.Unchecked Then
                '-----------------------------------------------------
                '   ブロック選択していない場合
                '-----------------------------------------------------
                If Device.Block_Bits > 0 Then
                    ' The text counts Block_Bits + 1 blocks, so Block_Bits = 3 reports 4. It is
                    ' only a message and does not steer the reads.
                    Info = "このデバイスには " & _
                            (Device.Block_Bits + 1).ToString() & _
                            " つのメモリブロックが存在します。"
                    Call UpdateInfo()
                    Call UpdateMsg("I")
                End If

                ' A failed Writer.スタート returns False at once, with no message and without calling
                ' エンド.
                If Not Writer.スタート() Then Return False
                '---------------------------------------------------------------
                '   Slave Address に書き込むようにポインタを移動する
                '---------------------------------------------------------------
                If Not ControlByte(Device.Block_Num, "W") Then
                    ' The write control byte here carries Device.Block_Num as its select bits. If
                    ' the device does not acknowledge it, the session is closed with エンド and the
                    ' read fails.
                    Info = "デバイスから応答がありません！"
                    Call UpdateInfo()
                    Call UpdateMsg("C")
                    Call エンド()
                    Return False
                End If

                '------------------------------------------------
                '   全ブロックについて
                '------------------------------------------------
                Call I2C_RandomRead(0, AddressH, AddressL, True)
                ' The random read just above, at EE_MemSize - 1, only positions the device's
                ' address pointer. Its byte lands in Device.EEPROM_Data and is not stored, and
                ' I2C_SequentialRead sends no address of its own. The loop bound is Block_Bits
                ' shifted right by Block_Mask, so Block_Bits = 3 with Block_Mask = 0 runs i from 0
                ' to 3.
                For i = 0 To CInt(Device.Block_Bits >> (Device.Block_Mask And &H7))
                    ' Each block's select value is i shifted left by Block_Mask.
                    ' I2C_SequentialRead shifts it back to find the block's offset in
                    ' EEDataInDevice, so with Block_Mask = 1, block 2 is sent as 4 and stored from
                    ' 2 * EE_BlockSize.
                    If Not I2C_SequentialRead(CByte(i << Device.Block_Mask)) Then
                        Call エンド()
                        Info = "デバイスから応答がありません！"
                        Call UpdateInfo()
                        Call UpdateMsg("C")
                        Return False
                    End If
                Next i
                Call エンド()
                Return True

            Else
                '-----------------------------------------------------
                '   ブロック選択する場合：あるブロックのみ読む
                '-----------------------------------------------------
                Dim SelectBits As Byte

                ' Select bits for the one chosen block: Block_Num shifted left by the low three
                ' bits of Block_Mask. Block 3 with Block_Mask = 1 gives 6.
                SelectBits = CByte(Device.Block_Num << (Device.Block_Mask And &H7))

                If Device.Block_Bits > 0 Then
                    Info = "このデバイスには " & _
                            (Device.Block_Bits + 1).ToString() & _
                            " つのメモリブロックが存在します。"
                    Call UpdateInfo()
                    Call UpdateMsg("I")
                End If

                '----------------------------------------------------
                '   フォーマットを消去しておく
                '----------------------------------------------------
                For i = 0 To Device.EE_MemSize - 1
                    ' In selected-block mode, EEDataInDevice is reset to &HFF over the whole memory,
                    ' not just over the selected block.
                    EEDataInDevice(i) = &HFF
                Next


                If Not Writer.スタート() Then Return False
                '----------------------------------------------------------
                '   スレーブアドレスに書き込むようにポインタを移動する
                '----------------------------------------------------------
                If Not ControlByte(SelectBits, "W") Then
                    Info = "デバイスから応答がありません！"
                    Call UpdateInfo()
                    Call UpdateMsg("C")
                    Call エンド()
                    Return False
                End If


                '------------------------------------------------
                '   最初のブロックからアドレスをロードする
                '------------------------------------------------
                If Device.Block_Num = 0 Then
                    ' Block 0 has no block below it, so this random read uses Block_Bits itself as
                    ' the select value. It keeps the whole-memory last address computed at the
                    ' top. For any other block, the last address of the block below is used
                    ' instead.
                    Call I2C_RandomRead(CByte(Device.Block_Bits), _
                             AddressH, AddressL, True)
                Else
                    '   ブロック num-1 のデータ
                    AddressH = CByte((Device.EE_BlockSize - 1) >> 8 And &HFF)
                    ' Last address inside one block; EE_BlockSize = 256 gives AddressH = 0 and
                    ' AddressL = &HFF. These values also replace the whole-memory ones for the
                    ' random read that follows.
                    AddressL = CByte((Device.EE_BlockSize - 1) And &HFF)
                    ' Here Block_Num - 1 is shifted by the full Block_Mask, without the And &H7
                    ' that the SelectBits calculation applies.
                    Call I2C_RandomRead(CByte(Device.Block_Num - 1 _
                                << Device.Block_Mask), _
                             AddressH, AddressL, True)
                End If

                '-------------------------------------------------
                '   ブロックNumの一番最後の番地を連続指定
                '-------------------------------------------------
                Call I2C_RandomRead(SelectBits, AddressH, AddressL, True)
                ' The previous random read used the selected block's own select bits. For
                ' Block_Num = 0 its address is still EE_MemSize - 1; for other blocks it is
                ' EE_BlockSize - 1. The session is then closed, and a fresh Writer.スタート opens the
                ' block read.
                Call エンド()

                '------------------------------------------------
                '   ブロックNumのデータを呼び込む
                '------------------------------------------------
                If Not Writer.スタート() Then Return False
                ' Only this block's slice of EEDataInDevice, starting at Block_Num * EE_BlockSize,
                ' is refreshed. All other positions keep the &HFF set above.
                If Not I2C_SequentialRead(CByte(Device.Block_Num << _
                                        (Device.Block_Mask And &H7))) Then
                    Call エンド()
                    Info = "デバイスから応答がありません！"
                    Call UpdateInfo()
                    Call UpdateMsg("C")
                    Return False
                End If
                Call エンド()

                Return True
            End If

        Else
            '-----------------------------------
            '   通常のシリアルEEPROMのアクセス
            '-----------------------------------
            If Not Writer.スタート() Then Return False

            ' In byte mode the high address byte is always 0 and only the low byte of EE_MemSize
            ' is kept. EE_MemSize = 256 therefore gives AddressL = 0.
            AddressH = 0
            AddressL = CByte(Device.EE_MemSize And &HFF)

            ' AddressL - 1 is computed as an Integer and masked. EE_MemSize = 128 gives 127, and
            ' EE_MemSize = 256 gives -1 And &HFF = &HFF. ControlByte sends only the three low bits
            ' of the select value 7, so all three select bits go out as 1.
            If Not I2C_RandomRead(7, AddressH, _
                        CByte((AddressL - 1) And &HFF), True) Then
                Call エンド()
                Info = "デバイスから応答がありません！"
                Call UpdateInfo()
                Call UpdateMsg("C")
                Call Main.ProgBarStop() : Return False
            End If

            ' Each I2C_CurrentRead opens its own start, read control byte, eight data clocks and
            ' stop. When the control byte is not acknowledged it returns 0, and that 0 is stored
            ' like real data, so this loop never reports a failure.
            For i = 0 To Device.EE_MemSize - 1
                '----------------------------------------------------------------
                '   カレントアドレスから１バイトずつ読み取る
                '----------------------------------------------------------------
                EEDataInDevice(i) = I2C_CurrentRead(7, 0)
            Next i

            Call エンド()

            Return True

        End If

    End Function

    ''' <summary>
    ''' Erases by writing &amp;HFF. In page mode with no block selected, it fills all of EEData and
    ''' hands off to 書き込むＩ２Ｃ. With a block selected, it pages &amp;HFF from Device.I2C_WriteBuff
    ''' into that block only, leaving EEData untouched. In byte mode it fills EEData and writes it
    ''' one byte at a time.
    ''' </summary>
    Public Function 消去するＩ２Ｃ() As Boolean
        Dim i As Integer
        Dim SelectBits As Byte

        '----------------------------------------------------
        '   フォーマットを消去しておく
        '----------------------------------------------------
        If Device.EE_PageSize > 0 Then
            '-----------------------------------------------------
            '   シリアルEEPROMのページ書き込み（高速モード）
            '-----------------------------------------------------
            Call Main.GetSlaveAddress()

            If Main.CheckBoxSelectedBlock.CheckState = CheckState.Unchecked Then
                '-----------------------------------------------------
                '   ブロックを選択していない場合
                '-----------------------------------------------------
                For i = 0 To Device.EE_MemSize - 1
                    EEData(i) = &HFF
                Next
                ' 書き込むＩ２Ｃ reads CheckBoxSelectedBlock again, finds it unchecked, and writes every
                ' block from the &HFF-filled EEData. Its False result is passed straight through.
                If Not 書き込むＩ２Ｃ() Then Return False

            Else
                '-----------------------------------------------------
                '   あるブロックを選択する場合
                '-----------------------------------------------------
                SelectBits = CByte(Device.Block_Num << (Device.Block_Mask And &H7))

                If Device.Block_Bits > 0 Then
                    Info = "このデバイスには " & _
                            (Device.Block_Bits + 1).ToString() & _
                            " つのメモリブロックが存在します。"
                    Call UpdateInfo()
                    Call UpdateMsg("I")
                End If


                ' Only the first EE_PageSize entries are filled. I2C_PageWrite, called with
                ' DataLen 0 while EE_PageSize > 0, sends exactly that many bytes from the buffer.
                For i = 0 To Device.EE_PageSize - 1
                    Device.I2C_WriteBuff(i) = &HFF
                Next

                Call Main.ProgBarSet(0, Device.EE_BlockSize - 1, 0, 2)

                '--------------------------------------------------------
                '   ページサイズ分ずつ書き込む
                '---------------------------------------------------------
                For i = 0 To Device.EE_BlockSize - 1 Step Device.EE_PageSize
                    ' Page start offsets step by EE_PageSize. With EE_BlockSize = 256 and
                    ' EE_PageSize = 16, pages are written at 0, 16, ... 240, sixteen in all. The
                    ' same &HFF buffer is reused for every page.
                    If Not I2C_PageWrite(SelectBits, CType(i, Integer), CType(0, Integer)) Then
                        Call エンド()
                        Info = "デバイスから応答がありません！"
                        Call UpdateInfo()
                        Call UpdateMsg("C")
                        Call Main.ProgBarStop() : Return False
                    End If
                    Call Main.ProgBarStart(i)
                Next i

                Call Main.ProgBarStop()
            End If

        Else
            '-----------------------------------
            '   シリアルEEPROMのアクセス（低速モード）
            '-----------------------------------
            For i = 0 To Device.EE_MemSize - 1
                ' EEData is overwritten before writing, so after an erase the edit buffer holds
                ' the same blank pattern as the chip.
                EEData(i) = &HFF
            Next

            If Not スタート() Then Return False

            Call Main.ProgBarSet(0, Device.EE_MemSize - 1, 0, 2)

            '--------------------------------------------------------
            '   １バイトずつ書き込む
            '---------------------------------------------------------
            For i = 0 To Device.EE_MemSize - 1
                ' Select value 0 is passed, together with only the low address byte, i And &HFF.
                ' I2C_ByteWrite adds a high address byte only when EE_MemSize is at least 4096.
                If Not I2C_ByteWrite(0, i And &HFF, EEData(i)) Then
                    Call エンド()
                    Info = "デバイスから応答がありません！"
                    Call UpdateInfo()
                    Call UpdateMsg("C")
                    Call Main.ProgBarStop() : Return False
                End If
                Call Main.ProgBarStart(i)
            Next i

            Call Main.ProgBarStop()
            Call エンド()

        End If

        Return True
    End Function

    ''' <summary>
    ''' Writes EEData to the chip and ends with UpdateMsg("OK") on success. In page mode, each page
    ''' is copied into Device.I2C_WriteBuff and sent with I2C_PageWrite at an address inside its
    ''' block, for every block in turn or only for Device.Block_Num. Without pages, each byte goes
    ''' through I2C_ByteWrite. Any unacknowledged step closes the session with エンド, stops the
    ''' progress bar and returns False.
    ''' </summary>
    Public Function 書き込むＩ２Ｃ() As Boolean
        Dim i, j, num As Integer
        Dim SelectBits As Byte

        If Main.CheckBoxSelectedBlock.CheckState <> CheckState.Unchecked Then
        End If

        If Device.EE_PageSize > 0 Then
            '----------------------------------------------------------------
            '   シリアルEEPROMのページ書き込み（高速モード）
            '----------------------------------------------------------------
            Info = Device.DevName & "に書き込んでいます(ページ書き込み使用)。"
            Call UpdateInfo() : Call UpdateMsg("I")

            Call Main.GetSlaveAddress()

            If Main.CheckBoxSelectedBlock.CheckState = CheckState.Unchecked Then
                '-----------------------------------------------------
                '   ブロック選択していない場合
                '-----------------------------------------------------
                If Not Writer.スタート() Then Return False

                '------------------------------------------------------
                '   書き込み関数がブロック選択ビットを自動発生するので、
                '   全ブロックが選択される。
                '------------------------------------------------------
                For j = 0 To _
                  CInt(Device.Block_Bits >> (Device.Block_Mask And &H7))

                    ' The progress bar is reset for each block because i, the offset inside the
                    ' block, restarts at 0 in every block.
                    Call Main.ProgBarSet(0, Device.EE_BlockSize - 1, 0, 2)

                    '----------------------------------------------------------------------------
                    '   Address はブロック内のアドレス。EEData の位置には
                    '   ブロック＊ブロックサイズを加える
                    '-----------------------------------------------------------------------------
                    For i = 0 To Device.EE_BlockSize - 1 Step Device.EE_PageSize

                        For num = 0 To Device.EE_PageSize - 1
                            ' The source index is block base plus page offset plus byte. With j =
                            ' 1, EE_BlockSize = 256, i = 32 and num = 5, this reads EEData(293).
                            ' EEData must therefore hold (Block_Bits >> Block_Mask) + 1 blocks of
                            ' EE_BlockSize bytes each.
                            Device.I2C_WriteBuff(num) = EEData((j * Device.EE_BlockSize) + (i + num))
                        Next num

                        ' The select value uses the same encoding as the reader: j shifted left by
                        ' Block_Mask. The address i is the offset inside the block, not the flat
                        ' EEData index.
                        If Not I2C_PageWrite(CByte(j << Device.Block_Mask), i, 0) Then
                            Call エンド()
                            Info = "デバイスから応答がありません！"
                            Call UpdateInfo()
                            Call UpdateMsg("C")
                            Call Main.ProgBarStop() : Return False
                        End If
                        Call Main.ProgBarStart(i)

                    Next i

                    Call Main.ProgBarStop()
                Next
                ' エンド runs once, after all blocks; each I2C_PageWrite already ends with its own
                ' stop bit.
                Call エンド()

            Else
                '-----------------------------------------------------
                '   あるブロックを指定する場合
                '------------------------------------------------------
                SelectBits = CByte(Device.Block_Num << (Device.Block_Mask And &H7))

                If Device.Block_Bits > 0 Then
                    Info = "このデバイスには " & _
                            (Device.Block_Bits + 1).ToString() & _
                            " つのメモリブロックが存在します。"
                    Call UpdateInfo()
                    Call UpdateMsg("I")
                End If

                Call Main.ProgBarSet(0, Device.EE_BlockSize - 1, 0, 2)

                '----------------------------------------------------------------------------
                '   Address はブロック内のアドレス。EEData の位置には
                '   ブロック＊ブロックサイズを加える
                '-----------------------------------------------------------------------------
                For i = 0 To Device.EE_BlockSize - 1 Step Device.EE_PageSize

                    For num = 0 To Device.EE_PageSize - 1
                        ' Only the selected block's slice of EEData, starting at Block_Num *
                        ' EE_BlockSize, is sent. Other blocks on the chip are left as they are.
                        Device.I2C_WriteBuff(num) = EEData((Device.Block_Num * Device.EE_BlockSize) + (i + num))
                    Next num

                    If Not I2C_PageWrite(SelectBits, i, 0) Then
                        Call エンド()
                        Info = "デバイスから応答がありません！"
                        Call UpdateInfo()
                        Call UpdateMsg("C")
                        Call Main.ProgBarStop() : Return False
                    End If
                    Call Main.ProgBarStart(i)

                Next i

                Call Main.ProgBarStop()

            End If

        Else
            '----------------------------------------------------------------
            '   通常のシリアルEEPROMの書き込み
            '----------------------------------------------------------------
            Info = Device.DevName & "に書き込んでいます(バイト書き込み使用)。"
            Call UpdateInfo() : Call UpdateMsg("I")

            If Not Writer.スタート() Then Return False

            Call Main.ProgBarSet(0, Device.EE_BlockSize - 1, 0, 2)

            '--------------------------------------------------------
            '   １バイトずつ書き込む
            '---------------------------------------------------------
            For i = 0 To Device.EE_MemSize - 1
                ' Select value 7 becomes 7 + Device.Slave_Addr inside I2C_ByteWrite, and only the
                ' three low bits of that sum reach the bus. With Slave_Addr = 0 these are 111.
                If Not I2C_ByteWrite(7, i And &HFF, EEData(i)) Then
                    Call エンド()
                    Info = "デバイスから応答がありません！"
                    Call UpdateInfo()
                    Call UpdateMsg("C")
                    Call Main.ProgBarStop() : Return False
                End If
                Call Main.ProgBarStart(i)
            Next i

            Call Main.ProgBarStop()
            Call エンド()

        End If

        Info = Device.DevName & "に書き込みました。"
        Call UpdateInfo()
        Call UpdateMsg("OK")
        Return True
    End Function

    ''' <summary>
    ''' Verifies by reading the whole chip through 読み取るＩ２Ｃ and comparing EEDataInDevice with EEData
    ''' byte by byte. Every mismatch is counted and, when Main.ビジュアル表示する is set, every cell is
    ''' coloured. On any mismatch the data tab is brought forward and False is returned.
    ''' </summary>
    Public Function 照合Ｉ２Ｃ() As Boolean
        Dim ErrCount As Integer = 0
        Dim i As Integer
        ' Grid position of the first mismatch; after the loop this cell is selected and then
        ' deselected.
        Dim FirstColumn, FirstRow As Integer

        Info = Device.DevName & " を照合しています。"
        Call UpdateInfo() : Call UpdateMsg("I")
        '-----------------------------------
        '   プログラムメモリを読み取る
        '-----------------------------------
        If Not 読み取るＩ２Ｃ() Then
            Info = Device.DevName & " の読み取りに失敗しました。"
            Call UpdateInfo() : Call UpdateMsg("I")
            Return False
        End If

        Call Main.ProgBarSet(0, Device.EE_MemSize - 1, 0, 5)

        For i = 0 To Device.EE_MemSize - 1
            '---------------------
            '   1 バイト検証
            '---------------------
            If (EEDataInDevice(i) And &HFF) <> (EEData(i) And &HFF) Then
                '--------------------------------------
                '   メモリを読んで、テーブルと比較
                '--------------------------------------
                ErrCount += 1
                If ErrCount = 1 Then
                    ' The grid has 16 bytes per row, placed in columns 1 to 16. Address &H23 (35)
                    ' maps to column 35 Mod 16 + 1 = 4 and row 35 \ 16 = 2.
                    FirstColumn = i Mod &H10 + 1
                    FirstRow = i \ &H10
                End If
                ' Only the first four mismatches get a message of their own; later ones are still
                ' counted and coloured.
                If ErrCount <= 4 Then
                    Info = Dec2Hex(i, 4) & "h番地で照合のエラーがありました。" & _
                        "正：" & Dec2Hex(EEData(i), 2) & _
                        "、誤：" & Dec2Hex(EEDataInDevice(i), 2)
                    Call UpdateInfo()
                End If
                If ErrCount = 5 Then
                    Info = "照合エラーが多いので記録を中止しました。"
                End If
                If Main.ビジュアル表示する Then
                    Main.DataGridEEPROM(i Mod &H10 + 1, i \ &H10).Style.BackColor = Color.LightSalmon
                End If

                Call System.Windows.Forms.Application.DoEvents()
            Else
                '----------------------------------
                '   一致
                '----------------------------------
                If Main.ビジュアル表示する Then
                    Main.DataGridEEPROM(i Mod &H10 + 1, i \ &H10).Selected = True
                    Main.DataGridEEPROM(i Mod &H10 + 1, i \ &H10).Selected = False
                    Main.DataGridEEPROM(i Mod &H10 + 1, i \ &H10).Style.BackColor = Color.LightGreen
                End If
                Call System.Windows.Forms.Application.DoEvents()
            End If
            ' The grid is hidden once address &HA is reached and shown again after the loop, so
            ' the remaining cells are coloured while it is invisible.
            If i = &HA Then Main.DataGridEEPROM.Visible = False
            Call Main.ProgBarStart(i)
            ' Application.DoEvents runs pending window messages on each byte, so the progress bar
            ' and grid repaint while this loop holds the UI thread. It also lets other UI events
            ' run in the middle of verification.
            Call System.Windows.Forms.Application.DoEvents()
        Next i

        Call Main.ProgBarStop()
        Main.DataGridEEPROM.Visible = True

        Call エンド()

        ' A failed verify returns False only after the totals are reported. A failed read returns
        ' earlier, without any comparison.
        If ErrCount > 0 Then
            If Main.ビジュアル表示する Then
                Main.DataGridEEPROM(FirstColumn, FirstRow).Selected = True
                Main.DataGridEEPROM(FirstColumn, FirstRow).Selected = False
            End If
            Info = "照合のエラー！ データEEPROMに" & CStr(ErrCount) & "個のエラーがあります。" : Call UpdateInfo()
            Call UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabData
            Call System.Windows.Forms.Application.DoEvents()
            Return False
        End If

        If Main.ビジュアル表示する Then
            Main.DataGridEEPROM(1, 0).Selected = True
            Main.DataGridEEPROM(1, 0).Selected = False
        End If

        Info = Device.DevName & " の照合完了、書き込みエラーはありません。"
        Call UpdateInfo() : Call UpdateMsg("OK")
        Return True
    End Function

    ''' <summary>
    ''' Reads the whole chip and checks that every byte is &amp;HFF. At the first byte that is not,
    ''' it reports the address and leaves through Exit Function, which returns the Boolean default,
    ''' False.
    ''' </summary>
    Public Function ブランクチェックＩ２Ｃ() As Boolean
        Dim i As Integer

        Info = Device.DevName & " をブランクチェックしています。"
        Call UpdateInfo() : Call UpdateMsg("I")

        If Not 読み取るＩ２Ｃ() Then Return False

        Call Main.ProgBarSet(0, Device.EE_MemSize - 1, 0, 5)

        For i = 0 To Device.EE_MemSize - 1
            If EEDataInDevice(i) <> &HFF Then
                Info = Dec2Hex(i, 5) & "h 番地はブランクではありません！" : Call UpdateInfo()
                Call UpdateMsg("C") : Exit Function
            End If
        Next i

        Info = Device.DevName & " はブランクです。"
        Call UpdateInfo() : Call UpdateMsg("OK") : Return True
    End Function

    '****************************************************************************************
    '       Ｉ２Ｃ（Inter - Integrated - Circuit）バスの制御
    '
    '   スタートビット：SCL が High のとき、SDA を High から Low へ移行
    '   ストップビット：SCL が High のとき、SDA を Low から High へ移行
    '   データビット　：SDA は SCL が Low のときのみ変化させ、最上位ビットから転送
    '   ACK ビット　　：受信側が９番目のクロックで SDA を Low にする
    '****************************************************************************************
    Private Sub StartBit()
        ' Start condition: data goes high before the clock, so pulling data low while the clock is
        ' high marks the start. The clock is then left low so the first bit can be set up.
        Data_High()          'Set Serial Data High
        Clock_High()          'Set Serial Clock High
        Data_Low()           'Pull Down Serial Data
        Clock_Low()           'Pull down Serial clock
    End Sub

    ''' <summary>
    ''' Stop condition: data low, clock high, then data released high. For Device.Family "I2CAT" the
    ''' data line is pulled low again afterwards, so that family ends each transfer with data low.
    ''' </summary>
    Private Sub StopBit()
        '------------------------------------------------------------
        'SCL がＨになるまで SDA はＬにしておく。
        '------------------------------------------------------------
        Data_Low()
        Clock_High()
        Data_High()
        '------------------------------------------------------------
        'I2CAT の場合は、ストップビットの後に SDA をＬにする。
        '------------------------------------------------------------
        If Device.Family = "I2CAT" Then
            Data_Low()
        End If
    End Sub

    ''' <summary>
    ''' Clocks out the fixed four-bit prefix 1, 0, 1, 0, most significant bit first. Each bit is set
    ''' while the clock is low and latched by one high-low pulse. ControlByte sends the select bits
    ''' and the R/W bit right after it.
    ''' </summary>
    Private Sub SlaveAddress()
        '--------------------------------------------------------------
        'デバイス種別 1010 を送出する。
        '--------------------------------------------------------------
        Data_High()
        Clock_High()
        Clock_Low()
        Data_Low()
        Clock_High()
        Clock_Low()
        Data_High()
        Clock_High()
        Clock_Low()
        Data_Low()
        Clock_High()
        Clock_Low()
    End Sub

    ''' <summary>
    ''' Master acknowledge after a byte received from the device. "L" pulls data low for one clock
    ''' and then releases it; "H" clocks a high bit, the I2C not-acknowledge. Any other string sends
    ''' nothing.
    ''' </summary>
    Private Sub SendACKBit(ByVal HL As String)
        '------------------------------------------------------------
        'ACKビットの制御
        '-------------------------------------------------------------
        If (HL = "H") Then
            Data_High()
            Clock_High()
            Clock_Low()
        End If

        If (HL = "L") Then
            Data_Low()
            Clock_High()
            Clock_Low()
            Data_High()  'STOPビットが設定されるまで、SDAは、HighかHi-impエッジにする
        End If
    End Sub

    ''' <summary>
    ''' Raises the clock for the ninth bit and samples Data_Input while it is high; a low line
    ''' counts as an acknowledge. The clock is lowered on both paths, so the next bit always starts
    ''' with the clock low.
    ''' </summary>
    Private Function ReceiveACKBit() As Boolean
        Dim loopcounter As Integer

        Clock_High()              'Generate Acknowledge Clock
        loopcounter = 0
        ' If Data_Input is high during the ninth clock, the chip did not pull SDA low, which means
        ' no acknowledge.
        If Data_Input() Then
            Clock_Low()           'End of Clock Pulse
            Return False            'If not acknowledged
        End If

        Call Clock_Low()           'End of Clock Pulse

        Return True
    End Function

    Private Sub WriteBit()
        '-------------------------------------------------------------------
        'スレーブアドレスの第８ビットは読み取り／書き込みのビットである
        '（Ｌの時書き込み、Ｈの時は読み取り）
        '-----------------------------------------------------------------
        Data_Low()           '書き込みビット
        Clock_High()          '書き込みビットクロック・パルス
        Clock_Low()           'クロック・パルスの終了
    End Sub

    Private Sub ReadBit()
        '------------------------------------------------------------
        ' スレーブアドレスに続く８番目のビットはReadビットである。
        ' Readビットは“1”である。
        '----------------------------------------------------------
        Data_High()
        Clock_High()
        Clock_Low()
    End Sub

    ''' <summary>
    ''' Sends a start, the 1010 prefix, bits 2, 1 and 0 of SelectBits, and the R/W bit, then returns
    ''' whether the device acknowledged. Higher bits are dropped, so 9 (1001b) goes out as 001. "W"
    ''' sends a write bit and "R" a read bit; any other string sends neither, and the acknowledge
    ''' clock becomes the eighth bit.
    ''' </summary>
    Private Function ControlByte(ByVal SelectBits As Byte, ByVal WR As String) As Boolean
        Dim i As Integer

        ' For single-block devices, Device.Block_Num is forced to 0, and Slave_Addr is forced to 0
        ' when there are no address pins. This changes shared Device state that later callers
        ' read, but not the SelectBits already passed in.
        If Device.Block_Bits = 0 Then
            Device.Block_Num = 0
        End If
        If Device.Addr_Pins = 0 Then
            Device.Slave_Addr = 0
        End If

        Call StartBit()     '   スタートビット
        Call SlaveAddress() '   デバイス種別 1010
        '---------------------------------------------
        '   ブロック選択ビット（３ビット）
        '---------------------------------------------
        For i = 2 To 0 Step -1
            ' Shifting and masking with 1 isolates one bit. Under Option Strict Off, the nonzero
            ' result converts to True.
            If (SelectBits >> (i And &H7)) And &H1 Then
                Call Data_High()
                Call Clock_High()
                Call Clock_Low()
            Else
                Call Data_Low()
                Call Clock_High()
                Call Clock_Low()
            End If
        Next

        If WR = "W" Then Call WriteBit()
        If WR = "R" Then Call ReadBit()
        If Not ReceiveACKBit() Then Return False

        Return True

    End Function

    '****************************************************************************
    '   Ｉ２Ｃ書き込み関数（1 バイト書き込み版）

    ' Parameter     Variables
    ' NumBlock      Byte
    ' Address       Integer
    ' Data          Byte

    Public Function I2C_ByteWrite(ByVal NumBlock As Byte, ByVal Address As Integer, ByVal Data As Byte) As Boolean
        ' Writes one byte. It sends a write control byte with NumBlock + Slave_Addr, an optional
        ' high address byte, the low address byte and then the eight data bits, checking the
        ' device acknowledge after each address byte. After the data it clocks a master
        ' acknowledge and a stop and passes WMSec to us. It then sends another write control byte,
        ' and the write reports failure if that byte is not acknowledged.
        Dim AddressH, AddressL As Byte
        Dim Bin, Bin2 As String
        Dim i As Integer
        Dim WMSec As Integer

        Bin = "" : Bin2 = ""
        WMSec = Device.EE_WriteCycleTime * 1000

        ' The address is split as the readers split it: &H1234 gives AddressH = &H12 and AddressL
        ' = &H34. Callers in this module pass i And &HFF, so from them AddressH is always 0.
        AddressH = CByte(Address >> 8 And &HFF)
        AddressL = CByte(Address And &HFF)

        ' NumBlock + Device.Slave_Addr goes through CByte, so a sum above 255 throws
        ' OverflowException.
        If Not ControlByte(CByte(NumBlock + Device.Slave_Addr), "W") Then Return False
        ' Two-byte addressing applies only to memories of 4096 bytes or more; smaller memories get
        ' the low address byte alone. The page-write and random-read routines use the same rule.
        If Device.EE_MemSize >= 4096 Then

            For i = 7 To 0 Step -1
                If (AddressH >> (i And &H7)) And &H1 Then
                    Call Data_High()
                    Call Clock_High()
                    Call Clock_Low()
                Else
                    Call Data_Low()
                    Call Clock_High()
                    Call Clock_Low()
                End If
            Next

            If Not ReceiveACKBit() Then Return False
        End If

        For i = 7 To 0 Step -1
            If (AddressL >> (i And &H7)) And &H1 Then
                Call Data_High()
                Call Clock_High()
                Call Clock_Low()
            Else
                Call Data_Low()
                Call Clock_High()
                Call Clock_Low()
            End If
        Next

        If Not ReceiveACKBit() Then Return False

        For i = 7 To 0 Step -1
            If (Data >> (i And &H7)) And &H1 Then
                Call Data_High()
                Call Clock_High()
                Call Clock_Low()
            Else
                Call Data_Low()
                Call Clock_High()
                Call Clock_Low()
            End If
        Next

        Call SendACKBit("L")
        Call StopBit()
        ' The delay passed to us is EE_WriteCycleTime times 1000, so 5 gives 5000.
        Call us(WMSec)
        If Not ControlByte(CByte(NumBlock + Device.Slave_Addr), "W") Then Return False
        Return True

    End Function

    '****************************************************************************
    '   Ｉ２Ｃ書き込み関数（ページ書き込み版）

    ' Parameter     Variables
    ' NumBlock      Byte
    ' Address       Integer
    ' DataLen       Integer

    Public Function I2C_PageWrite(ByVal NumBlock As Byte, ByVal Address As Integer, ByVal DataLen As Integer) As Boolean
        ' Writes one page. It sends a write control byte and the address bytes as I2C_ByteWrite
        ' does, then Num bytes from Device.I2C_WriteBuff, each followed by SendACKBit("L"). It
        ' finishes with a stop and us(WMSec). Num is DataLen when positive, otherwise EE_PageSize
        ' when positive, otherwise EE_MemSize. Every caller in this module passes 0, so
        ' EE_PageSize bytes go out.
        Dim tmpAddress, AddressL As Byte
        Dim Bin As String
        Dim Num, i, j As Integer
        Dim WMSec As Integer

        WMSec = Device.EE_WriteCycleTime * 1000
        tmpAddress = CByte(Address >> 8 And &HFF)
        AddressL = CByte(Address And &HFF)
        ' The status text shows the three low select bits in binary. With Slave_Addr = 0, NumBlock
        ' 4 gives "100", while 1 gives just "1" because base-2 conversion drops leading zeros; the
        ' result is then passed to ビット整形 with width 3.
        Bin = Convert.ToString(CByte(NumBlock + Device.Slave_Addr) And 7, 2)
        Call ビット整形(Bin, 3)
        Info = "  スレーブアドレス = 1010" & Bin & " に書き込んでいます。"
        Call UpdateInfo()
        Call UpdateMsg("I")

        If Not ControlByte(CByte(NumBlock + Device.Slave_Addr), "W") Then Return False
        If Device.EE_MemSize >= 4096 Then

            For i = 7 To 0 Step -1
                If (tmpAddress >> (i And &H7)) And &H1 Then
                    Call Data_High()
                    Call Clock_High()
                    Call Clock_Low()
                Else
                    Call Data_Low()
                    Call Clock_High()
                    Call Clock_Low()
                End If
            Next

            Call Data_Low()
            If Not ReceiveACKBit() Then
                ' A missing acknowledge after the high address byte puts both address bytes into
                ' Info in decimal before failing.
                Info = "AddressH = " & tmpAddress.ToString() & ", AddressL = " & AddressL.ToString()
                Call UpdateInfo()
                Return False
            End If
        End If

        For i = 7 To 0 Step -1
            If (AddressL >> (i And &H7)) And &H1 Then
                Call Data_High()
                Call Clock_High()
                Call Clock_Low()
            Else
                Call Data_Low()
                Call Clock_High()
                Call Clock_Low()
            End If
        Next

        Call Data_Low()
        If Not ReceiveACKBit() Then Return False
        If DataLen > 0 Then
            Num = DataLen
        ElseIf Device.EE_PageSize > 0 Then
            Num = Device.EE_PageSize
        Else
            Num = CInt(Device.EE_MemSize)
        End If

        ' Each byte goes out most significant bit first over eight clock pulses, followed by a
        ' ninth clock with data low.
        For j = 0 To Num - 1
            For i = 7 To 0 Step -1
                If (Device.I2C_WriteBuff(j) >> (i And &H7)) And &H1 Then
                    Call Data_High()
                    Call Clock_High()
                    Call Clock_Low()
                Else
                    Call Data_Low()
                    Call Clock_High()
                    Call Clock_Low()
                End If
            Next

            Call SendACKBit("L")
        Next

        Call StopBit()
        Call us(WMSec)
        Return True

    End Function

    ''' <summary>
    ''' Reads one byte at the device's current address. It sends a read control byte, clocks eight
    ''' bits (sampling Data_Input while the clock is high, most significant bit first), then a stop
    ''' with no master acknowledge. Block goes to ControlByte as given, with no Slave_Addr added. An
    ''' unacknowledged control byte returns 0, which callers cannot tell from a stored 0.
    ''' </summary>
    Public Function I2C_CurrentRead(ByVal Block As Byte, ByVal Slave_Addr As Byte) As Byte
        Dim Bin, Bin2 As String
        Dim i As Integer
        Dim GetData As Byte

        Bin = "" : Bin2 = ""

        If Not ControlByte(Block, "R") Then Return 0

        For i = 0 To 7
            Call Clock_High()

            If Data_Input() Then
                Bin2 = "1"
            Else
                Bin2 = "0"
            End If

            Call Clock_Low()
            Bin = Bin + Bin2
        Next

        Call StopBit()
        ' The bits are gathered as a string of "0" and "1" and parsed in base 2, so "10100101"
        ' gives 165.
        GetData = CByte(Val(Convert.ToInt16(Bin, 2)))
        Return GetData

    End Function
    '************************************************************************************
    'ランダムリード
    '   Slave Address(W) → AddrH → AddrL → Slave Address(R) → データ
    '************************************************************************************

    Public Function I2C_RandomRead(ByVal Block As Byte, ByVal AddressH As Byte, ByVal AddressL As Byte, ByVal NeedStopBit As Boolean) As Boolean
        ' Sets the device's address pointer with a write control byte and the address bytes. Then,
        ' with no stop, a read control byte begins with a new start, and one byte is clocked into
        ' Device.EEPROM_Data. NeedStopBit True ends with a stop; False clocks a master acknowledge
        ' instead and leaves the bus open. Every caller in this module passes True.
        Dim Bin, Bin2 As String
        Dim i As Integer

        Bin = "" : Bin2 = ""

        '-----------------------------------------
        'Block 0 - 7 
        'Slave Address
        '-----------------------------------------
        If Not ControlByte(Block, "W") Then Return False

        '-----------------------------------------
        'Set New Address
        '-----------------------------------------

        If Device.EE_MemSize >= 4096 Then
            '-----------------------------------------
            'AddrH
            '-----------------------------------------
            For i = 7 To 0 Step -1
                If (AddressH >> (i And &H7)) And &H1 Then
                    Call Data_High()
                    Call Clock_High()
                    Call Clock_Low()
                Else
                    Call Data_Low()
                    Call Clock_High()
                    Call Clock_Low()
                End If
            Next

            If Not ReceiveACKBit() Then Return False     'ACK
        End If

        '-----------------------------------------
        'AddrL
        '-----------------------------------------
        For i = 7 To 0 Step -1
            If (AddressL >> (i And &H7)) And &H1 Then
                Call Data_High()
                Call Clock_High()
                Call Clock_Low()
            Else
                Call Data_Low()
                Call Clock_High()
                Call Clock_Low()
            End If
        Next

        If Not ReceiveACKBit() Then Return False     'ACK

        '-----------------------------------------
        'Block 0 - 7
        'Slave Address /
        '-----------------------------------------
        If Not ControlByte(Block, "R") Then Return False

        '----------------------------------------
        'Read Data
        '----------------------------------------
        For i = 0 To 7
            Call Clock_High()               'Set CLK
            If Data_Input() Then
                Bin2 = "1"       'If HI
            Else
                Bin2 = "0"       'If LO
            End If

            Call Clock_Low()
            Bin = Bin + Bin2
        Next i

        If NeedStopBit Then
            Call StopBit()
        Else
            Call SendACKBit("L")
        End If
        ' Only success is returned; the byte itself is left in the shared Device.EEPROM_Data.
        Device.EEPROM_Data = CByte(Val(Convert.ToInt16(Bin, 2)))
        Return True

    End Function

    ''' <summary>
    ''' Reads a whole block from the device's current address: one read control byte, then
    ''' EE_BlockSize bytes in a row. After every byte except the last, the master clocks an
    ''' acknowledge so the device keeps sending; the last byte gets none before the stop. Each byte
    ''' is stored at i plus the block index times EE_BlockSize, where the block index is NumBlock
    ''' shifted right by Block_Mask.
    ''' </summary>
    Public Function I2C_SequentialRead(ByVal NumBlock As Byte) As Boolean
        Dim i, n As Integer
        Dim CntB, Bin, Bin2 As String

        Bin = "" : Bin2 = ""

        CntB = Convert.ToString(CByte(NumBlock + Device.Slave_Addr) And &H7, 2)
        Call ビット整形(CntB, 3)	'３ビット整形
        Info = "  スレーブアドレス = 1010" & CntB & " から読み取っています。"
        Call UpdateInfo()
        Call UpdateMsg("I")

        If Not ControlByte(CByte(NumBlock + Device.Slave_Addr), "R") Then Return False
        Call Main.ProgBarSet(0, Device.EE_BlockSize - 1, 0, 2)

        For i = 0 To Device.EE_BlockSize - 1
            Bin = ""

            For n = 0 To 7
                Call Clock_High()

                If Data_Input() Then
                    Bin2 = "1"
                Else
                    Bin2 = "0"
                End If

                Call Clock_Low()
                Bin = Bin + Bin2
            Next n

            ' The acknowledge is clocked inline, in the same order SendACKBit("L") uses: data low,
            ' one clock pulse, data released high.
            If i < Device.EE_BlockSize - 1 Then
                Call Data_Low()
                Call Clock_High()
                Call Clock_Low()
                Call Data_High()
            End If
            Device.EEPROM_Data = Convert.ToByte(Bin, 2)

            ' With Block_Mask = 1, NumBlock = 6 and EE_BlockSize = 256, the block index is 3, so
            ' byte i = 10 goes to EEDataInDevice(778). Slave_Addr is added only on the bus, not to
            ' this index.
            EEDataInDevice(i + CInt(NumBlock >> (Device.Block_Mask And &H7)) * Device.EE_BlockSize) = CByte(Device.EEPROM_Data And &HFF)
            Call Main.ProgBarStart(i)
        Next i

        Call Main.ProgBarStop()
        ' For family "I2CAT", one extra clock pulse with data high is sent after the last byte and
        ' before the stop.
        If Device.Family = "I2CAT" Then
            Call Data_High()
            Call Clock_High()
            Call Clock_Low()
        End If

        Call StopBit()
        Return True
    End Function

#End Region
End Module
End Namespace
