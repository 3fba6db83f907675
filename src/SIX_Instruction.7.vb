Namespace PICProg4U
Partial Module SIX_Instruction

    ''' <summary>
    ''' When RestoreDiag is set, keeps six words at 0x7F4 in device RAM across the erase and writes
    ''' them back before programming 16 rows of 64 instructions from TestMemData.
    ''' </summary>
    Public Sub SIX_Write_Exec_24F_org()

        Dim Addr As Integer
        Dim Bt1 As Integer
        Dim loop1 As Integer

        ' entry into ICSP
        Exit_Reset_Vector()

        'Write entry byte to device RAM (high flash memory)
        If CommandPIC.RestoreDiag Then
            ' Six low words from 0x7F4 are copied into data memory starting at address 0xC. The
            ' two erase steps below load only W0 and W1 and must stay clear of that area, because
            ' the rewrite further down reads from 0xC again.
            SIX(&H200800, 1) ' mov #0x80,W0
            SIX(&H880190, 2) ' mov W0,TBLPAG
            SIX(&H207F41, 3) ' mov #0x7F4,W1
            SIX(&H2000C2, 4) ' mov #0xC,W2
            SIX(&H0, 5) ' NOP
            SIX_NTime(5)

            For loop1 = 0 To 5 Step 1
                SIX(&HBA1931, loop1 * 3 + 1) ' tblrdl [W1++],[W2++]
                SIX(&H0, loop1 * 3 + 2) ' nop
                SIX(&H0, loop1 * 3 + 3) ' nop
            Next
            SIX_NTime(23)

        End If

        ' 1. Set the NVMCON to erase
        SIX(&H240420, 1) ' mov #0x4042,W0
        SIX(&H883B00, 2) ' mov W0,NVMCON
        SIX(&H200800, 3) ' mov #0x80,W0
        SIX(&H880190, 4) ' mov W0,TBLPAG
        SIX(&H200001, 5) ' mov #0x0000,W1
        SIX(&H0, 6) ' NOP
        SIX(&HBB0881, 7) ' tblwtl W1,[W1]
        SIX(&H0, 8) ' NOP
        SIX(&H0, 9) ' NOP
        SIX(&HA8E761, 10) ' bset NVMCON,#WR
        SIX(&H0, 11) ' NOP
        SIX(&H0, 12) ' NOP
        SIX_NTime(12)

        Polling_WR_bit(2)

        '2. Erase at address 0x4000
        SIX(&H200800, 1) ' mov #0x80,W0
        SIX(&H880190, 2) ' mov W0,TBLPAG
        SIX(&H204001, 3) ' mov #0x4000,W1
        SIX(&H0, 4) ' NOP
        SIX(&HBB0881, 5) ' tblwtl W1,[W1]
        SIX(&H0, 6) ' NOP
        SIX(&H0, 7) ' NOP
        SIX(&HA8E761, 8) ' bset NVMCON,#WR
        SIX(&H0, 9) ' NOP
        SIX(&H0, 10) ' NOP
        SIX_NTime(10)

        Polling_WR_bit(2)

        'Re-write entry byte with original flash memory value (high flash memory)
        If CommandPIC.RestoreDiag Then
            SIX(&H200800, 1) ' mov #0x80,W0
            SIX(&H880190, 2) ' mov W0,TBLPAG
            SIX(&H240031, 3) ' mov #0x4003,W1
            SIX(&H883B01, 4) ' mov W1,NVMCON
            SIX(&H207F41, 5) ' mov #0x7F4,W1
            SIX(&H2000C2, 6) ' mov #0xC,W2
            SIX(&H0, 7) '  NOP
            SIX_NTime(7)
            For loop1 = 0 To 5 Step 1
                ' W1 and W2 carry on from 0x7F4 and 0xC. Each restored word gets its own bset WR
                ' and poll, so every pass is a batch of six.
                SIX(&HBB18B2, 1) ' tblwtl [W2++],[W1++]
                SIX(&H0, 2) '  NOP
                SIX(&H0, 3) '  NOP
                SIX(&HA8E761, 4) ' bset NVMCON,#WR
                SIX(&H0, 5) '  NOP
                SIX(&H0, 6) '  NOP
                SIX_NTime(6)
                Polling_WR_bit(0)
            Next
        End If

        ' Step 1: Set NVMCON for row programming and the device address
        SIX(&H240010, 1)  ' mov #0x4001,W0
        SIX(&H883B00, 2)  ' mov W0,NVMCON
        SIX(&H200800, 3)  ' mov #0x80,W0
        SIX(&H880190, 4)  ' mov W0,TBLPAG
        ' W7 is cleared only here and is not reloaded per row in this routine. Each row's
        ' destination follows from where the table writes left it.
        SIX(&HEB0380, 5)  ' clr W7
        SIX(&H0, 6)  ' NOP
        SIX_NTime(6)

        PICProg4U.Main.ProgBarSet(0, 2047, 0, 3)

        For Addr = 0 To 15 Step 1

            ' bring buf addr of MEM file into addr of device
            For loop1 = 0 To 15 Step 1

                ' Each group of 16 buffer bytes holds four instructions of 4 bytes each: low byte,
                ' high byte, upper byte and one byte that is never sent. W0, W2, W3 and W5 get the
                ' low words of the four instructions. W1 gets the upper bytes at offsets 2 and 6,
                ' and W4 gets the upper bytes at offsets 10 and 14.
                PICProg4U.Main.ProgBarStart(Addr * 128 + loop1 * 16)
                ' DoEvents runs queued window messages, clicks included, in the middle of a device
                ' write.
                Application.DoEvents()

                ' Step 2: Load the 64 instruction holding latches with data
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + (1 + loop1 * 16))) * 256 + _
                      CInt(FileOpenSave.TestMemData(Addr * 256 + loop1 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                ' The 16-bit value is shifted into bits 4 to 19 because the mov #lit16,Wn opcode
                ' holds the literal there and the register number in the low nibble. For example,
                ' bytes 0x34 then 0x12 give 0x1234, which shifts to 0x12340, so &H200000 + &H12340
                ' = &H212340 is mov #0x1234,W0.
                SIX(&H200000 + Bt1, 1 + loop1 * 32) ' mov #data,W0
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + (6 + loop1 * 16))) * 256 + _
                      CInt(FileOpenSave.TestMemData(Addr * 256 + (2 + loop1 * 16)))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200001 + Bt1, 2 + loop1 * 32) ' mov #data,W1

                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + (5 + loop1 * 16))) * 256 + _
                            CInt(FileOpenSave.TestMemData(Addr * 256 + (4 + loop1 * 16)))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200002 + Bt1, 3 + loop1 * 32) ' mov #data,W2

                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + (9 + loop1 * 16))) * 256 + _
                        CInt(FileOpenSave.TestMemData(Addr * 256 + (8 + loop1 * 16)))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200003 + Bt1, 4 + loop1 * 32) ' mov #data,W3
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + (14 + loop1 * 16))) * 256 + _
                      CInt(FileOpenSave.TestMemData(Addr * 256 + (10 + loop1 * 16)))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200004 + Bt1, 5 + loop1 * 32) ' mov #data,W4

                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + (13 + loop1 * 16))) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + (12 + loop1 * 16)))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200005 + Bt1, 6 + loop1 * 32) ' mov #data,W5

                If Addr = 15 AndAlso loop1 = 15 Then
                    ' Runs once per write, on the last group of the last row, and shows the bytes
                    ' at offsets 12 to 14.
                    Language.Info = Routine.Dec2Hex(FileOpenSave.TestMemData(Addr * 256 + (12 + loop1 * 16)), 2)
                    Language.UpdateInfo()
                    Language.Info = Routine.Dec2Hex(FileOpenSave.TestMemData(Addr * 256 + (13 + loop1 * 16)), 2)
                    Language.UpdateInfo()
                    Language.Info = Routine.Dec2Hex(FileOpenSave.TestMemData(Addr * 256 + (14 + loop1 * 16)), 2)
                    Language.UpdateInfo()
                End If

                SIX(&HEB0300, 7 + loop1 * 32) ' clr W6
                SIX(&H0, 8 + loop1 * 32) ' nop
                ' clr W6 above points the table-write source at data address 0, where W0 sits, so
                ' the four writes walk through the packed W0..W5 in order. Keep the tblwtl /
                ' tblwth.b / tblwth.b / tblwtl sequence matched to that packing.
                SIX(&HBB0BB6, 9 + loop1 * 32) ' tblwtl [W6++],[W7]
                SIX(&H0, 10 + loop1 * 32) ' nop
                SIX(&H0, 11 + loop1 * 32) ' nop
                SIX(&HBBDBB6, 12 + loop1 * 32) ' tblwth.b [W6++],[W7++]
                SIX(&H0, 13 + loop1 * 32) ' nop
                SIX(&H0, 14 + loop1 * 32) ' nop
                SIX(&HBBEBB6, 15 + loop1 * 32) ' tblwth.b [W6++],[++W7]
                SIX(&H0, 16 + loop1 * 32) ' NOP
                SIX(&H0, 17 + loop1 * 32) ' NOP
                SIX(&HBB1BB6, 18 + loop1 * 32) ' tblwtl [W6++],[W7++]
                SIX(&H0, 19 + loop1 * 32) ' NOP
                SIX(&H0, 20 + loop1 * 32) ' NOP

                SIX(&HBB0BB6, 21 + loop1 * 32) ' tblwtl [W6++],[W7]
                SIX(&H0, 22 + loop1 * 32) ' nop
                SIX(&H0, 23 + loop1 * 32) ' nop
                SIX(&HBBDBB6, 24 + loop1 * 32) ' tblwth.b [W6++],[W7++]
                SIX(&H0, 25 + loop1 * 32) ' nop
                SIX(&H0, 26 + loop1 * 32) ' nop
                SIX(&HBBEBB6, 27 + loop1 * 32) ' tblwth.b [W6++],[++W7]
                SIX(&H0, 28 + loop1 * 32) ' NOP
                SIX(&H0, 29 + loop1 * 32) ' NOP
                SIX(&HBB1BB6, 30 + loop1 * 32) ' tblwtl [W6++],[W7++]
                SIX(&H0, 31 + loop1 * 32) ' NOP
                SIX(&H0, 32 + loop1 * 32) ' NOP

            Next

            ' Step 4: Initiate write cycle
            SIX(&HA8E761, 513) ' bset NVMCON,#WR
            SIX(&H0, 514) ' nop
            SIX(&H0, 515) ' nop
            ' The row's 512 queued instructions are followed by the trigger as numbers 513 to 515,
            ' so the whole row and bset go out in one SIX_NTime batch. Changing the loop body
            ' changes the *32 stride and this count.
            SIX_NTime(515)
            Polling_WR_bit(2)

            ' Next PC address
            Reset_Device_Internal_PC()
        Next
        PICProg4U.Main.ProgBarStop()
        ' The restore option is left checked at the end, whatever its state on entry.
        PICProg4U.Main.CheckBoxRestoreDiag.Checked = True

    End Sub

    ''' <summary>
    ''' When RestoreDiag is set, copies the device's words at 0x7F4 into TestMemData before erasing,
    ''' so the rows programmed afterwards carry them. Then it erases and programs 16 rows of 64
    ''' instructions.
    ''' </summary>
    Public Sub SIX_Write_Exec_24F()
        Dim Bt1 As Integer
        Dim Addr, loop2 As Integer
        Dim RdData As Integer

        Exit_Reset_Vector() ' connect & reset

        If CommandPIC.RestoreDiag Then
            'read the entry bytes back into the buffer (high flash memory)
            SIX(&H200800, 1)    'mov #0x80,W0
            SIX(&H880190, 2)    'mov W0,TBLPAG
            SIX(&H207F46, 3)    'mov #0x7F4,W6
            SIX(&H207847, 4)    'mov #VISI,W7
            SIX(&H0, 5)         'nop
            SIX_NTime(5)

            ' The buffer index is twice the device address: 0x7F4 * 2 = 4072. Four passes at 4072,
            ' 4080, 4088 and 4096 each read two instructions. Bytes up to 4095 fall inside the 16
            ' × 256 bytes programmed below.
            For Addr = 4072 To 4096 Step 8

                ' Each pass needs three VISI transfers: the first low word, then both upper bytes
                ' (first in the low byte, second in the high byte), then the second low word.
                ' tblrdl [W6] leaves W6 in place so the following tblrdh.b reads the same
                ' instruction's upper byte.
                SIX(&HBA0B96, 1)    ' tblrdl  [W6],[W7]
                SIX(&H0, 2)         ' nop
                SIX(&H0, 3)         ' nop
                SIX_NTime(3)
                RdData = REGOUT(0)
                FileOpenSave.TestMemData(Addr) = CByte(RdData And 255)
                FileOpenSave.TestMemData(Addr + 1) = CByte((RdData >> 8) And 255)

                ' After SIX_NTime the queue numbering restarts at 1 for the next batch.
                SIX(&H0, 1)         ' nop
                SIX(&HBADBB6, 2)    ' tblrdh.b  [W6++],[W7++]
                SIX(&H0, 3)         ' nop
                SIX(&H0, 4)         ' nop
                SIX(&HBAD3D6, 5)    ' tblrdh.b  [++W6],[W7--]
                SIX(&H0, 6)         ' nop
                SIX(&H0, 7)         ' nop
                SIX_NTime(7)
                RdData = REGOUT(0)
                FileOpenSave.TestMemData(Addr + 2) = CByte(RdData And 255)
                ' The high byte of this transfer is the second instruction's upper byte, which is
                ' why it goes to offset 6, not 3.
                FileOpenSave.TestMemData(Addr + 6) = CByte((RdData >> 8) And 255)

                SIX(&H0, 1)         ' nop
                SIX(&HBA0BB6, 2)    ' tblrdl  [W6++],[W7]
                SIX(&H0, 3)         ' nop
                SIX(&H0, 4)         ' nop
                SIX_NTime(4)
                RdData = REGOUT(0)
                FileOpenSave.TestMemData(Addr + 4) = CByte(RdData And 255)
                FileOpenSave.TestMemData(Addr + 5) = CByte((RdData >> 8) And 255)
                SIX(&H0, 0)         ' nop
                Reset_Device_Internal_PC()  'resets the device intPC
            Next
        End If

        ' 1. Set the NVMCON to erase
        SIX(&H240420, 1) ' mov #0x4042,W0
        SIX(&H883B00, 2) ' mov W0,NVMCON
        SIX(&H200800, 3) ' mov #0x80,W0
        SIX(&H880190, 4) ' mov W0,TBLPAG
        SIX(&H200001, 5) ' mov #0x0000,W1
        SIX(&H0, 6) ' NOP
        SIX(&HBB0881, 7) ' tblwtl W1,[W1]
        SIX(&H0, 8) ' NOP
        SIX(&H0, 9) ' NOP
        SIX(&HA8E761, 10) ' bset NVMCON,#WR
        SIX(&H0, 11) ' NOP
        SIX(&H0, 12) ' NOP
        SIX_NTime(12)

        Polling_WR_bit(2)

        '2. Erase at address 0x4000
        SIX(&H200800, 1) ' mov #0x80,W0
        SIX(&H880190, 2) ' mov W0,TBLPAG
        SIX(&H204001, 3) ' mov #0x4000,W1
        SIX(&H0, 4) ' NOP
        SIX(&HBB0881, 5) ' tblwtl W1,[W1]
        SIX(&H0, 6) ' NOP
        SIX(&H0, 7) ' NOP
        SIX(&HA8E761, 8) ' bset NVMCON,#WR
        SIX(&H0, 9) ' NOP
        SIX(&H0, 10) ' NOP
        SIX_NTime(10)

        Polling_WR_bit(2)

        ' Set NVMCON for row programming and the device address
        SIX(&H240010, 1)  ' mov #0x4001,W0
        SIX(&H883B00, 2)  ' mov W0,NVMCON
        SIX(&H200800, 3)  ' mov #0x80,W0
        SIX(&H880190, 4)  ' mov W0,TBLPAG
        SIX(&HEB0380, 5)  ' clr W7
        SIX(&H0, 6)  ' NOP
        SIX_NTime(6)

        ' Rows use the same 256-byte layout as the buffer: Addr * 256 in the buffer is row Addr on
        ' the device.
        PICProg4U.Main.ProgBarSet(0, 2047, 0, 3)
        For Addr = 0 To 15 Step 1

            For loop2 = 0 To 15 Step 1

                ' The buffer packing is the same as in SIX_Write_Exec_24F_org: four instructions
                ' per 16 bytes, loaded into W0..W5.
                PICProg4U.Main.ProgBarStart(Addr * 128 + loop2 * 16)
                System.Windows.Forms.Application.DoEvents()

                ' Load the 64 instruction holding latches with data
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 1 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200000 + Bt1, 1 + loop2 * 32) ' mov #data,W0
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 6 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + 2 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200001 + Bt1, 2 + loop2 * 32) ' mov #data,W1
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 5 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + 4 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200002 + Bt1, 3 + loop2 * 32) ' mov #data,W2
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 9 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + 8 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200003 + Bt1, 4 + loop2 * 32) ' mov #data,W3
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 14 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + 10 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200004 + Bt1, 5 + loop2 * 32) ' mov #data,W4
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 13 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + 12 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200005 + Bt1, 6 + loop2 * 32) ' mov #data,W5

                SIX(&HEB0300, 7 + loop2 * 32) ' clr W6
                SIX(&H0, 8 + loop2 * 32) ' nop
                SIX(&HBB0BB6, 9 + loop2 * 32) ' tblwtl [W6++],[W7]
                SIX(&H0, 10 + loop2 * 32) ' nop
                SIX(&H0, 11 + loop2 * 32) ' nop
                SIX(&HBBDBB6, 12 + loop2 * 32) ' tblwth.b [W6++],[W7++]
                SIX(&H0, 13 + loop2 * 32) ' nop
                SIX(&H0, 14 + loop2 * 32) ' nop
                SIX(&HBBEBB6, 15 + loop2 * 32) ' tblwth.b [W6++],[++W7]
                SIX(&H0, 16 + loop2 * 32) ' nop
                SIX(&H0, 17 + loop2 * 32) ' nop
                SIX(&HBB1BB6, 18 + loop2 * 32) ' tblwtl [W6++],[W7++]
                SIX(&H0, 19 + loop2 * 32) ' nop
                SIX(&H0, 20 + loop2 * 32) ' nop
                SIX(&HBB0BB6, 21 + loop2 * 32) ' tblwtl [W6++],[W7]
                SIX(&H0, 22 + loop2 * 32) ' nop
                SIX(&H0, 23 + loop2 * 32) ' nop
                SIX(&HBBDBB6, 24 + loop2 * 32) ' tblwth.b [W6++],[W7++]
                SIX(&H0, 25 + loop2 * 32) ' nop
                SIX(&H0, 26 + loop2 * 32) ' nop
                SIX(&HBBEBB6, 27 + loop2 * 32) ' tblwth.b [W6++],[++W7]
                SIX(&H0, 28 + loop2 * 32) ' nop
                SIX(&H0, 29 + loop2 * 32) ' nop
                SIX(&HBB1BB6, 30 + loop2 * 32) ' tblwtl [W6++],[W7++]
                SIX(&H0, 31 + loop2 * 32) ' nop
                SIX(&H0, 32 + loop2 * 32) ' nop

            Next

            ' Initiate write cycle
            SIX(&HA8E761, 513) ' bset NVMCON,#WR
            SIX(&H0, 514) ' nop
            SIX(&H0, 515) ' nop
            SIX_NTime(515)
            Polling_WR_bit(2)

            ' Next PC address
            Reset_Device_Internal_PC()
        Next

        PICProg4U.Main.ProgBarStop()
        PICProg4U.Main.CheckBoxRestoreDiag.Checked = True

    End Sub

    ''' <summary>
    ''' When RestoreDiag is set, saves the 0x7F4 words into the buffer. Then it erases eight blocks
    ''' and programs 32 rows of 32 instructions, two instructions per inner pass.
    ''' </summary>
    Public Sub SIX_Write_Exec_24FK()
        Dim Bt1 As Integer
        Dim Addr, loop2 As Integer
        Dim RdData As Integer

        Exit_Reset_Vector() ' connect & reset

        If CommandPIC.RestoreDiag Then
            'read the entry bytes back into the buffer (high flash memory)
            SIX(&H200800, 1)    'mov #0x80,W0
            SIX(&H880190, 2)    'mov W0,TBLPAG
            SIX(&H207F46, 3)    'mov #0x7F4,W6
            SIX(&H207847, 4)    'mov #VISI,W7
            SIX(&H0, 5)         'nop
            SIX_NTime(5)

            For Addr = 4072 To 4096 Step 8

                SIX(&HBA0B96, 1)    ' tblrdl  [W6],[W7]
                SIX(&H0, 2)         ' nop
                SIX(&H0, 3)         ' nop
                SIX_NTime(3)
                RdData = REGOUT(0)
                FileOpenSave.TestMemData(Addr) = CByte(RdData And 255)
                FileOpenSave.TestMemData(Addr + 1) = CByte((RdData >> 8) And 255)

                SIX(&H0, 1)         ' nop
                SIX(&HBADBB6, 2)    ' tblrdh.b  [W6++],[W7++]
                SIX(&H0, 3)         ' nop
                SIX(&H0, 4)         ' nop
                SIX(&HBAD3D6, 5)    ' tblrdh.b  [++W6],[W7--]
                SIX(&H0, 6)         ' nop
                SIX(&H0, 7)         ' nop
                SIX_NTime(7)
                RdData = REGOUT(0)
                FileOpenSave.TestMemData(Addr + 2) = CByte(RdData And 255)
                FileOpenSave.TestMemData(Addr + 6) = CByte((RdData >> 8) And 255)

                SIX(&H0, 1)         ' nop
                SIX(&HBA0BB6, 2)    ' tblrdl  [W6++],[W7]
                SIX(&H0, 3)         ' nop
                SIX(&H0, 4)         ' nop
                SIX_NTime(4)
                RdData = REGOUT(0)
                FileOpenSave.TestMemData(Addr + 4) = CByte(RdData And 255)
                FileOpenSave.TestMemData(Addr + 5) = CByte((RdData >> 8) And 255)
                SIX(&H0, 0)         ' nop
                Reset_Device_Internal_PC()  'resets the device intPC

            Next
        End If

        ' NVMCON is set once before the loop, and every pass erases at a new W1.
        Dim j, Lo As Integer

        SIX(&H2405A0, 1) ' mov #0x405A,W0
        SIX(&H883B00, 2) ' mov W0,NVMCON

        For j = 0 To 7
            SIX(&H200800, 3) ' mov #0x80,W0
            SIX(&H880190, 4) ' mov W0,TBLPAG
            ' Worked number for j = 3: 0x300 << 4 = 0x3000, so the opcode is &H203001, mov
            ' #0x300,W1. The passes cover 0x000 to 0x700 in steps of 0x100.
            Lo = ((j * 256) << 4) And &HFFFF0
            SIX(&H200001 + Lo, 5) ' mov #addr,W1
            SIX(&H0, 6)
            SIX(&HBB0881, 7) ' tblwtl W1,[W1]
            SIX(&H0, 8)
            SIX(&H0, 9)
            SIX(&HA8E761, 10) ' bset NVMCON,#WR
            SIX(&H0, 11)
            SIX(&H0, 12)
            SIX_NTime(12)
            Polling_WR_bit(2)
        Next

        SIX(&H240041, 1) ' mov #0x4004,W1
        SIX(&H883B01, 2) ' mov W1,NVMCON
        SIX_NTime(2)

        PICProg4U.Main.ProgBarSet(0, 31, 0, 3)
        For Addr = 0 To 31 Step 1

            SIX(&H200800, 1) ' mov #0x80,W0
            SIX(&H880190, 2) ' mov W0,TBLPAG
            ' Each row is 64 address units and 128 buffer bytes. For Addr = 31: 1984 = 0x7C0,
            ' shifted to 0x7C00, giving &H207C07, mov #0x7C0,W7.
            Lo = ((Addr * 64) << 4) And &HFFFF0
            SIX(&H200007 + Lo, 3) ' mov #addr,W7
            SIX(&H0, 4)

            SIX_NTime(4)

            PICProg4U.Main.ProgBarStart(Addr)
            System.Windows.Forms.Application.DoEvents()

            For loop2 = 0 To 15 Step 1
                ' Only W0..W2 are packed here, two instructions per 8 buffer bytes: bytes 0 and 1,
                ' then 2 and 6, then 4 and 5.
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 128 + 1 + loop2 * 8)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 128 + loop2 * 8))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200000 + Bt1, 1 + loop2 * 17)
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 128 + 6 + loop2 * 8)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 128 + 2 + loop2 * 8))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200001 + Bt1, 2 + loop2 * 17)
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 128 + 5 + loop2 * 8)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 128 + 4 + loop2 * 8))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200002 + Bt1, 3 + loop2 * 17)
                SIX(&HEB0300, 4 + loop2 * 17) ' clr W6
                SIX(&H0, 5 + loop2 * 17)
                SIX(&HBB0BB6, 6 + loop2 * 17) ' tblwtl [W6++],[W7]
                SIX(&H0, 7 + loop2 * 17)
                SIX(&H0, 8 + loop2 * 17)
                SIX(&HBBDBB6, 9 + loop2 * 17) ' tblwth.b [W6++],[W7++]
                SIX(&H0, 10 + loop2 * 17)
                SIX(&H0, 11 + loop2 * 17)
                SIX(&HBBEBB6, 12 + loop2 * 17) ' tblwth.b [W6++],[++W7]
                SIX(&H0, 13 + loop2 * 17)
                SIX(&H0, 14 + loop2 * 17)
                SIX(&HBB1BB6, 15 + loop2 * 17) ' tblwtl [W6++],[W7++]
                SIX(&H0, 16 + loop2 * 17)
                SIX(&H0, 17 + loop2 * 17)
            Next

            ' 272 = 16 × 17 queued instructions. The row load is flushed here, and the WR trigger
            ' goes out as its own three-instruction batch.
            SIX_NTime(272)
            SIX(&HA8E761, 1) ' bset NVMCON,#WR
            SIX(&H0, 2)
            SIX(&H0, 3)
            SIX_NTime(3)
            Polling_WR_bit(2)
            Reset_Device_Internal_PC()

        Next
        PICProg4U.Main.ProgBarStop()
        PICProg4U.Main.CheckBoxRestoreDiag.Checked = True
    End Sub

    ''' <summary>
    ''' Same RestoreDiag save and erase as SIX_Write_Exec_24F. It enters with two goto 0x200 instead
    ''' of Exit_Reset_Vector, then per row calls Exit_Reset_Vector again and re-sets NVMCON. W7 is
    ''' reloaded for every group of four instructions.
    ''' </summary>
    Public Sub SIX_Write_Exec_24F128()

        Dim Lo, Hi, Addr, AddrLO, Bt1, loop2, RdData As Integer

        ' entry into ICSP
        SIX(&H40200, 1) 'goto 0x200
        ' The goto is sent twice, followed by a nop, before anything else is queued.
        SIX(&H40200, 2) 'goto 0x200
        SIX(&H0, 3) 'nop
        SIX_NTime(3)

        If CommandPIC.RestoreDiag Then
            'read the entry bytes back into the buffer (high flash memory)
            SIX(&H200800, 1)    'mov #0x80,W0
            SIX(&H880190, 2)    'mov W0,TBLPAG
            SIX(&H207F46, 3)    'mov #0x7F4,W6
            SIX(&H207847, 4)    'mov #VISI,W7
            SIX(&H0, 5)         'nop
            SIX_NTime(5)

            For Addr = 4072 To 4096 Step 8
                SIX(&HBA0B96, 1)    'tblrdl  [W6],[W7]
                SIX(&H0, 2)         'nop
                SIX(&H0, 3)         'nop
                SIX_NTime(3)
                RdData = REGOUT(0)
                FileOpenSave.TestMemData(Addr) = CByte(RdData And 255)
                FileOpenSave.TestMemData(Addr + 1) = CByte((RdData >> 8) And 255)
                SIX(&H0, 1)         'nop
                SIX(&HBADBB6, 2)    'tblrdh.b  [W6++],[W7++]
                SIX(&H0, 3)         'nop
                SIX(&H0, 4)         'nop
                SIX(&HBAD3D6, 5)    'tblrdh.b  [++W6],[W7--]
                SIX(&H0, 6)         'nop
                SIX(&H0, 7)         'nop
                SIX_NTime(7)
                RdData = REGOUT(0)
                FileOpenSave.TestMemData(Addr + 2) = CByte(RdData And 255)
                FileOpenSave.TestMemData(Addr + 6) = CByte((RdData >> 8) And 255)
                SIX(&H0, 1)         'nop
                SIX(&HBA0BB6, 2)    'tblrdl  [W6++],[W7]
                SIX(&H0, 3)         'nop
                SIX(&H0, 4)         'nop
                SIX_NTime(4)
                RdData = REGOUT(0)
                FileOpenSave.TestMemData(Addr + 4) = CByte(RdData And 255)
                FileOpenSave.TestMemData(Addr + 5) = CByte((RdData >> 8) And 255)
                SIX(&H0, 0)
                Reset_Device_Internal_PC()    'resets the device intPC
            Next
        End If

        ' 1. Set the NVMCON to erase
        SIX(&H240420, 1) ' mov #0x4042,W0
        SIX(&H883B00, 2) ' mov W0,NVMCON
        SIX(&H200800, 3) ' mov #0x80,W0
        SIX(&H880190, 4) ' mov W0,TBLPAG
        SIX(&H200001, 5) ' mov #0x0000,W1
        SIX(&H0, 6) ' NOP
        SIX(&HBB0881, 7) ' tblwtl W1,[W1]
        SIX(&H0, 8) ' NOP
        SIX(&H0, 9) ' NOP
        SIX(&HA8E761, 10) ' bset NVMCON,#WR
        SIX(&H0, 11) ' NOP
        SIX(&H0, 12) ' NOP
        SIX_NTime(12)

        Polling_WR_bit(2)

        '2. Erase at address 0x4000
        SIX(&H200800, 1) ' mov #0x80,W0
        SIX(&H880190, 2) ' mov W0,TBLPAG
        SIX(&H204001, 3) ' mov #0x4000,W1
        SIX(&H0, 4) ' NOP
        SIX(&HBB0881, 5) ' tblwtl W1,[W1]
        SIX(&H0, 6) ' NOP
        SIX(&H0, 7) ' NOP
        SIX(&HA8E761, 8) ' bset NVMCON,#WR
        SIX(&H0, 9) ' NOP
        SIX(&H0, 10) ' NOP
        SIX_NTime(10)

        Polling_WR_bit(2)

        PICProg4U.Main.ProgBarSet(0, 1023, 0, 3)
        For Addr = 0 To 15 Step 1
            ' Exit_Reset_Vector runs at the top of each row, so NVMCON is loaded again through W10
            ' right after it.
            Exit_Reset_Vector() ' connect & reset
            SIX(&H24001A, 1) ' mov #0x4001,W10
            SIX(&H883B0A, 2) ' mov W10,NVMCON
            SIX_NTime(2)
            PICProg4U.Main.ProgBarStart(Addr * 64 + loop2)
            System.Windows.Forms.Application.DoEvents()

            For loop2 = 0 To 15 Step 1

                Lo = (&H800000 + Addr * 128 + loop2 * 8) And &HFFFFFF
                Hi = (Lo >> 12) And &HFF0
                ' Destination of this group of four instructions, 8 address units apart. For
                ' example, Addr = 1 and loop2 = 2 give 144 = 0x90, shifted to 0x900, so the opcode
                ' is &H200907, mov #0x90,W7.
                AddrLO = ((Addr * 128 + loop2 * 8) << 4) And &HFFFF0
                SIX(&H200800, 1 + loop2 * 35) ' mov #0x80,W0
                SIX(&H880190, 2 + loop2 * 35) ' mov W0,TBLPAG

                SIX(&H200007 + AddrLO, 3 + loop2 * 35) ' mov #addr,W7
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 1 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200000 + Bt1, 4 + loop2 * 35) ' mov #data,W0
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 6 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + 2 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200001 + Bt1, 5 + loop2 * 35) ' mov #data,W1
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 5 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + 4 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200002 + Bt1, 6 + loop2 * 35) ' mov #data,W2
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 9 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + 8 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200003 + Bt1, 7 + loop2 * 35) ' mov #data,W3
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 14 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + 10 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200004 + Bt1, 8 + loop2 * 35) ' mov #data,W4
                Bt1 = CInt(FileOpenSave.TestMemData(Addr * 256 + 13 + loop2 * 16)) * 256 + _
                CInt(FileOpenSave.TestMemData(Addr * 256 + 12 + loop2 * 16))
                Bt1 = (Bt1 << 4) And &HFFFF0
                SIX(&H200005 + Bt1, 9 + loop2 * 35) ' mov #data,W5

                SIX(&HEB0300, 10 + loop2 * 35) ' clr W6
                SIX(&H0, 11 + loop2 * 35) ' nop

                SIX(&HBB0BB6, 12 + loop2 * 35) ' tblwtl [W6++],[W7]
                SIX(&H0, 13 + loop2 * 35) ' nop
                SIX(&H0, 14 + loop2 * 35) ' nop

                SIX(&HBBDBB6, 15 + loop2 * 35) ' tblwth.b [W6++],[W7++]
                SIX(&H0, 16 + loop2 * 35) ' nop
                SIX(&H0, 17 + loop2 * 35) ' nop

                SIX(&HBBEBB6, 18 + loop2 * 35) ' tblwth.b [W6++],[++W7]
                SIX(&H0, 19 + loop2 * 35) ' nop
                SIX(&H0, 20 + loop2 * 35) ' nop

                SIX(&HBB1BB6, 21 + loop2 * 35) ' tblwtl [W6++],[W7++]
                SIX(&H0, 22 + loop2 * 35) ' nop
                SIX(&H0, 23 + loop2 * 35) ' nop

                SIX(&HBB0BB6, 24 + loop2 * 35) ' tblwtl [W6++],[W7]
                SIX(&H0, 25 + loop2 * 35) ' nop
                SIX(&H0, 26 + loop2 * 35) ' nop

                SIX(&HBBDBB6, 27 + loop2 * 35) ' tblwth.b [W6++],[W7++]
                SIX(&H0, 28 + loop2 * 35) ' nop
                SIX(&H0, 29 + loop2 * 35) ' nop

                SIX(&HBBEBB6, 30 + loop2 * 35) ' tblwth.b [W6++],[++W7]
                SIX(&H0, 31 + loop2 * 35) ' nop
                SIX(&H0, 32 + loop2 * 35) ' nop

                SIX(&HBB1BB6, 33 + loop2 * 35) ' tblwtl [W6++],[W7++]
                SIX(&H0, 34 + loop2 * 35) ' nop
                SIX(&H0, 35 + loop2 * 35) ' nop

            Next

            ' 560 = 16 passes × 35 queued instructions. Keep it equal to the loop stride times 16.
            SIX_NTime(560)
            ' Initiate write cycle
            Initiate_Write_Cycle()
            Polling_WR_bit(2)
        Next

        ' Here the internal PC is reset once after all rows, not after each row.
        Reset_Device_Internal_PC()

        PICProg4U.Main.ProgBarStop()
        PICProg4U.Main.CheckBoxRestoreDiag.Checked = True

    End Sub


    ''' <summary>
    ''' Reads (CodeMem + 2) words into CodeInDevice, four instructions per pass in the same 16-byte
    ''' layout the write routines use. For family PIC24FJ it then overwrites the configuration words
    ''' with fixed values.
    ''' </summary>
    Public Sub SIX_Read_Code_Memory()

        Dim Bt1, Bt2, Bt3 As Integer
        Dim Hi, Lo As Integer

        Dim cmd As String = ""

        Exit_Reset_Vector()

        'FOR Init Address and Increments
        Lo = 0 Mod 65536
        ' With Lo = 0, Hi and Bt1 are both 0, so reading starts at TBLPAG 0 and W6 0.
        Hi = (Lo >> 12) And &HFF0
        Bt1 = (Lo << 4) And &HFFFF0
        SIX(&H200000 + Hi, 1) ' mov #addr23:16,W0
        SIX(&H880190, 2) ' mov W0,TBLPAG
        SIX(&H200006 + Bt1, 3) ' mov #addr15:0,W6
        SIX_NTime(3)
        '-------------------
        PICProg4U.Main.ProgBarSet(0, ((Device.CodeMem + 2) * 2 - 1), 0, 2)
        ' Each pass writes CodeInDevice(Bt2) through Bt2 + 14, so the buffer has to reach 14 bytes
        ' past the last start value of Bt2.
        For Bt2 = 0 To (Device.CodeMem + 2) * 2 - 1 Step 16  ' (x*2)-1  byte,
            PICProg4U.Main.ProgBarStart(Bt2)
            System.Windows.Forms.Application.DoEvents()

            If Device.Family <> dsPIC30F Then
                ' W6 holds only 16 bits, so TBLPAG and W6 are reloaded every 131072 bytes, which
                ' is 65536 words. At Bt2 = 131072, Lo = 0x10000, Hi = 0x010 (TBLPAG 1) and Bt1 = 0
                ' (W6 0). Family dsPIC30F never reloads after the first setup.
                If Bt2 Mod 131072 = 0 Then
                    Lo = CInt(CLng(Bt2 / 2) And &HFFFFFF)   'Bt2/2 because one word = 2 bytes
                    Hi = (Lo >> 12) And &HFF0
                    Bt1 = (Lo << 4) And &HFFFF0
                    SIX(&H200000 + Hi, 1)
                    SIX(&H880190, 2)
                    SIX(&H200006 + Bt1, 3)
                    SIX_NTime(3)
                End If
            End If

            'read four instructions packed into W0..W5
            SIX(&HEB0380, 1) ' clr W7
            SIX(&H0, 2)
            ' W7 was cleared just above, so the reads fill data memory from address 0, that is W0
            ' onward, in the packed W0..W5 layout.
            SIX(&HBA1B96, 3) ' tblrdl [W6],[W7++]
            SIX(&H0, 4)
            SIX(&H0, 5)
            SIX(&HBADBB6, 6) ' tblrdh.b [W6++],[W7++]
            SIX(&H0, 7)
            SIX(&H0, 8)
            SIX(&HBADBD6, 9) ' tblrdh.b [++W6],[W7++]
            SIX(&H0, 10)
            SIX(&H0, 11)
            SIX(&HBA1BB6, 12) ' tblrdl [W6++],[W7++]
            SIX(&H0, 13)
            SIX(&H0, 14)
            SIX(&HBBA1B96, 15)
            SIX(&H0, 16)
            SIX(&H0, 17)
            SIX(&HBADBB6, 18) ' tblrdh.b [W6++],[W7++]
            SIX(&H0, 19)
            SIX(&H0, 20)
            SIX(&HBADBD6, 21) ' tblrdh.b [++W6],[W7++]
            SIX(&H0, 22)
            SIX(&H0, 23)
            SIX(&HBA0BB6, 24) ' tblrdl [W6++],[W7]
            SIX(&H0, 25)
            SIX(&H0, 26)
            'SHIFT OUT W0..W5 through VISI
            SIX(&H883C20, 27) ' mov W0,VISI
            SIX(&H0, 28)
            SIX_NTime(28)
            Bt3 = REGOUT(0)
            ' Unpacking mirrors the write packing. Offsets 3, 7, 11 and 15 are not written by this
            ' loop and keep whatever the buffer held.
            FileOpenSave.CodeInDevice(Bt2) = Bt3 And &HFF
            FileOpenSave.CodeInDevice(Bt2 + 1) = (Bt3 >> 8) And &HFF

            SIX(&H0, 1)
            SIX(&H883C21, 2) ' mov W1,VISI
            SIX(&H0, 3)
            SIX_NTime(3)
            Bt3 = REGOUT(0)
            FileOpenSave.CodeInDevice(Bt2 + 2) = Bt3 And &HFF
            FileOpenSave.CodeInDevice(Bt2 + 6) = (Bt3 >> 8) And &HFF

            SIX(&H0, 1)
            SIX(&H883C22, 2) ' mov W2,VISI
            SIX(&H0, 3)
            SIX_NTime(3)
            Bt3 = REGOUT(0)
            FileOpenSave.CodeInDevice(Bt2 + 4) = Bt3 And &HFF
            FileOpenSave.CodeInDevice(Bt2 + 5) = (Bt3 >> 8) And &HFF

            SIX(&H0, 1)
            SIX(&H883C23, 2) ' mov W3,VISI
            SIX(&H0, 3)
            SIX_NTime(3)
            Bt3 = REGOUT(0)
            FileOpenSave.CodeInDevice(Bt2 + 8) = Bt3 And &HFF
            FileOpenSave.CodeInDevice(Bt2 + 9) = (Bt3 >> 8) And &HFF

            SIX(&H0, 1)
            SIX(&H883C24, 2) ' mov W4,VISI
            SIX(&H0, 3)
            SIX_NTime(3)
            Bt3 = REGOUT(0)
            FileOpenSave.CodeInDevice(Bt2 + 10) = Bt3 And &HFF
            FileOpenSave.CodeInDevice(Bt2 + 14) = (Bt3 >> 8) And &HFF


            SIX(&H0, 1)
            SIX(&H883C25, 2) ' mov W5,VISI
            SIX(&H0, 3)
            SIX_NTime(3)
            Bt3 = REGOUT(0)
            FileOpenSave.CodeInDevice(Bt2 + 12) = Bt3 And &HFF
            FileOpenSave.CodeInDevice(Bt2 + 13) = (Bt3 >> 8) And &HFF

            SIX(&H0, 0)
            Reset_Device_Internal_PC()
        Next
        PICProg4U.Main.ProgBarStop()
        'fill the config words with fixed values
        If Device.Family = PIC24FJ Then
            ' Buffer index = config address * 2. The bytes written here replace what the loop
            ' read. For Config1, 255 then 127 make the low word 0x7FFF.
            If Device.Config3Mem > 0 Then
                FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 0) = 255
                FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 1) = 255
                FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 2) = 0
                FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 3) = 0

                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 0) = 255
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 1) = 247
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 2) = 0
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 3) = 0

                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 0) = 255
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 1) = 127
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 2) = 0
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 3) = 0
            Else
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 0) = 255
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 1) = 255
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 2) = 0
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 3) = 0

                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 0) = 255
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 1) = 127
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 2) = 0
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 3) = 0
            End If
        End If

    End Sub

End Module
End Namespace
