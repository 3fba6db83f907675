' Programs a device's code memory, data EEPROM, unit ID and a test-memory image by sending fixed
' 24-bit words through SIX, with image bytes packed into those words. Each routine follows the
' same shape: Exit_Reset_Vector, a short setup sequence, and a data loop whose second SIX argument
' counts up through each pass. Then comes a SIX_NTime call tied to that final count, a write step
' (Initiate_Write_Cycle and/or Polling_WR_bit), and usually Reset_Device_Internal_PC before the
' next block. Data comes from FileOpenSave.Code, EEData and TestMemData and from Device.UnitID,
' while sizes and base addresses come from Device. Progress goes to the Main form and Language
' messages. Only SIX_Write_Code_Memory_24FK checks protection and calls Enter_ICSP_Mode and
' Exit_ICSP_Mode; the other routines call neither.
Option Strict Off
Option Explicit On

Namespace PICProg4U
Partial Module SIX_Instruction

    ''' <summary>
    ''' dsPIC33FJxxGSxxxのコードメモリに書き込む
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SIX_Write_Code_Memory_24FK() As Boolean
        Dim Temp As Integer
        Dim Addr1F As Integer, Addr As Integer, I As Integer
        Dim J As Integer = 0
        Dim CP As String
        Dim md As Integer
        ' iw takes CommandPIC.BS_END. The boot-segment-only path uses it to size the write, and
        ' the general-segment-only path uses it as the start address (J = iw * 2 bytes).
        Dim iw As Integer = CommandPIC.BS_END
        Dim IDMax As Integer

        CP = "" 'プロテクト未確認

        ' CP is the protection report as text, and the checks below only search it for WRP, BWRP
        ' or GWRP. Contains is a substring test, so the WRP checks also match BWRP or GWRP: a
        ' whole-memory write refuses when either segment is protected.
        CP = Prog24.Check_CODE_PROTECT_24FK()
        ' Branches are tried in order: WP24, then FBS >= 0 with its WBS/WGS cases, then WGS alone;
        ' otherwise nothing is written and False is returned. Each accepted path sets J, the
        ' starting byte offset into FileOpenSave.Code, and IDMax, the number of 64-address rows to
        ' write.
        If CommandPIC.WP24 Then
            If CP.Contains("WRP") Then
                Language.Info = "コードメモリは書き込み保護されています。"
                Language.UpdateInfo()
                Language.UpdateMsg("N")
                MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                Return False
            Else
                J = 0
                IDMax = Device.NumRows
            End If
        ElseIf CommandPIC.FBS >= 0 Then
            If CommandPIC.WBS And CommandPIC.WGS Then
                If CP.Contains("WRP") Then
                    Language.Info = "コードメモリは書き込み保護されています。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                    Return False
                Else
                    J = 0
                    IDMax = Device.NumRows
                End If
            End If

            ' Boot-segment-only write: it starts at byte 0 and covers (iw + 2) / 64 rows. The /
            ' yields a Double and CInt rounds half to even, so iw = 1022 gives 16 rows and iw = 94
            ' gives 1.5, which becomes 2. iw = 0 is refused here.
            If CommandPIC.WBS And (CommandPIC.WGS = False) Then
                If CP.Contains("BWRP") Then
                    Language.Info = "起動区画(BS)は書き込み保護されています。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                    Return False
                ElseIf iw = 0 Then
                    Language.Info = "FBSのBSS<2:0>ビットで起動区画(BS)のサイズと安全性が設定されていません。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                    Return False
                Else
                    J = 0
                    IDMax = CInt((iw + 2) / 64)
                End If
            End If

            If (CommandPIC.WBS = False) And CommandPIC.WGS Then
                If CP.Contains("GWRP") Then
                    Language.Info = "汎用区画(GS)は書き込み保護されています。"
                    Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                    Return False
                Else
                    ' General-segment-only write: the image holds two bytes per address unit, so J
                    ' = iw * 2 is the byte offset of address iw, and IDMax counts rows from iw to
                    ' CodeMem. For example, iw = 1024 and CodeMem = 2048 give J = 2048 and 16
                    ' rows.
                    J = iw * 2
                    IDMax = CInt((Device.CodeMem - iw) / 64)
                End If
            End If

            ' Reached when FBS is set but neither segment is selected; only the info line is
            ' updated, with no message box.
            If (CommandPIC.WBS = False) And (CommandPIC.WGS = False) Then
                Language.Info = "コードメモリには何も書き込みませんでした。"
                Language.UpdateInfo()
                Language.UpdateMsg("N")
                Return False
            End If

        ElseIf CommandPIC.WGS Then
            If CP.Contains("GWRP") Then
                Language.Info = "コードメモリは書き込み保護されています。"
                Language.UpdateInfo()
                Language.UpdateMsg("N")
                MsgBox(Language.Info, MsgBoxStyle.Exclamation)
                Return False
            Else
                J = 0
                IDMax = Device.NumRows
            End If
        Else
            Language.Info = "コードメモリには何も書き込みませんでした。"
            Language.UpdateMsg("N")
            Language.UpdateInfo()
            Return False
        End If

        ' Every refusal above returns before this point, so a refused write never enters ICSP
        ' mode.
        Enter_ICSP_Mode()

        My.Forms.Main.ProgBarSet(0, IDMax, 0, 3)

        ' One pass writes one row: 64 address units starting at J\2 + md*64, taken from 128 image
        ' bytes at J + md*&H80. It then starts the write, calls Polling_WR_bit(2) and resets the
        ' PC before the next row.
        For md = 0 To IDMax - 1
            Call Exit_Reset_Vector()

            SIX(&H24004A, 1)

            SIX(&H883B0A, 2)

            'nop
            SIX_NTime(2)

            ' The count grows by 32 per pass, matching the 32 instructions (8 groups of 4) sent
            ' per row.
            Language.Info = "コードメモリに書き込み中…… " & ((md + 1) * 32).ToString & " / " & (IDMax * 32).ToString & " Rows"
            Language.UpdateMsg("I")
            My.Forms.Main.ProgBarStart(md)

            ' Lets the Main form repaint the message and progress bar during the long row loop.
            Application.DoEvents()

            ' Each group sends 35 words: three address words, six data words carrying four
            ' instructions, two further words, and eight three-word groups. The second SIX
            ' argument therefore runs 1..280 across the eight groups.
            For I = 0 To 7
                ' Addr is the address of the group's first instruction, at two units per
                ' instruction. For example, J = 0, md = 1, I = 2 gives 64 + 16 = 80 (&H50).
                Addr = (J \ 2 + md * 64 + I * 8) And &HFFFFFF
                ' Addr1F moves bits 16..23 of Addr to bits 4..11, and Temp moves bits 0..15 to
                ' bits 4..19, leaving each base word's low nibble intact. For example, Addr =
                ' &H010040 gives Addr1F = &H10 and Temp = &H400.
                Addr1F = (Addr >> &HC) And &HFF0
                Temp = (Addr << &H4) And &HFFFF0
                SIX(&H200000 + Addr1F, 1 + I * 35)
                SIX(&H880190, 2 + I * 35)
                SIX(&H200007 + Temp, 3 + I * 35)

                ' Four instructions occupy four bytes each. Bytes 0-1, 4-5, 8-9 and 12-13 are
                ' their low 16 bits, bytes 2 and 6, then 10 and 14, are paired as upper bytes, and
                ' bytes 3, 7, 11 and 15 are never read. For example, bytes &H34, &H12 give &H12340
                ' and the word &H212340.
                Addr1F = (FileOpenSave.Code(J + md * &H80 + 1 + I * &H10) * &H100 + _
                            FileOpenSave.Code(J + md * &H80 + I * &H10)) << 4 And &HFFFF0
                SIX(&H200000 + Addr1F, 4 + I * 35)

                ' Byte 6, the second instruction's upper byte, becomes the high byte, and byte 2,
                ' the first instruction's upper byte, the low byte.
                Addr1F = (FileOpenSave.Code(J + md * &H80 + 6 + I * &H10) * &H100 + _
                            FileOpenSave.Code(J + md * &H80 + 2 + I * &H10)) << 4 And &HFFFF0
                SIX(&H200001 + Addr1F, 5 + I * 35)

                Addr1F = (FileOpenSave.Code(J + md * &H80 + 5 + I * &H10) * &H100 + _
                            FileOpenSave.Code(J + md * &H80 + 4 + I * &H10)) << 4 And &HFFFF0
                SIX(&H200002 + Addr1F, 6 + I * 35)

                Addr1F = (FileOpenSave.Code(J + md * &H80 + 9 + I * &H10) * &H100 + _
                            FileOpenSave.Code(J + md * &H80 + 8 + I * &H10)) << 4 And &HFFFF0
                SIX(&H200003 + Addr1F, 7 + I * 35)

                Addr1F = (FileOpenSave.Code(J + md * &H80 + 14 + I * &H10) * &H100 + _
                            FileOpenSave.Code(J + md * &H80 + 10 + I * &H10)) << 4 And &HFFFF0
                SIX(&H200004 + Addr1F, 8 + I * 35)

                Addr1F = (FileOpenSave.Code(J + md * &H80 + 13 + I * &H10) * &H100 + _
                            FileOpenSave.Code(J + md * &H80 + 12 + I * &H10)) << 4 And &HFFFF0
                SIX(&H200005 + Addr1F, 9 + I * 35)

                SIX(&HEB0300, 10 + I * 35)
                SIX(&H0, 11 + I * 35)

                SIX(&HBB0BB6, 12 + I * 35)
                SIX(&H0, 13 + I * 35)
                SIX(&H0, 14 + I * 35)

                SIX(&HBBDBB6, 15 + I * 35)
                SIX(&H0, 16 + I * 35)
                SIX(&H0, 17 + I * 35)

                SIX(&HBBEBB6, 18 + I * 35)
                SIX(&H0, 19 + I * 35)
                SIX(&H0, 20 + I * 35)

                SIX(&HBB1BB6, 21 + I * 35)
                SIX(&H0, 22 + I * 35)
                SIX(&H0, 23 + I * 35)

                SIX(&HBB0BB6, 24 + I * 35)
                SIX(&H0, 25 + I * 35)
                SIX(&H0, 26 + I * 35)

                SIX(&HBBDBB6, 27 + I * 35)
                SIX(&H0, 28 + I * 35)
                SIX(&H0, 29 + I * 35)

                SIX(&HBBEBB6, 30 + I * 35)
                SIX(&H0, 31 + I * 35)
                SIX(&H0, 32 + I * 35)

                SIX(&HBB1BB6, 33 + I * 35)
                SIX(&H0, 34 + I * 35)
                SIX(&H0, 35 + I * 35)
            Next I

            ' 280 = 8 groups × 35, the last index used in this pass.
            SIX_NTime(280)

            'FLASHへの書き込み実行
            Call Initiate_Write_Cycle()

            ' This loop polls after each row's write cycle; SIX_Write_Data_EEPROM,
            ' SIX_Write_UnitID and SIX_Write_Exec_30F do not.
            Polling_WR_bit(2)

            Call Reset_Device_Internal_PC()

        Next md

        My.Forms.Main.ProgBarStop()

        ' ICSP mode is left only on this success path, because every earlier return happens before
        ' it is entered.
        Exit_ICSP_Mode()

        Return True

    End Function


    ''' <summary>
    ''' dsPIC33FJxxGSxxxのデータメモリに書き込む
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SIX_Write_Data_EEPROM()
        Dim Addr1F As Integer
        Dim I As Integer, J As Integer

        ' Exit_Reset_Vector runs once before the loop, while Reset_Device_Internal_PC ends each
        ' pass.
        Call Exit_Reset_Vector()
        My.Forms.Main.ProgBarSet(0, Device.DataMem - 1, 0, 4)

        ' J advances 32 address units per pass, and the EEData index J * 2 turns that into 64
        ' image bytes: two bytes per address unit, as in the code path.
        For J = 0 To Device.DataMem - 1 Step &H20
            SIX(&H24005A, 1)
            SIX(&H883B0A, 2)
            SIX_NTime(2)

            For I = 0 To 3
                My.Forms.Main.ProgBarStart(J + I)

                Application.DoEvents()

                SIX(&H2007F0, 1 + I * 21)
                SIX(&H880190, 2 + I * 21)

                Addr1F = (Device.DataMemAdr + J + I * &H8) << 4 And &HFFFF0
                SIX(&H200007 + Addr1F, 3 + I * 21)

                ' Only bytes 0-1, 4-5, 8-9 and 12-13 of each 16-byte group are used, one word per
                ' four-byte slot. For example, J = 32, I = 1 reads bytes 80..93.
                Addr1F = (FileOpenSave.EEData(J * 2 + 1 + I * &H10) * &H100 + _
                        FileOpenSave.EEData(J * 2 + I * &H10)) << 4 And &HFFFF0
                SIX(&H200000 + Addr1F, 4 + I * 21)
                Addr1F = (FileOpenSave.EEData(J * 2 + 5 + I * &H10) * &H100 + _
                        FileOpenSave.EEData(J * 2 + 4 + I * &H10)) << 4 And &HFFFF0
                SIX(&H200001 + Addr1F, 5 + I * 21)
                Addr1F = (FileOpenSave.EEData(J * 2 + 9 + I * &H10) * &H100 + _
                        FileOpenSave.EEData(J * 2 + 8 + I * &H10)) << 4 And &HFFFF0
                SIX(&H200002 + Addr1F, 6 + I * 21)
                Addr1F = (FileOpenSave.EEData(J * 2 + 13 + I * &H10) * &H100 + _
                        FileOpenSave.EEData(J * 2 + 12 + I * &H10)) << 4 And &HFFFF0
                SIX(&H200003 + Addr1F, 7 + I * 21)
                SIX(&HEB0300, 8 + I * 21)

                SIX(&H0, 9 + I * 21)
                SIX(&HBB1BB6, 10 + I * 21)
                SIX(&H0, 11 + I * 21)
                SIX(&H0, 12 + I * 21)
                SIX(&HBB1BB6, 13 + I * 21)
                SIX(&H0, 14 + I * 21)
                SIX(&H0, 15 + I * 21)
                SIX(&HBB1BB6, 16 + I * 21)
                SIX(&H0, 17 + I * 21)
                SIX(&H0, 18 + I * 21)
                SIX(&HBB1BB6, 19 + I * 21)
                SIX(&H0, 20 + I * 21)
                SIX(&H0, 21 + I * 21)
            Next I

            ' UnlockNVMCON gets the last index, 4 × 21 = 84 (&H54), and SIX_NTime gets four more,
            ' 88 (&H58). The same +4 pairing recurs in SIX_Write_UnitID and SIX_Write_Exec_30F.
            Call UnlockNVMCON(&H54)
            SIX_NTime(&H58)

            '書き込み実行
            Call Initiate_Write_Cycle()

            Call Reset_Device_Internal_PC()

        Next J
        My.Forms.Main.ProgBarStop()

    End Sub

    ''' <summary>
    ''' Writes data EEPROM one word per pass, with K stepping 2 address units. Each pass sends ten
    ''' words, including the one marked as the wr instruction, then polls; there is no
    ''' Initiate_Write_Cycle call.
    ''' </summary>
    Public Sub SIX_Write_Data_EEPROM_24FK()
        'データEEPROM領域
        Dim Addr1F As Integer
        Dim J As Integer

        Call Exit_Reset_Vector()
        My.Forms.Main.ProgBarSet(0, Device.DataMem - 1, 0, 4)

        Dim K As Integer
        For K = 0 To Device.DataMem - 1 Step 2
            SIX(&H24004A, 1)
            SIX(&H883B0A, 2)
            SIX_NTime(2)

            ' Both divisions give Doubles, but K is always even, so the count shown is whole; for
            ' example, K = 6 shows 4.
            Language.Info = "データEEPROMに書き込み中…… " & _
                ((K + 2) / 2).ToString & " / " & (Device.DataMem / 2).ToString & " Words (512 Bytes)"
            Language.UpdateMsg("I")
            My.Forms.Main.ProgBarStart(K)

            Application.DoEvents()

            SIX(&H2007F0, 1)
            SIX(&H880190, 2)

            ' J is never assigned in this method, so J * &H8 is 0 and the address is DataMemAdr +
            ' K.
            Addr1F = (Device.DataMemAdr + K + J * &H8) << 4 And &HFFFF0
            SIX(&H200007 + Addr1F, 3)

            ' Bytes K*2 and K*2+1 form the word. With K stepping 2 this reads bytes 0-1, 4-5, 8-9
            ' and so on, skipping the second half of each four-byte slot, like the other EEPROM
            ' routine.
            Addr1F = (FileOpenSave.EEData(K * 2 + 1) * &H100 + _
                    FileOpenSave.EEData(K * 2)) << 4 And &HFFFF0
            SIX(&H200000 + Addr1F, 4)

            SIX(&HBB1B80, 5)
            SIX(&H0, 6)

            SIX(&H0, 7)
            SIX(&HA8E761, 8)     'wr命令
            SIX(&H0, 9)
            SIX(&H0, 10)

            ' Matches the ten indices used above.
            SIX_NTime(10)

            '書き込み実行の判定
            Call Polling_WR_bit(2)

            Call Reset_Device_Internal_PC()

        Next K
        My.Forms.Main.ProgBarStop()

    End Sub

    ''' <summary>
    ''' dsPIC33FJxxGSxxxのユニットIDを書き込む
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SIX_Write_UnitID()

        ' J stays 0, so each pass reads entries I*4 + 0..3, and the eight passes consume UnitID(0)
        ' to UnitID(31).
        Dim J As Integer = 0
        Dim Addr1F As Integer
        Dim I As Integer

        Call Exit_Reset_Vector()

        ' These address words are fixed and sent once for all eight passes, whereas the code
        ' memory routine reloads them for every group.
        SIX(&H24001A, 1)
        SIX(&H883B0A, 2)
        SIX(&H200800, 3)
        SIX(&H880190, 4)
        SIX(&H205C07, 5)

        SIX_NTime(5)

        ' Four 24-bit entries pack into six words. The low 16 bits go to words 1, 3, 4 and 6, and
        ' the upper bytes pair up in words 2 and 5, with the later entry's byte on top.
        For I = 0 To 7
            Addr1F = Device.UnitID(J + I * &H4) << 4 And &HFFFF0
            SIX(&H200000 + Addr1F, 1 + I * 32)
            ' x >> 4 And &HFF000 moves bits 16..23 to bits 12..19, and x >> 12 And &HFF0 moves
            ' them to bits 4..11. For example, entries &HAB1234 and &HCD5678 give &HCD000 + &HAB0,
            ' so the word is &H2CDAB1.
            Addr1F = (Device.UnitID(J + 1 + I * &H4) >> 4 And &HFF000) + (Device.UnitID(J + I * &H4) >> 12 And &HFF0)
            SIX(&H200001 + Addr1F, 2 + I * 32)
            Addr1F = Device.UnitID(J + 1 + I * &H4) << 4 And &HFFFF0
            SIX(&H200002 + Addr1F, 3 + I * 32)
            Addr1F = Device.UnitID(J + 2 + I * &H4) << 4 And &HFFFF0
            SIX(&H200003 + Addr1F, 4 + I * 32)
            Addr1F = (Device.UnitID(J + 3 + I * &H4) >> 4 And &HFF000) + (Device.UnitID(J + 2 + I * &H4) >> 12 And &HFF0)
            SIX(&H200004 + Addr1F, 5 + I * 32)
            Addr1F = Device.UnitID(J + 3 + I * &H4) << 4 And &HFFFF0
            SIX(&H200005 + Addr1F, 6 + I * 32)

            SIX(&HEB0300, 7 + I * 32)
            SIX(&H0, 8 + I * 32)
            SIX(&HBB0BB6, 9 + I * 32)
            SIX(&H0, 10 + I * 32)
            SIX(&H0, 11 + I * 32)
            SIX(&HBBDBB6, 12 + I * 32)
            SIX(&H0, 13 + I * 32)
            SIX(&H0, 14 + I * 32)
            SIX(&HBBEBB6, 15 + I * 32)
            SIX(&H0, 16 + I * 32)
            SIX(&H0, 17 + I * 32)
            SIX(&HBB1BB6, 18 + I * 32)
            SIX(&H0, 19 + I * 32)
            SIX(&H0, 20 + I * 32)
            SIX(&HBB0BB6, 21 + I * 32)
            SIX(&H0, 22 + I * 32)
            SIX(&H0, 23 + I * 32)
            SIX(&HBBDBB6, 24 + I * 32)
            SIX(&H0, 25 + I * 32)
            SIX(&H0, 26 + I * 32)
            SIX(&HBBEBB6, 27 + I * 32)
            SIX(&H0, 28 + I * 32)
            SIX(&H0, 29 + I * 32)
            SIX(&HBB1BB6, 30 + I * 32)
            SIX(&H0, 31 + I * 32)
            SIX(&H0, 32 + I * 32)
        Next I

        ' 256 (&H100) = 8 × 32, the last index; SIX_NTime takes 260.
        Call UnlockNVMCON(&H100)
        SIX_NTime(&H104)

        '書き込み実行
        Call Initiate_Write_Cycle()
        Call Reset_Device_Internal_PC()

    End Sub
    ''' <summary>
    ''' 30F実行機能追加命令
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SIX_Write_Exec_30F()
        ' Runs one erase cycle, then writes 23 rows of FileOpenSave.TestMemData (128 bytes, 32
        ' instructions each) using the same 35-word group pattern as the code memory routine.
        Dim Temp As Integer, Addr1F As Integer
        Dim Addr As Integer, J As Integer, K As Integer

        Call Exit_Reset_Vector()

        SIX(&H24072A, 1)
        SIX(&H883B0A, 2)
        ' UnlockNVMCON(2) with SIX_NTime(6) follows the same last-index-plus-four pairing as the
        ' write loops.
        Call UnlockNVMCON(&H2)
        SIX_NTime(6)

        Initiate_Erase_Cycle()

        SIX(&H24001A, 1)
        SIX(&H883B0A, 2)
        SIX_NTime(2)

        ' 735 = 23 rows × 32 − 1.
        My.Forms.Main.ProgBarSet(0, 735, 0, 3)

        For J = 0 To 22
            Call Exit_Reset_Vector()

            SIX(&H24001A, 1)
            SIX(&H883B0A, 2)
            SIX_NTime(2)

            ' K is read before its loop runs: it is 0 on the first pass, then 8 left from the
            ' previous For, so the bar shows 0, 40, 72 and so on.
            My.Forms.Main.ProgBarStart(J * 32 + K)
            Application.DoEvents()

            For K = 0 To 7

                ' The upper address word sent is the fixed &H200800, and only Temp varies: the
                ' offset J*64 + K*8 shifted into bits 4..19. For example, J = 1, K = 2 gives 80
                ' and Temp = &H500.
                Addr = (&H800000 + (J * 64) + (K * 8)) And &HFFFFFF
                Addr1F = (Addr >> &HC) And &HFF0
                Temp = (J * 64 + K * 8) << 4 And &HFFFF0

                SIX(&H200800, 1 + K * 35)
                SIX(&H880190, 2 + K * 35)
                SIX(&H200007 + Temp, 3 + K * 35)

                ' Same 16-byte unpacking as the code memory routine, reading TestMemData from
                ' J*128.
                Addr1F = (FileOpenSave.TestMemData(J * 128 + 1 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 128 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200000 + Addr1F, 4 + K * 35)
                Addr1F = (FileOpenSave.TestMemData(J * 128 + 6 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 128 + 2 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200001 + Addr1F, 5 + K * 35)
                Addr1F = (FileOpenSave.TestMemData(J * 128 + 5 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 128 + 4 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200002 + Addr1F, 6 + K * 35)
                Addr1F = (FileOpenSave.TestMemData(J * 128 + 9 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 128 + 8 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200003 + Addr1F, 7 + K * 35)
                Addr1F = (FileOpenSave.TestMemData(J * 128 + 14 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 128 + 10 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200004 + Addr1F, 8 + K * 35)
                Addr1F = (FileOpenSave.TestMemData(J * 128 + 13 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 128 + 12 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200005 + Addr1F, 9 + K * 35)

                SIX(&HEB0300, 10 + K * 35)
                SIX(&H0, 11 + K * 35)
                SIX(&HBB0BB6, 12 + K * 35)
                SIX(&H0, 13 + K * 35)
                SIX(&H0, 14 + K * 35)
                SIX(&HBBDBB6, 15 + K * 35)
                SIX(&H0, 16 + K * 35)
                SIX(&H0, 17 + K * 35)
                SIX(&HBBEBB6, 18 + K * 35)
                SIX(&H0, 19 + K * 35)
                SIX(&H0, 20 + K * 35)
                SIX(&HBB1BB6, 21 + K * 35)
                SIX(&H0, 22 + K * 35)
                SIX(&H0, 23 + K * 35)
                SIX(&HBB0BB6, 24 + K * 35)
                SIX(&H0, 25 + K * 35)
                SIX(&H0, 26 + K * 35)
                SIX(&HBBDBB6, 27 + K * 35)
                SIX(&H0, 28 + K * 35)
                SIX(&H0, 29 + K * 35)
                SIX(&HBBEBB6, 30 + K * 35)
                SIX(&H0, 31 + K * 35)
                SIX(&H0, 32 + K * 35)
                SIX(&HBB1BB6, 33 + K * 35)
                SIX(&H0, 34 + K * 35)
                SIX(&H0, 35 + K * 35)

            Next K

            ' 280 = 8 × 35, and 284 = 280 + 4.
            UnlockNVMCON(&H118)
            SIX_NTime(&H11C)

            '書きこみ実行
            Initiate_Write_Cycle()
            Reset_Device_Internal_PC()

        Next J

        My.Forms.Main.ProgBarStop()

    End Sub

    ''' <summary>
    ''' 24Hシリーズプログラム書き込みルーチン
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SIX_Write_Exec_24H()
        ' Writes TestMemData as 32 rows of 64 instructions (256 bytes each). Before that it runs a
        ' two-pass write sequence and, for GS parts, extra setup and a 32-group write. Each stage
        ' ends with Polling_WR_bit(0).
        Dim Addr1F As Integer
        Dim I As Integer, J As Integer, K As Integer
        ' The extra GS steps run only for family dsPIC33F parts whose name contains "GS".
        Dim GSFlag As Boolean = False
        If Device.Family = dsPIC33F Then
            If Device.DevName.Contains("GS") Then
                GSFlag = True
            End If
        End If

        Call Exit_Reset_Vector()

        If GSFlag = True Then
            SIX(&H208006, 1)
            SIX(&H0, 2)
            SIX_NTime(2)
            ' &H66 gives 103 iterations of two words, 206 indices, hence SIX_NTime(&HCE).
            For I = 0 To &H66
                SIX(&HEB9B00, 1 + I * 2)
                SIX(&H0, 2 + I * 2)
            Next I

            SIX_NTime(&HCE)

            SIX(&H200800, 1)
            SIX(&H880190, 2)
            SIX(&H207F47, 3)
            SIX(&H208AE6, 4)
            SIX(&H0, 5)
            SIX_NTime(5)

            ' Three passes of 12 words give the 36 passed to SIX_NTime.
            For I = 0 To 2
                SIX(&HBA1B17, I * 12 + 1)
                SIX(&H0, I * 12 + 2)
                SIX(&H0, I * 12 + 3)
                SIX(&HBADB37, I * 12 + 4)
                SIX(&H0, I * 12 + 5)
                SIX(&H0, I * 12 + 6)
                SIX(&HBADB57, I * 12 + 7)
                SIX(&H0, I * 12 + 8)
                SIX(&H0, I * 12 + 9)
                SIX(&HBA1B37, I * 12 + 10)
                SIX(&H0, I * 12 + 11)
                SIX(&H0, I * 12 + 12)
            Next I
            SIX_NTime(36)
        End If

        SIX(&H24042A, 1)
        SIX(&H883B0A, 2)
        SIX_NTime(2)

        ' The two passes differ only in the third word, &H200001 then &H204001. Each waits 20 ms
        ' through Timing.ms before polling.
        For I = 0 To 1
            SIX(&H200800, 1)
            SIX(&H880190, 2)
            If I = 0 Then
                SIX(&H200001, 3)
            End If
            If I = 1 Then
                SIX(&H204001, 3)
            End If
            SIX(&H0, 4)
            SIX(&HBB0881, 5)
            SIX(&H0, 6)
            SIX(&H0, 7)
            SIX(&HA8E761, 8)     'wr命令
            SIX(&H0, 9)
            SIX(&H0, 10)
            SIX(&H0, 11)
            SIX(&H0, 12)
            SIX_NTime(12)
            Timing.ms(20)
            Polling_WR_bit(0)
        Next I

        If GSFlag = True Then
            SIX(&H24001A, 1)
            SIX(&H883B0A, 2)
            SIX(&H200800, 3)
            SIX(&H880190, 4)
            SIX(&H207807, 5)
            SIX(&H208006, 6)
            SIX(&H0, 7)
            SIX_NTime(7)

            ' 32 passes × 12 words = 384 indices for SIX_NTime(384).
            For I = 0 To 31
                SIX(&HBB0BB6, 1 + I * 12)
                SIX(&H0, 2 + I * 12)
                SIX(&H0, 3 + I * 12)
                SIX(&HBBDBB6, 4 + I * 12)
                SIX(&H0, 5 + I * 12)
                SIX(&H0, 6 + I * 12)
                SIX(&HBBEBB6, 7 + I * 12)
                SIX(&H0, 8 + I * 12)
                SIX(&H0, 9 + I * 12)
                SIX(&HBB1BB6, 10 + I * 12)
                SIX(&H0, 11 + I * 12)
                SIX(&H0, 12 + I * 12)
            Next I

            SIX_NTime(384)
            Call Initiate_Write_Cycle()
            Polling_WR_bit(0)
        End If

        SIX(&H24001A, 1)
        SIX(&H883B0A, 2)
        SIX_NTime(2)

        ' These address words are sent once before the row loop. No row reloads them, and the rows
        ' have no Exit_Reset_Vector or Reset_Device_Internal_PC between them, unlike the other
        ' loops.
        SIX(&H200800, 1)
        SIX(&H880190, 2)
        SIX(&HEB0380, 3)
        SIX(&H0, 4)
        SIX_NTime(4)

        ' 2047 = 32 rows × 64 − 1.
        My.Forms.Main.ProgBarSet(0, 2047, 0, 3)

        'プログラムの書き込み開始
        For J = 0 To 31

            ' K is read before its loop: after the first row it still holds 16, so the bar shows
            ' 0, 80, 144 and so on.
            My.Forms.Main.ProgBarStart(J * 64 + K)
            Application.DoEvents()

            For K = 0 To 15
                ' Each K group unpacks 16 bytes from TestMemData at J*256 + K*16 into four
                ' instructions with no address words. 16 groups × 32 words give the 512 passed to
                ' SIX_NTime.
                Addr1F = (FileOpenSave.TestMemData(J * 256 + 1 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 256 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200000 + Addr1F, 1 + K * 32)
                Addr1F = (FileOpenSave.TestMemData(J * 256 + 6 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 256 + 2 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200001 + Addr1F, 2 + K * 32)
                Addr1F = (FileOpenSave.TestMemData(J * 256 + 5 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 256 + 4 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200002 + Addr1F, 3 + K * 32)
                Addr1F = (FileOpenSave.TestMemData(J * 256 + 9 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 256 + 8 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200003 + Addr1F, 4 + K * 32)
                Addr1F = (FileOpenSave.TestMemData(J * 256 + 14 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 256 + 10 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200004 + Addr1F, 5 + K * 32)
                Addr1F = (FileOpenSave.TestMemData(J * 256 + 13 + K * &H10) * &H100 + _
                        FileOpenSave.TestMemData(J * 256 + 12 + K * &H10)) << 4 And &HFFFF0
                SIX(&H200005 + Addr1F, 6 + K * 32)

                SIX(&HEB0300, 7 + K * 32)
                SIX(&H0, 8 + K * 32)
                SIX(&HBB0BB6, 9 + K * 32)
                SIX(&H0, 10 + K * 32)
                SIX(&H0, 11 + K * 32)
                SIX(&HBBDBB6, 12 + K * 32)
                SIX(&H0, 13 + K * 32)
                SIX(&H0, 14 + K * 32)
                SIX(&HBBEBB6, 15 + K * 32)
                SIX(&H0, 16 + K * 32)
                SIX(&H0, 17 + K * 32)
                SIX(&HBB1BB6, 18 + K * 32)
                SIX(&H0, 19 + K * 32)
                SIX(&H0, 20 + K * 32)
                SIX(&HBB0BB6, 21 + K * 32)
                SIX(&H0, 22 + K * 32)
                SIX(&H0, 23 + K * 32)
                SIX(&HBBDBB6, 24 + K * 32)
                SIX(&H0, 25 + K * 32)
                SIX(&H0, 26 + K * 32)
                SIX(&HBBEBB6, 27 + K * 32)
                SIX(&H0, 28 + K * 32)
                SIX(&H0, 29 + K * 32)
                SIX(&HBB1BB6, 30 + K * 32)
                SIX(&H0, 31 + K * 32)
                SIX(&H0, 32 + K * 32)
            Next K

            SIX_NTime(512)

            Call Initiate_Write_Cycle()
            Polling_WR_bit(0)

        Next J

        My.Forms.Main.ProgBarStop()

    End Sub


End Module
End Namespace
