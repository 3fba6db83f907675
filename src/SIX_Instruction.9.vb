' Reads configuration words, user IDs, the device ID, the unit ID and data EEPROM from 30F, 24H,
' 24FJ and 24FK devices. Each routine sends instruction words with SIX and collects each result
' through REGOUT. The order is the same everywhere: Exit_Reset_Vector, load TBLPAG and the W6
' address pointer, run table reads, take each 16-bit result, then reset the device PC. Results go
' into shared state, mainly the Device fields and EEDataInDevice. The _BB variants queue a whole
' block of instructions and numbered REGOUT slots, pass it through SerialPort in one write and
' read, and rebuild each word by sampling FT_In_Buffer bit by bit.
Namespace PICProg4U
Partial Module SIX_Instruction

    ' コンフィグレーションメモリ読み込み (30F)
    Public Sub SIX_Read_Configuration_Memory_30F()

        ' Reads seven configuration words from table page 0xF8, one word per pass. The words go
        ' into Device.bufConfig(0..6) and are then split into bytes in BufH/BufL.
        Dim temp As Integer

        ' Every routine starts by leaving the reset vector before any table setup. The SIX slot
        ' numbers then restart at 1, and SIX_NTime is given the highest slot queued in that batch.
        Exit_Reset_Vector()

        ' 0x200F80 carries the literal 0x00F8 in its middle bits, with destination W0 in the low
        ' nibble. The 24FJ and unit ID routines build this same layout by adding shifted address
        ' parts to 0x200000.
        SIX(&H200F80, 1) 'MOV #0xF8, W0
        SIX(&H880190, 2) 'MOV W0, TBLPAG
        SIX(&HEB0300, 3) 'CLR W6
        ' W7 is cleared, so the table read target [W7] is data address 0, where W0 is mapped. That
        ' is why each pass copies W0 into VISI before REGOUT.
        SIX(&HEB0380, 4) 'CLR W7
        SIX(&H0, 5)      'NOP

        SIX_NTime(5)

        ' Each pass reads the word at W6 and post-increments W6 by 2, so pass i reads offset 2*i
        ' of page 0xF8.
        For i As Integer = 0 To 6
            SIX(&HBA0BB6, 1) 'TBLRDL [W6++], [W7]
            SIX(0, 2)
            SIX(0, 3)
            ' A pass needs five slots here but three in the 24H routine, because the value must be
            ' moved from W0 to VISI.
            SIX(&H883C20, 4) 'MOV W0, VISI
            SIX(0, 5)

            SIX_NTime(5) 'Delayタイムは実験的に決定(2015.1.27)

            '取得したデータの内下位16bitを取り出す
            temp = REGOUT(0)
            ' Anything above bit 15 is dropped, e.g. a REGOUT value of 0x12C703 stores 0xC703.
            Device.bufConfig(i) = temp And &HFFFF

            ' This routine resets the PC after every word, whereas the 24H and 24FK readers reset
            ' it once after all reads. A NOP in slot 0 is issued just before the reset.
            SIX(&H0, 0) 'NOP
            Reset_Device_Internal_PC()
        Next

        ' Each word is split into its high byte (BufH) and low byte (BufL), e.g. 0xC703 gives BufH
        ' 0xC7 and BufL 0x03. Only indices 0 to 6 are written here.
        Device.BufH(0) = CType((Device.bufConfig(0) >> 8) And &HFF, Byte)
        Device.BufL(0) = CType((Device.bufConfig(0) And &HFF), Byte)
        Device.BufH(1) = CType((Device.bufConfig(1) >> 8) And &HFF, Byte)
        Device.BufL(1) = CType((Device.bufConfig(1) And &HFF), Byte)
        Device.BufH(2) = CType((Device.bufConfig(2) >> 8) And &HFF, Byte)
        Device.BufL(2) = CType((Device.bufConfig(2) And &HFF), Byte)
        Device.BufH(3) = CType((Device.bufConfig(3) >> 8) And &HFF, Byte)
        Device.BufL(3) = CType((Device.bufConfig(3) And &HFF), Byte)
        Device.BufH(4) = CType((Device.bufConfig(4) >> 8) And &HFF, Byte)
        Device.BufL(4) = CType((Device.bufConfig(4) And &HFF), Byte)
        Device.BufH(5) = CType((Device.bufConfig(5) >> 8) And &HFF, Byte)
        Device.BufL(5) = CType((Device.bufConfig(5) And &HFF), Byte)
        Device.BufH(6) = CType((Device.bufConfig(6) >> 8) And &HFF, Byte)
        Device.BufL(6) = CType((Device.bufConfig(6) And &HFF), Byte)
    End Sub

    ' コンフィグレーションメモリ読み込み (24H)
    Public Sub SIX_Read_Configuration_Memory_24H()

        ' Reads twelve words from table page 0xF8. Words 0 to 7 become Device.bufConfig and words
        ' 8 to 11 become UserID1 to UserID4.
        Dim temp As Integer

        Dim Counter_max As Integer

        If Device.Family = PIC24FK Then
            Counter_max = 8
        Else
            Counter_max = 11
        End If

        Exit_Reset_Vector()

        SIX(&H200F80, 1) 'MOV #0xF8, W0
        SIX(&H880190, 2) 'MOV W0, TBLPAG
        SIX(&HEB0300, 3) 'CLR W6
        ' W7 holds the address of VISI, so each TBLRDL writes straight into VISI. No MOV to VISI
        ' is needed, and only three slots are sent per read.
        SIX(&H207847, 4) 'MOV #VISI, W7
        SIX(&H0, 5)      'NOP

        SIX_NTime(5)

        ' Twelve passes, with W6 advancing by 2 each time, so pass i reads offset 2*i. The index
        ' alone decides where the low 16 bits are stored.
        For i As Integer = 0 To 11

            SIX(&HBA0BB6, 1) 'TBLRDL [W6++], [W7]
            SIX(0, 2)
            SIX(0, 3)
            SIX_NTime(3)

            '取得したデータの内下位16bitを取り出す
            temp = REGOUT(0)

            If i < 8 Then
                Device.bufConfig(i) = temp And &HFFFF
            Else
                ' Indices 8 to 11 map one to one onto UserID1..UserID4. Since i never exceeds 11,
                ' no other case arises.
                Select Case i

                    Case 8
                        Device.UserID1 = temp And &HFFFF

                    Case 9
                        Device.UserID2 = temp And &HFFFF

                    Case 10
                        Device.UserID3 = temp And &HFFFF

                    Case 11
                        Device.UserID4 = temp And &HFFFF

                End Select
            End If
        Next

        ' A single PC reset follows all twelve reads. Nothing inside the loop reloads W6, so it
        ' keeps advancing across passes.
        Reset_Device_Internal_PC()

        ' Only the eight configuration words get byte splits; the user IDs stay whole 16-bit
        ' values.
        Device.BufH(0) = CType((Device.bufConfig(0) >> 8) And &HFF, Byte)
        Device.BufL(0) = CType((Device.bufConfig(0) And &HFF), Byte)
        Device.BufH(1) = CType((Device.bufConfig(1) >> 8) And &HFF, Byte)
        Device.BufL(1) = CType((Device.bufConfig(1) And &HFF), Byte)
        Device.BufH(2) = CType((Device.bufConfig(2) >> 8) And &HFF, Byte)
        Device.BufL(2) = CType((Device.bufConfig(2) And &HFF), Byte)
        Device.BufH(3) = CType((Device.bufConfig(3) >> 8) And &HFF, Byte)
        Device.BufL(3) = CType((Device.bufConfig(3) And &HFF), Byte)
        Device.BufH(4) = CType((Device.bufConfig(4) >> 8) And &HFF, Byte)
        Device.BufL(4) = CType((Device.bufConfig(4) And &HFF), Byte)
        Device.BufH(5) = CType((Device.bufConfig(5) >> 8) And &HFF, Byte)
        Device.BufL(5) = CType((Device.bufConfig(5) And &HFF), Byte)
        Device.BufH(6) = CType((Device.bufConfig(6) >> 8) And &HFF, Byte)
        Device.BufL(6) = CType((Device.bufConfig(6) And &HFF), Byte)
        Device.BufH(7) = CType((Device.bufConfig(7) >> 8) And &HFF, Byte)
        Device.BufL(7) = CType((Device.bufConfig(7) And &HFF), Byte)
    End Sub

    ' コンフィグレーションメモリ読み込み (24FJ)
    Public Function SIX_Read_Configuration_Memory_24FJ() As Boolean

        ' Reads two or three configuration words starting at Config3Mem (or Config2Mem), then
        ' checks the protection flags in bufConfig1. When either flag is clear, it shows a message
        ' and returns False.
        Dim temp As Integer
        Dim CM_Adr_High As Integer
        Dim CM_Adr_Low As Integer
        Dim Adr As Integer
        ' In bufConfig1 these two bits are tested for being set: a cleared bit is treated as
        ' protected.
        Dim CP_bit As Integer = &H2000
        Dim WR_bit As Integer = &H1000

        ' When Config3Mem is positive, three words are read starting there; otherwise two words
        ' are read starting at Config2Mem. Only the low 24 bits of the address are used.
        If Device.Config3Mem > 0 Then
            Adr = (Device.Config3Mem And &HFFFFFF)
        Else
            Adr = (Device.Config2Mem And &HFFFFFF)
        End If
        ' The top address byte is shifted into the literal field of MOV #lit,W0, and the low 16
        ' bits into that of MOV #lit,W6. E.g. Adr = 0x01ABFC gives CM_Adr_High 0x010 (word
        ' 0x200010, MOV #0x01,W0) and CM_Adr_Low 0xABFC0 (word 0x2ABFC6, MOV #0xABFC,W6).
        CM_Adr_High = (Adr >> 12) And &HFF0
        CM_Adr_Low = (Adr << 4) And &HFFFF0

        Exit_Reset_Vector()

        SIX(&H200000 + CM_Adr_High, 1) 'MOV #upper_Adr,W0
        SIX(&H880190, 2)               'MOV W0,TBLPAG
        SIX(&H200006 + CM_Adr_Low, 3)  'MOV #lower_Adr, W6
        SIX(&H207847, 4)               'MOV #VISI, W7
        SIX(&H0, 5)                    'NOP

        SIX_NTime(5)

        SIX(&HBA0BB6, 1) 'TBLRDL [W6++], [W7]
        SIX(&H0, 2)      'NOP
        SIX(&H0, 3)      'NOP
        SIX_NTime(3)

        ' The first read at the start address fills the highest-numbered buffer. Each later read
        ' moves up one word and fills the next lower-numbered buffer, ending at bufConfig1.
        temp = REGOUT(0)

        If Device.Config3Mem > 0 Then
            ' These values are stored exactly as REGOUT returns them, without the 16-bit mask the
            ' other readers apply.
            Device.bufConfig3 = temp
        Else
            Device.bufConfig2 = temp
        End If

        ' From the second read on, a NOP takes slot 1 and TBLRDL moves to slot 2, so four slots
        ' are sent. W6 already points at the next word from the previous post-increment.
        SIX(&H0, 1)      'NOP
        SIX(&HBA0BB6, 2) 'TBLRDL [W6++], [W7]
        SIX(&H0, 3)      'NOP
        SIX(&H0, 4)      'NOP
        SIX_NTime(4)

        temp = REGOUT(0)

        If Device.Config3Mem > 0 Then
            Device.bufConfig2 = temp
        Else
            Device.bufConfig1 = temp
        End If

        If Device.Config3Mem > 0 Then

            SIX(&H0, 1)      'NOP
            SIX(&HBA0BB6, 2) 'TBLRDL [W6++], [W7]
            SIX(&H0, 3)      'NOP
            SIX(&H0, 4)      'NOP
            SIX_NTime(4)

            temp = REGOUT(0)

            Device.bufConfig1 = temp

        End If

        ' As in the 30F readers, a NOP in slot 0 precedes the PC reset.
        SIX(&H0, 0) 'NOP

        Reset_Device_Internal_PC()

        ' Code protection is checked first, so when both bits are clear only the code-protect
        ' message appears. E.g. 0x3F7F passes both tests, 0x1F7F fails the code-protect test and
        ' 0x2F7F fails the write test.
        If (Device.bufConfig1 And CP_bit) <> CP_bit Then
            Language.Info = "デバイスはコードプロテクトされていますので、コードメモリの内容を読み取れません。"
            Language.UpdateInfo()
            Language.UpdateMsg("N")
            Return False
        End If

        If (Device.bufConfig1 And WR_bit) <> WR_bit Then
            Language.Info = "デバイスは書き込み保護されていますので、コードメモリに書き込めません。"
            Language.UpdateInfo()
            Language.UpdateMsg("N")
            Return False
        End If

        ' True only when both flags are set; the configuration buffers are filled either way.
        Return True

    End Function

    ' コンフィグレーションメモリ読み込み (24FK)
    Public Sub SIX_Read_Configuration_Memory_24FK()

        ' Same sequence as the 24H reader, but nine passes all land in bufConfig(0..8) and no user
        ' IDs are read.
        Dim temp As Integer
        Dim Counter_max As Integer

        If Device.Family = PIC24FK Then
            Counter_max = 8
        Else
            Counter_max = 11
        End If

        Exit_Reset_Vector()

        SIX(&H200F80, 1) 'MOV #0xF8, W0
        SIX(&H880190, 2) 'MOV W0, TBLPAG
        SIX(&HEB0300, 3) 'CLR W6
        SIX(&H207847, 4) 'MOV #VISI, W7
        SIX(&H0, 5)      'NOP

        SIX_NTime(5)

        ' Nine passes, with W6 advancing 2 each time, so the words come from offsets 0 to 16 of
        ' page 0xF8.
        For i As Integer = 0 To 8

            SIX(&HBA0BB6, 1) 'TBLRDL [W6++], [W7]
            SIX(0, 2)
            SIX(0, 3)
            SIX_NTime(3)

            '取得したデータの内下位16bitを取り出す
            temp = REGOUT(0)
            Device.bufConfig(i) = temp And &HFFFF

        Next

        Reset_Device_Internal_PC()

        ' All nine words, indices 0 through 8, are split, so bufConfig, BufH and BufL need at
        ' least nine entries.
        Device.BufH(0) = CType((Device.bufConfig(0) >> 8) And &HFF, Byte)
        Device.BufL(0) = CType((Device.bufConfig(0) And &HFF), Byte)
        Device.BufH(1) = CType((Device.bufConfig(1) >> 8) And &HFF, Byte)
        Device.BufL(1) = CType((Device.bufConfig(1) And &HFF), Byte)
        Device.BufH(2) = CType((Device.bufConfig(2) >> 8) And &HFF, Byte)
        Device.BufL(2) = CType((Device.bufConfig(2) And &HFF), Byte)
        Device.BufH(3) = CType((Device.bufConfig(3) >> 8) And &HFF, Byte)
        Device.BufL(3) = CType((Device.bufConfig(3) And &HFF), Byte)
        Device.BufH(4) = CType((Device.bufConfig(4) >> 8) And &HFF, Byte)
        Device.BufL(4) = CType((Device.bufConfig(4) And &HFF), Byte)
        Device.BufH(5) = CType((Device.bufConfig(5) >> 8) And &HFF, Byte)
        Device.BufL(5) = CType((Device.bufConfig(5) And &HFF), Byte)
        Device.BufH(6) = CType((Device.bufConfig(6) >> 8) And &HFF, Byte)
        Device.BufL(6) = CType((Device.bufConfig(6) And &HFF), Byte)
        Device.BufH(7) = CType((Device.bufConfig(7) >> 8) And &HFF, Byte)
        Device.BufL(7) = CType((Device.bufConfig(7) And &HFF), Byte)
        Device.BufH(8) = CType((Device.bufConfig(8) >> 8) And &HFF, Byte)
        Device.BufL(8) = CType((Device.bufConfig(8) And &HFF), Byte)
    End Sub

    ' デバイスID読み込み (30F)
    Public Sub SIX_Read_DeviceID()

        ' Reads two words from table page 0xFF at offsets 0 and 2. It combines them into
        ' Device.DeviceIDTemp and keeps the second as the revision text.
        Dim ID_Data(1) As Integer

        Exit_Reset_Vector()

        ' 0x200FF0 puts the literal 0xFF into W0 for TBLPAG. W7 is cleared so, as in the 30F
        ' configuration read, each word lands in W0 and is then copied to VISI.
        SIX(&H200FF0, 1) 'MOV #0xFF, W0
        SIX(&H880190, 2) 'MOV W0, TBLPAG
        SIX(&HEB0300, 3) 'CLR W6
        SIX(&HEB0380, 4) 'CLR W7
        SIX(&H0, 5)      'NOP

        SIX_NTime(5)

        For i As Integer = 0 To 1

            SIX(&HBA0BB6, 1) 'TBLRDL [W6++], [W7]
            SIX(&H0, 2)
            SIX(&H0, 3)
            SIX(&H883C20, 4) 'MOV W0, VISI
            SIX(&H0, 5)

            SIX_NTime(5)

            '取得したデータの内下位16bitを取り出す
            Dim temp As Integer = REGOUT(0)

            ' The first pass gives the upper word and the second the lower one; this order depends
            ' on W6 starting at 0 and increasing.
            If i = 0 Then
                ID_Data(0) = temp And &HFFFF 'upper
            End If

            If i = 1 Then
                ID_Data(1) = temp And &HFFFF 'lower
            End If

            SIX(&H0, 0) 'NOP
            Reset_Device_Internal_PC()

        Next

        ' The upper word is shifted into bits 16 to 31, the lower word is added, and the result is
        ' masked; e.g. 0x0041 and 0x1003 give 0x00411003 before DeviceIDmask. The shifted value
        ' has zero low bits, so adding a 16-bit word cannot overflow, even when an upper word
        ' above 0x7FFF makes the Integer negative.
        Device.DeviceIDTemp = CInt(((ID_Data(0) << 16) + ID_Data(1))) And Device.DeviceIDmask

        'リビジョンID
        Device.DevIDrev = Dec2Hex(ID_Data(1), 4)

    End Sub


    ' デバイスID読み込み (24H)
    Public Sub SIX_Read_DeviceID_24H()

        ' Same two-word device ID read as SIX_Read_DeviceID. Here W7 points at VISI, so each word
        ' needs three slots and one PC reset follows both words.
        Dim ID_Data(1) As Integer

        Exit_Reset_Vector()

        SIX(&H200FF0, 1) 'MOV #0xFF, W0
        SIX(&H880190, 2) 'MOV W0, TBLPAG
        ' 0x200006 is the literal MOV form with a zero literal, loading W6 with 0 just as CLR does
        ' in the 30F routine.
        SIX(&H200006, 3) 'MOV #0, W6
        SIX(&H207847, 4) 'MOV #VISI, W7
        SIX(&H0, 5)      'NOP

        SIX_NTime(5)

        For i As Integer = 0 To 1

            SIX(&HBA0BB6, 1) 'TBLRDL [W6++], [W7]
            SIX(&H0, 2)
            SIX(&H0, 3)
            SIX_NTime(3)

            '取得したデータの内下位16bitを取り出す
            Dim temp As Integer = REGOUT(0)

            If i = 0 Then
                ID_Data(0) = temp And &HFFFF 'upper
            End If

            If i = 1 Then
                ID_Data(1) = temp And &HFFFF 'lower
            End If

        Next

        Reset_Device_Internal_PC()

        ' Same combination as in SIX_Read_DeviceID, e.g. upper 0x4210 and lower 0x0003 give
        ' 0x42100003 before the mask.
        Device.DeviceIDTemp = CInt(((ID_Data(0) << 16) + ID_Data(1))) And Device.DeviceIDmask

        'リビジョンID
        Device.DevIDrev = Dec2Hex(ID_Data(1), 4)

    End Sub

    ' デバイスID読み込み(24F)
    Public Sub SIX_Read_DeviceID_24F()

        ' Unrolled form of the 24H device ID read. It uses the same setup and two TBLRDL batches
        ' written out in sequence, with one REGOUT after each.
        Dim ID_Data(1) As Integer

        Exit_Reset_Vector()

        ' TBLPAGレジスタにアドレスの上位8ビットを設定
        SIX(&H200FF0, 1) 'MOV #0xFF, W0
        SIX(&H880190, 2) 'MOV W0,TBLPAG

        ' Wnレジスタに下位16ビットのアドレスを設定
        SIX(&H200006, 3) 'MOV #0, W6
        SIX(&H207847, 4) 'MOV #VISI, W7

        SIX(&H0, 5)      'NOP

        SIX_NTime(5)

        ' デバイスID上位読み込み 
        SIX(&HBA0BB6, 1) 'TBLRDL [W6++], [W7]
        SIX(&H0, 2)      'NOP
        SIX(&H0, 3)      'NOP
        SIX_NTime(3)

        '取得したデータの内下位16bitを取り出す
        Dim temp As Integer = REGOUT(0)

        ' After this read W6 has advanced by 2. The next TBLRDL, queued again from slot 1,
        ' therefore reads the lower ID word without reloading the address.
        ID_Data(0) = temp And &HFFFF 'upper

        ' デバイスID下位読み込み
        SIX(&HBA0BB6, 1) 'TBLRDL [W6++], [W7]
        SIX(&H0, 2)      'NOP
        SIX(&H0, 3)      'NOP
        SIX_NTime(3)

        '取得したデータの内下位16bitを取り出す
        temp = REGOUT(0)

        ID_Data(1) = temp And &HFFFF 'lower

        ' One PC reset after both words, as in the 24H routine.
        Reset_Device_Internal_PC()

        Device.DeviceIDTemp = CInt(((ID_Data(0) << 16) + ID_Data(1))) And Device.DeviceIDmask

        'リビジョンID
        Device.DevIDrev = Dec2Hex(ID_Data(1), 4)

    End Sub


    ' ユニットID読み込み(30F)
    Public Sub SIX_Read_UnitID()

        ' Reads 32 unit ID values of 24 bits each from program address 0x8005C0, four values per
        ' pass over eight passes. Each pass reads W0 to W5 back through VISI and reassembles them
        ' into Device.UnitID.
        Dim Adr_High As Integer
        Dim Adr_Low As Integer
        Dim Adr As Integer

        Dim bufUnitID(11) As Byte

        Exit_Reset_Vector()

        Adr = &H8005C0
        ' For 0x8005C0 the top byte 0x80 becomes 0x800, giving 0x200800 (MOV #0x80,W0). The low
        ' part 0x05C00 gives 0x205C06 (MOV #0x05C0,W6).
        Adr_High = (Adr >> 12) And &HFF0
        Adr_Low = (Adr << 4) And &HFFFF0

        SIX(&H200000 + Adr_High, 1) 'MOV #upper_Adr,W0
        SIX(&H880190, 2)            'MOV W0,TBLPAG
        SIX(&H200006 + Adr_Low, 3)  'MOV #lower_Adr, W6
        ' Only the three address-setup slots are sent here; the first batch inside the loop starts
        ' again at slot 1.
        SIX_NTime(3)

        For l As Integer = 0 To 7

            ' W7 is cleared each pass, so the table reads store into data memory from address 0
            ' upward, where W0 onward are mapped. W6 is never reloaded, so each pass continues
            ' where the last one stopped.
            SIX(&HEB0380, 1)   'CLR W7
            SIX(&H0, 2)        'NOP
            ' This TBLRDL leaves W6 in place, so the next TBLRDH.B reads the upper byte of the
            ' same program word. [++W6] then steps to the next word's upper byte before TBLRDL
            ' [W6++] reads that word's low 16 bits. Byte reads advance W7 by 1 and word reads by
            ' 2.
            SIX(&HBA1B96, 3)   'TBLRDL [W6],[W7++]
            SIX(&H0, 4)        'NOP
            SIX(&H0, 5)        'NOP
            SIX(&HBADBB6, 6)   'TBLRDH.B [W6++],[W7++]
            SIX(&H0, 7)        'NOP
            SIX(&H0, 8)        'NOP
            SIX(&HBADBD6, 9)   'TBLRDH.B [++W6],[W7++]
            SIX(&H0, 10)       'NOP
            SIX(&H0, 11)       'NOP
            SIX(&HBA1BB6, 12)  'TBLRDL [W6++],[W7++]
            SIX(&H0, 13)       'NOP
            SIX(&H0, 14)       'NOP
            SIX(&HBBA1B96, 15)
            SIX(&H0, 16)       'NOP
            SIX(&H0, 17)       'NOP
            SIX(&HBADBB6, 18)  'TBLRDH.B [W6++],[W7++]
            SIX(&H0, 19)       'NOP
            SIX(&H0, 20)       'NOP
            SIX(&HBADBD6, 21)  'TBLRDH.B [++W6],[W7++]
            SIX(&H0, 22)       'NOP
            SIX(&H0, 23)       'NOP
            SIX(&HBA0BB6, 24)  'TBLRDL [W6++],[W7]
            SIX(&H0, 25)       'NOP
            SIX(&H0, 26)       'NOP
            SIX(&H883C20, 27)  'MOV W0,VISI
            SIX(&H0, 28)
            ' All 28 queued slots are sent before the first REGOUT, which returns the W0 value
            ' moved to VISI in slot 27.
            SIX_NTime(28)

            Dim temp As Integer
            temp = REGOUT(0)

            ' W0 holds the low 16 bits of the first program word and W1's low byte holds its upper
            ' byte, so bufUnitID(0..2) rebuild that word. E.g. W0 = 0x1234 and W1 = 0xAB56 give
            ' UnitID 0x561234, and 0xAB becomes the top byte of the second value.
            bufUnitID(1) = temp >> 8 And &HFF
            bufUnitID(2) = temp And &HFF

            ' Each remaining register is fetched by a three-slot batch that moves Wn to VISI,
            ' followed by REGOUT.
            SIX(&H0, 1)
            SIX(&H883C21, 2) 'MOV W1,VISI
            SIX(&H0, 3)
            SIX_NTime(3)

            temp = REGOUT(0)
            bufUnitID(3) = temp >> 8 And &HFF
            bufUnitID(0) = temp And &HFF

            SIX(&H0, 1)
            SIX(&H883C22, 2) 'MOV W2,VISI
            SIX(&H0, 3)
            SIX_NTime(3)

            temp = REGOUT(0)
            bufUnitID(4) = temp >> 8 And &HFF
            bufUnitID(5) = temp And &HFF

            SIX(&H0, 1)
            SIX(&H883C23, 2) 'MOV W3,VISI
            SIX(&H0, 3)
            SIX_NTime(3)

            temp = REGOUT(0)
            bufUnitID(7) = temp >> 8 And &HFF
            bufUnitID(8) = temp And &HFF

            SIX(&H0, 1)
            SIX(&H883C24, 2) 'MOV W4,VISI
            SIX(&H0, 3)
            SIX_NTime(3)

            ' W4 plays the role W1 had: its low byte tops the third value, built with W3, and its
            ' high byte tops the fourth, built with W5.
            temp = REGOUT(0)
            bufUnitID(9) = temp >> 8 And &HFF
            bufUnitID(6) = temp And &HFF

            SIX(&H0, 1)
            SIX(&H883C25, 2) 'MOV W5,VISI
            SIX(&H0, 3)
            SIX_NTime(3)

            temp = REGOUT(0)
            bufUnitID(10) = (temp >> 8) And &HFF
            bufUnitID(11) = temp And &HFF

            SIX(&H0, 0) 'NOP
            Reset_Device_Internal_PC()

            ' Pass l fills UnitID(4*l) to UnitID(4*l+3), so the eight passes write indices 0 to
            ' 31. The bytes widen to Integer in the products, so each value stays within 0 to
            ' 0xFFFFFF.
            Device.UnitID(l * 4) = bufUnitID(0) * &H10000 + bufUnitID(1) * &H100 + bufUnitID(2)                       '0
            Device.UnitID(l * 4 + 1) = bufUnitID(3) * &H10000 + bufUnitID(4) * &H100 + bufUnitID(5)                   '1
            Device.UnitID(l * 4 + 2) = bufUnitID(6) * &H10000 + bufUnitID(7) * &H100 + bufUnitID(8)                   '2
            Device.UnitID(l * 4 + 3) = bufUnitID(9) * &H10000 + bufUnitID(10) * &H100 + bufUnitID(11)                 '3

        Next

    End Sub

    ' ユニットID読み込みIDead_Bug_version (30F)
    Public Sub SIX_Read_UnitID_BB()

        ' Same unit ID read as SIX_Read_UnitID, but all eight passes are queued as one stream with
        ' REGOUT slots interleaved. The stream is written and read back through SerialPort in one
        ' go, and the register values are then rebuilt from sampled bits.
        Dim Adr_High As Integer
        Dim Adr_Low As Integer
        Dim Adr As Integer
        Dim str_bin As String
        Dim i As Integer
        Dim temp As Integer
        Dim Start As Integer
        Dim Finish As Integer

        Dim mask_UnitID_high As Integer
        Dim Out_Data_UnitID As String = ""
        ' The mask decides how a sample is compared with _Data_Out_Hi. With _Data_Out_Hi = 0x04, a
        ' sample counts as 1 when that bit is set (0x06 passes). With _Data_Out_Hi = 0 and
        ' _Data_Out_Lo = 0x04, it counts as 1 when that bit is clear (0x00 passes, 0x04 fails).
        If Writer._Data_Out_Hi > 0 Then
            mask_UnitID_high = Writer._Data_Out_Hi
        Else
            mask_UnitID_high = Writer._Data_Out_Lo
        End If

        Exit_Reset_Vector()

        Adr = &H8005C0
        Adr_High = (Adr >> 12) And &HFF0
        Adr_Low = (Adr << 4) And &HFFFF0

        SIX(&H200000 + Adr_High, 1) 'MOV #upper_Adr,W0
        SIX(&H880190, 2)            'MOV W0,TBLPAG
        SIX(&H200006 + Adr_Low, 3)  'MOV #lower_Adr, W6
        SIX_NTime(3)

        For l As Integer = 0 To 7

            ' Each pass takes 52 consecutive slots, so pass l uses slots 52*l+1 to 52*l+52 and the
            ' whole stream runs from slot 1 to slot 416.
            Dim Out_Count_Unit_ID As Integer = l * 52

            SIX(&HEB0380, Out_Count_Unit_ID + 1)  'CLR W7
            SIX(&H0, Out_Count_Unit_ID + 2)       'NOP
            SIX(&HBA1B96, Out_Count_Unit_ID + 3)  'TBLRDL [W6],[W7++]
            SIX(&H0, Out_Count_Unit_ID + 4)       'NOP
            SIX(&H0, Out_Count_Unit_ID + 5)       'NOP
            SIX(&HBADBB6, Out_Count_Unit_ID + 6)  'TBLRDH.B [W6++],[W7++]
            SIX(&H0, Out_Count_Unit_ID + 7)       'NOP
            SIX(&H0, Out_Count_Unit_ID + 8)       'NOP
            SIX(&HBADBD6, Out_Count_Unit_ID + 9)  'TBLRDH.B [++W6],[W7++]
            SIX(&H0, Out_Count_Unit_ID + 10)      'NOP
            SIX(&H0, Out_Count_Unit_ID + 11)      'NOP
            SIX(&HBA1BB6, Out_Count_Unit_ID + 12) 'TBLRDL [W6++],[W7++]
            SIX(&H0, Out_Count_Unit_ID + 13)      'NOP
            SIX(&H0, Out_Count_Unit_ID + 14)      'NOP
            SIX(&HBBA1B96, Out_Count_Unit_ID + 15)
            SIX(&H0, Out_Count_Unit_ID + 16)      'NOP
            SIX(&H0, Out_Count_Unit_ID + 17)      'NOP
            SIX(&HBADBB6, Out_Count_Unit_ID + 18) 'TBLRDH.B [W6++],[W7++]
            SIX(&H0, Out_Count_Unit_ID + 19)      'NOP
            SIX(&H0, Out_Count_Unit_ID + 20)      'NOP
            SIX(&HBADBD6, Out_Count_Unit_ID + 21) 'TBLRDH.B [++W6],[W7++]
            SIX(&H0, Out_Count_Unit_ID + 22)      'NOP
            SIX(&H0, Out_Count_Unit_ID + 23)      'NOP
            SIX(&HBA0BB6, Out_Count_Unit_ID + 24) 'TBLRDL [W6++],[W7]
            SIX(&H0, Out_Count_Unit_ID + 25)      'NOP
            SIX(&H0, Out_Count_Unit_ID + 26)      'NOP
            SIX(&H883C20, Out_Count_Unit_ID + 27) 'MOV W0,VISI
            SIX(&H0, Out_Count_Unit_ID + 28)
            ' Here REGOUT is given a slot number rather than 0 and its return value is not used.
            ' The register value is decoded later from the received buffer at this slot's
            ' position.
            REGOUT(Out_Count_Unit_ID + 29)
            SIX(&H0, Out_Count_Unit_ID + 30)
            SIX(&H883C21, Out_Count_Unit_ID + 31) 'MOV W1,VISI
            SIX(&H0, Out_Count_Unit_ID + 32)
            REGOUT(Out_Count_Unit_ID + 33)
            SIX(&H0, Out_Count_Unit_ID + 34)
            SIX(&H883C22, Out_Count_Unit_ID + 35) 'MOV W2,VISI
            SIX(&H0, Out_Count_Unit_ID + 36)
            REGOUT(Out_Count_Unit_ID + 37)
            SIX(&H0, Out_Count_Unit_ID + 38)
            SIX(&H883C23, Out_Count_Unit_ID + 39) 'MOV W3,VISI
            SIX(&H0, Out_Count_Unit_ID + 40)
            REGOUT(Out_Count_Unit_ID + 41)
            SIX(&H0, Out_Count_Unit_ID + 42)
            SIX(&H883C24, Out_Count_Unit_ID + 43) 'MOV W4,VISI
            SIX(&H0, Out_Count_Unit_ID + 44)
            REGOUT(Out_Count_Unit_ID + 45)
            SIX(&H0, Out_Count_Unit_ID + 46)
            SIX(&H883C25, Out_Count_Unit_ID + 47) 'MOV W5,VISI
            SIX(&H0, Out_Count_Unit_ID + 48)
            REGOUT(Out_Count_Unit_ID + 49)
            SIX(&H0, Out_Count_Unit_ID + 50)
            ' Where SIX_Read_UnitID calls Reset_Device_Internal_PC, this stream instead queues
            ' GOTO and a NOP as part of the same stream.
            SIX(&H40100, Out_Count_Unit_ID + 51)  'GOTO 0x100
            SIX(&H0, Out_Count_Unit_ID + 52)
        Next

        ' The stream takes 56 bytes per slot, and 416 slots × 56 = 23296. The same count is read
        ' back, and the decoding below indexes FT_In_Buffer by those positions.
        SerialPort.Write_Data_Bytes(23296)
        SerialPort.Read_Data_Bytes(23296)

        For l As Integer = 0 To 7

            Dim bufUnitID(11) As Byte

            Start = l * 8
            ' Finish is the byte offset of pass l's 52 slots, l × 52 × 56, e.g. 2912 for l = 1.
            Finish = l * 56 * 52

            '１バイト目
            Out_Data_UnitID = ""
            ' 1568 is 28 × 56, the offset of slot 29 where W0's REGOUT sits within the pass.
            ' Samples from +0x19 to +0x37 in steps of 2 give 16 bits. Each new bit is prepended,
            ' so the sample at +25 becomes bit 0 and the one at +55 becomes bit 15.
            For i = 1568 + (Finish + &H19) To 1568 + (Finish + &H37) Step 2

                temp = SerialPort.FT_In_Buffer(i)
                '０または１の判定
                If (temp And mask_UnitID_high) = Writer._Data_Out_Hi Then
                    str_bin = "1"
                Else
                    str_bin = "0"
                End If
                Out_Data_UnitID = str_bin & Out_Data_UnitID
            Next

            ' The 16-character binary string converts to 0..0xFFFF, and its bytes are placed
            ' exactly as SIX_Read_UnitID places W0.
            temp = Convert.ToInt32(Out_Data_UnitID, 2)
            bufUnitID(1) = CType((temp >> 8) And &HFF, Byte)
            bufUnitID(2) = CType((temp And &HFF), Byte)

            '2バイト目
            Out_Data_UnitID = ""
            ' 1792 = 32 × 56, the offset of the slot 33 REGOUT for W1. The later bases 2016, 2240,
            ' 2464 and 2688 likewise match slots 37, 41, 45 and 49 for W2 to W5.
            For i = 1792 + (Finish + &H19) To 1792 + (Finish + &H37) Step 2

                temp = SerialPort.FT_In_Buffer(i)
                '０または１の判定
                If (temp And mask_UnitID_high) = Writer._Data_Out_Hi Then
                    str_bin = "1"
                Else
                    str_bin = "0"
                End If
                Out_Data_UnitID = str_bin & Out_Data_UnitID
            Next

            temp = Convert.ToInt32(Out_Data_UnitID, 2)
            bufUnitID(3) = CType((temp >> 8) And &HFF, Byte)
            bufUnitID(0) = CType((temp And &HFF), Byte)

            '3バイト目
            Out_Data_UnitID = ""
            For i = 2016 + (Finish + &H19) To 2016 + (Finish + &H37) Step 2

                temp = SerialPort.FT_In_Buffer(i)
                '０または１の判定
                If (temp And mask_UnitID_high) = Writer._Data_Out_Hi Then
                    str_bin = "1"
                Else
                    str_bin = "0"
                End If
                Out_Data_UnitID = str_bin & Out_Data_UnitID
            Next

            temp = Convert.ToInt32(Out_Data_UnitID, 2)
            bufUnitID(4) = CType((temp >> 8) And &HFF, Byte)
            bufUnitID(5) = CType((temp And &HFF), Byte)

            '4バイト目
            Out_Data_UnitID = ""
            For i = 2240 + (Finish + &H19) To 2240 + (Finish + &H37) Step 2

                temp = SerialPort.FT_In_Buffer(i)
                '０または１の判定
                If (temp And mask_UnitID_high) = Writer._Data_Out_Hi Then
                    str_bin = "1"
                Else
                    str_bin = "0"
                End If
                Out_Data_UnitID = str_bin & Out_Data_UnitID
            Next

            temp = Convert.ToInt32(Out_Data_UnitID, 2)
            bufUnitID(7) = CType((temp >> 8) And &HFF, Byte)
            bufUnitID(8) = CType((temp And &HFF), Byte)

            '5バイト目
            Out_Data_UnitID = ""
            For i = 2464 + (Finish + &H19) To 2464 + (Finish + &H37) Step 2

                temp = SerialPort.FT_In_Buffer(i)
                '０または１の判定
                If (temp And mask_UnitID_high) = Writer._Data_Out_Hi Then
                    str_bin = "1"
                Else
                    str_bin = "0"
                End If
                Out_Data_UnitID = str_bin & Out_Data_UnitID
            Next

            temp = Convert.ToInt32(Out_Data_UnitID, 2)
            bufUnitID(9) = CType((temp >> 8) And &HFF, Byte)
            bufUnitID(6) = CType((temp And &HFF), Byte)

            '6バイト目
            Out_Data_UnitID = ""
            For i = 2688 + (Finish + &H19) To 2688 + (Finish + &H37) Step 2

                temp = SerialPort.FT_In_Buffer(i)
                '０または１の判定
                If (temp And mask_UnitID_high) = Writer._Data_Out_Hi Then
                    str_bin = "1"
                Else
                    str_bin = "0"
                End If
                Out_Data_UnitID = str_bin & Out_Data_UnitID
            Next

            temp = Convert.ToInt32(Out_Data_UnitID, 2)
            bufUnitID(10) = CType((temp >> 8) And &HFF, Byte)
            bufUnitID(11) = CType((temp And &HFF), Byte)

            ' Same 24-bit assembly as SIX_Read_UnitID, filling UnitID(4*l) to UnitID(4*l+3).
            Device.UnitID(l * 4) = bufUnitID(0) * &H10000 + bufUnitID(1) * &H100 + bufUnitID(2)                       '0
            Device.UnitID(l * 4 + 1) = bufUnitID(3) * &H10000 + bufUnitID(4) * &H100 + bufUnitID(5)                   '1
            Device.UnitID(l * 4 + 2) = bufUnitID(6) * &H10000 + bufUnitID(7) * &H100 + bufUnitID(8)                   '2
            Device.UnitID(l * 4 + 3) = bufUnitID(9) * &H10000 + bufUnitID(10) * &H100 + bufUnitID(11)

        Next

    End Sub

    ' データメモリ読み込み
    Public Sub SIX_Read_Data_EEPROM()

        ' Reads data EEPROM from table page 0x7F starting at Device.DataMemAdr, four 16-bit words
        ' per pass, into EEDataInDevice. It advances the main form's progress bar and pumps
        ' pending messages on every pass.
        Dim Adr_Low As Integer

        ' << binds tighter than And, so the low 16 bits of DataMemAdr move into the literal field.
        ' E.g. 0xFC00 gives 0xFC000 and the word 0x2FC006, MOV #0xFC00,W6.
        Adr_Low = (Device.DataMemAdr) << 4 And &HFFFF0

        Exit_Reset_Vector()

        ' TBLPAGレジスタにアドレスの上位8ビットを設定
        SIX(&H2007F0, 1) 'MOV #0x7F,W0
        SIX(&H880190, 2) 'MOV W0,TBLPAG

        ' Wnレジスタに下位16ビットのアドレスを設定
        SIX(&H200006 + Adr_Low, 3) 'MOV #lower_Adr, W6
        SIX_NTime(3)

        My.Forms.Main.ProgBarSet(0, CInt(Device.DataMem / 4), 0, 2)

        ' The upper bound is inclusive, and DataMem / 4 is a floating division rounded by CInt. So
        ' DataMem = 1024 gives l = 0 to 256, which is 257 passes, the last one writing index 4109.
        For l As Integer = 0 To CInt(Device.DataMem / 4)

            My.Forms.Main.ProgBarStart(l)

            ' W7 is cleared and each word read steps it by 2, so the four TBLRDL results land in
            ' W0 to W3. W6 advances 8 per pass and is never reloaded, so passes read consecutive
            ' words.
            SIX(&HEB0380, 1)   'CLR W7
            SIX(&H0, 2)        'NOP
            SIX(&HBA1BB6, 3)   'TBLRDL [W6++],[W7++]
            SIX(&H0, 4)        'NOP
            SIX(&H0, 5)        'NOP
            SIX(&HBA1BB6, 6)   'TBLRDL [W6++],[W7++]
            SIX(&H0, 7)        'NOP
            SIX(&H0, 8)        'NOP
            SIX(&HBA1BB6, 9)   'TBLRDL [W6++],[W7++]
            SIX(&H0, 10)       'NOP
            SIX(&H0, 11)       'NOP
            SIX(&HBA1BB6, 12)  'TBLRDL [W6++],[W7++]
            SIX(&H0, 13)       'NOP
            SIX(&H0, 14)       'NOP
            SIX(&H883C20, 15)  'MOV W0,VISI
            SIX(&H0, 16)       'NOP

            SIX_NTime(16)

            Dim temp As Integer
            temp = REGOUT(0)

            ' Each word takes four entries of EEDataInDevice with its low byte first. Pass l
            ' writes l*16 + 0,1 for W0, +4,5 for W1, +8,9 for W2 and +12,13 for W3; offsets 2,3,
            ' 6,7 and so on are left untouched here.
            EEDataInDevice(l * 16) = CType((temp And &HFF), Byte)
            EEDataInDevice(l * 16 + 1) = CType(((temp >> 8) And &HFF), Byte)

            SIX(&H0, 1)        'NOP
            SIX(&H883C21, 2)   'MOV W1,VISI
            SIX(&H0, 3)        'NOP

            SIX_NTime(3)

            temp = REGOUT(0)

            EEDataInDevice(l * 16 + 4) = CType((temp And &HFF), Byte)
            EEDataInDevice(l * 16 + 5) = CType(((temp >> 8) And &HFF), Byte)

            SIX(&H0, 1)        'NOP
            SIX(&H883C22, 2)   'MOV W2,VISI
            SIX(&H0, 3)        'NOP

            SIX_NTime(3)

            temp = REGOUT(0)

            EEDataInDevice(l * 16 + 8) = CType((temp And &HFF), Byte)
            EEDataInDevice(l * 16 + 9) = CType(((temp >> 8) And &HFF), Byte)

            SIX(&H0, 1)        'NOP
            SIX(&H883C23, 2)   'MOV W3,VISI
            SIX(&H0, 3)        'NOP

            SIX_NTime(3)

            temp = REGOUT(0)

            EEDataInDevice(l * 16 + 12) = CType((temp And &HFF), Byte)
            EEDataInDevice(l * 16 + 13) = CType(((temp >> 8) And &HFF), Byte)

            SIX(&H0, 0)
            Reset_Device_Internal_PC()

            ' DoEvents lets the form process pending messages between passes, keeping the progress
            ' bar current.
            Application.DoEvents()

        Next

        My.Forms.Main.ProgBarStop()

    End Sub


    ' データメモリ読み込み(BBバージョン)
    Public Sub SIX_Read_Data_EEPROM_BB()

        ' Same EEPROM read as SIX_Read_Data_EEPROM, but each outer pass queues sixteen four-word
        ' reads as one stream. The stream is exchanged through SerialPort, and each word is
        ' decoded from sampled bits.
        Dim Adr_Low As Integer
        Dim str_bin As String
        Dim i As Integer
        Dim temp As Integer
        Dim Start As Integer
        Dim Finish As Integer

        Dim mask_UnitID_high As Integer
        Dim Out_Data_UnitID As String = ""
        ' Same sample test as in SIX_Read_UnitID_BB: with a positive _Data_Out_Hi the mask is that
        ' value, otherwise _Data_Out_Lo.
        If Writer._Data_Out_Hi > 0 Then
            mask_UnitID_high = Writer._Data_Out_Hi
        Else
            mask_UnitID_high = Writer._Data_Out_Lo
        End If

        Adr_Low = (Device.DataMemAdr) << 4 And &HFFFF0

        Exit_Reset_Vector()

        ' TBLPAGレジスタにアドレスの上位8ビットを設定
        SIX(&H2007F0, 1) 'MOV #0x7F,W0
        SIX(&H880190, 2) 'MOV W0,TBLPAG

        ' Wnレジスタに下位16ビットのアドレスを設定
        SIX(&H200006 + Adr_Low, 3) 'MOV #lower_Adr, W6
        SIX_NTime(3)

        My.Forms.Main.ProgBarSet(0, CInt(Device.DataMem / 4), 0, 2)

        ' l advances by 16 and the inner j covers 16 reads, so l + j stands for the pass number of
        ' SIX_Read_Data_EEPROM. With DataMem = 1024, l runs 0, 16, ..., 256, which is 17 outer
        ' passes.
        For l As Integer = 0 To CInt(Device.DataMem / 4) Step 16

            Writer.FT_Reset()

            My.Forms.Main.ProgBarStart(l)

            For j As Integer = 0 To 15

                ' Each read takes 32 slots (j × 0x20), so one block spans slots 1 to 512.
                Dim Out_Count_Unit_ID As Integer = j * &H20

                SIX(&HEB0380, Out_Count_Unit_ID + 1)  'CLR W7
                SIX(&H0, Out_Count_Unit_ID + 2)       'NOP
                SIX(&HBA1BB6, Out_Count_Unit_ID + 3)  'TBLRDL [W6++],[W7++]
                SIX(&H0, Out_Count_Unit_ID + 4)       'NOP
                SIX(&H0, Out_Count_Unit_ID + 5)       'NOP
                SIX(&HBA1BB6, Out_Count_Unit_ID + 6)  'TBLRDL [W6++],[W7++]
                SIX(&H0, Out_Count_Unit_ID + 7)       'NOP
                SIX(&H0, Out_Count_Unit_ID + 8)       'NOP
                SIX(&HBA1BB6, Out_Count_Unit_ID + 9)  'TBLRDL [W6++],[W7++]
                SIX(&H0, Out_Count_Unit_ID + 10)      'NOP
                SIX(&H0, Out_Count_Unit_ID + 11)      'NOP
                SIX(&HBA1BB6, Out_Count_Unit_ID + 12) 'TBLRDL [W6++],[W7++]
                SIX(&H0, Out_Count_Unit_ID + 13)      'NOP
                SIX(&H0, Out_Count_Unit_ID + 14)      'NOP
                SIX(&H883C20, Out_Count_Unit_ID + 15) 'MOV W0,VISI
                SIX(&H0, Out_Count_Unit_ID + 16)      'NOP
                ' The REGOUT slots 17, 21, 25 and 29 in each group carry W0 to W3, and their
                ' positions set the buffer offsets used in decoding.
                REGOUT(Out_Count_Unit_ID + 17)
                SIX(&H0, Out_Count_Unit_ID + 18)      'NOP
                SIX(&H883C21, Out_Count_Unit_ID + 19) 'MOV W1,VISI
                SIX(&H0, Out_Count_Unit_ID + 20)      'NOP
                REGOUT(Out_Count_Unit_ID + 21)
                SIX(&H0, Out_Count_Unit_ID + 22)      'NOP
                SIX(&H883C22, Out_Count_Unit_ID + 23) 'MOV W2,VISI
                SIX(&H0, Out_Count_Unit_ID + 24)      'NOP
                REGOUT(Out_Count_Unit_ID + 25)
                SIX(&H0, Out_Count_Unit_ID + 26)      'NOP
                SIX(&H883C23, Out_Count_Unit_ID + 27) 'MOV W3,VISI
                SIX(&H0, Out_Count_Unit_ID + 28)      'NOP
                REGOUT(Out_Count_Unit_ID + 29)
                SIX(&H0, Out_Count_Unit_ID + 30)      'NOP
                SIX(&H40100, Out_Count_Unit_ID + 31)  'GOTO 0x100
                SIX(&H0, Out_Count_Unit_ID + 32)      'NOP

                Application.DoEvents()
            Next
            ' 512 slots × 56 bytes = 28672, the amount sent and read back per block.
            SerialPort.Write_Data_Bytes(28672)
            SerialPort.Read_Data_Bytes(28672)

            For j As Integer = 0 To 15

                Start = j * 16
                ' Finish = j × 32 × 56 = j × 1792 is the byte offset of read j, and Start = j × 16
                ' is its place in EEDataInDevice.
                Finish = j * 56 * 32
                '１ワード目１バイト目
                Out_Data_UnitID = ""
                ' 896 = 16 × 56 is the offset of slot 17 (W0); 1120, 1344 and 1568 are slots 21,
                ' 25 and 29 for W1 to W3. As before, sixteen samples are taken and the first
                ' becomes bit 0.
                For i = 896 + (Finish + &H19) To 896 + (Finish + &H37) Step 2

                    temp = SerialPort.FT_In_Buffer(i)
                    '０または１の判定
                    If (temp And mask_UnitID_high) = Writer._Data_Out_Hi Then
                        str_bin = "1"
                    Else
                        str_bin = "0"
                    End If
                    Out_Data_UnitID = str_bin & Out_Data_UnitID
                Next
                temp = Convert.ToInt32(Out_Data_UnitID, 2)

                ' l*16 + Start equals (l + j) × 16, so the bytes land where pass l + j of
                ' SIX_Read_Data_EEPROM would put them, low byte first.
                EEDataInDevice(l * 16 + Start) = CType((temp And &HFF), Byte)
                EEDataInDevice(l * 16 + 1 + Start) = CType(((temp >> 8) And &HFF), Byte)

                '１ワード目２バイト目
                Out_Data_UnitID = ""
                For i = 1120 + (Finish + &H19) To 1120 + (Finish + &H37) Step 2

                    temp = SerialPort.FT_In_Buffer(i)
                    '０または１の判定
                    If (temp And mask_UnitID_high) = Writer._Data_Out_Hi Then
                        str_bin = "1"
                    Else
                        str_bin = "0"
                    End If
                    Out_Data_UnitID = str_bin & Out_Data_UnitID
                Next
                temp = Convert.ToInt32(Out_Data_UnitID, 2)

                EEDataInDevice(l * 16 + 4 + Start) = CType((temp And &HFF), Byte)
                EEDataInDevice(l * 16 + 5 + Start) = CType(((temp >> 8) And &HFF), Byte)

                '２ワード目１バイト目
                Out_Data_UnitID = ""
                For i = 1344 + (Finish + &H19) To 1344 + (Finish + &H37) Step 2

                    temp = SerialPort.FT_In_Buffer(i)
                    '０または１の判定
                    If (temp And mask_UnitID_high) = Writer._Data_Out_Hi Then
                        str_bin = "1"
                    Else
                        str_bin = "0"
                    End If
                    Out_Data_UnitID = str_bin & Out_Data_UnitID
                Next
                temp = Convert.ToInt32(Out_Data_UnitID, 2)

                EEDataInDevice(l * 16 + 8 + Start) = CType((temp And &HFF), Byte)
                EEDataInDevice(l * 16 + 9 + Start) = CType(((temp >> 8) And &HFF), Byte)
                '２ワード目２バイト目
                Out_Data_UnitID = ""
                For i = 1568 + (Finish + &H19) To 1568 + (Finish + &H37) Step 2

                    temp = SerialPort.FT_In_Buffer(i)
                    '０または１の判定
                    If (temp And mask_UnitID_high) = Writer._Data_Out_Hi Then
                        str_bin = "1"
                    Else
                        str_bin = "0"
                    End If
                    Out_Data_UnitID = str_bin & Out_Data_UnitID
                Next
                temp = Convert.ToInt32(Out_Data_UnitID, 2)

                EEDataInDevice(l * 16 + 12 + Start) = CType((temp And &HFF), Byte)
                EEDataInDevice(l * 16 + 13 + Start) = CType(((temp >> 8) And &HFF), Byte)

            Next
        Next
        ' The bar is stopped only after every block has been decoded.
        My.Forms.Main.ProgBarStop()

    End Sub
End Module
End Namespace
