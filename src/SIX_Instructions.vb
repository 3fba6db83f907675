' Reads data EEPROM, a single application ID word and test memory (TestMemData) from the target
' device by sending SIX instruction words and REGOUT reads. The single-word readers queue a few
' numbered slots, flush them with SIX_NTime and take each value from REGOUT(0). The _BB readers
' work in rows: they queue a whole row of numbered slots, exchange one buffer through
' SerialPort.Write_Data_Bytes and Read_Data_Bytes, then rebuild each 16-bit word from sampled
' bytes in SerialPort.FT_In_Buffer. Each method first calls Exit_Reset_Vector. Words read in
' threes fill bytes 0, 1, 2, 6, 4 and 5 of an 8-byte group in FileOpenSave.EEDataInDevice or
' TestMemData.
Option Strict Off
Option Explicit On

Namespace PICProg4U
Partial Module SIX_Instruction

    ''' <summary>
    ''' Reads the data EEPROM in blocks of 64 bytes. For each block it queues 8 passes of 20
    ''' numbered slots (160 slots), each pass holding three REGOUT reads. It sends and receives 12 *
    ''' 1120 = 13440 buffer bytes in one exchange, then decodes 24 words from FT_In_Buffer. Since
    ''' 13440 / 160 = 84, each slot owns 84 bytes of the input buffer, which is where the offsets in
    ''' the decoding loops come from.
    ''' </summary>
    Public Sub SIX_Read_Data_EEPROM_24FK_BB()

        Dim adr As Integer
        Dim flag As String
        Dim EEDataWord As Integer
        Dim DummyLoopWord As Integer
        Dim VddDataBit As String
        Dim Dummy_Byte As Byte
        ' Dummy_Byte is the data-pin mask: _Data_Out_Hi when it is nonzero, otherwise
        ' _Data_Out_Lo. The decoders count a sample as 1 only when the masked bits equal
        ' _Data_Out_Hi.
        If Writer._Data_Out_Hi > 0 Then Dummy_Byte = Writer._Data_Out_Hi Else Dummy_Byte = Writer._Data_Out_Lo

        'Device.DataMemAdr in Words
        adr = Device.DataMemAdr << 4 And &HFFFF0 'Address of first word in EE Data flash

        '---------------------------------------------------------------------------
        Exit_Reset_Vector()

        '---------------------------------------------------------------------------
        SIX(&H2007F0, 1)
        SIX(&H880190, 2)
        ' adr is DataMemAdr shifted left by 4 and then masked with &HFFFF0, because << binds
        ' tighter than And. The low 16 address bits therefore sit in bits 4 to 19, and the low
        ' nibble of this word is left alone. With DataMemAdr = &H7FFE, adr = &H7FFE0 and this word
        ' becomes &H27FFE6; any address bits above the sixteenth are dropped by the mask.
        SIX(&H200006 + adr, 3)
        SIX(&H207847, 4)
        'NOP
        SIX(0, 5)
        ' SIX_NTime is passed 5, the highest slot number queued above, so the setup is handled
        ' before any block batch is built.
        SIX_NTime(5)

        ' The bar range is DataMem * 2, a byte count, and ProgBarStart below receives the byte
        ' address of each block.
        Main.ProgBarSet(0, Device.DataMem * 2, 0, 2)

        ' The bound is inclusive, so a block also starts when EEDataAdr equals DataMem * 2. Each
        ' block covers 64 bytes: 8 passes of 8 bytes.
        For EEDataAdr As Integer = 0 To Device.DataMem * 2 Step 64
            ' FT_Reset is called before each block's 160 slots are queued; slot numbers restart at
            ' 1 for every block.
            Writer.FT_Reset()
            Main.ProgBarStart(EEDataAdr)

            For i As Integer = 0 To 7

                ' Each pass uses 20 slots, so pass i covers slots i * 20 + 1 to i * 20 + 20, and
                ' pass 7 ends at slot 160.
                DummyLoopWord = i * 20                                  'Offset

                '---------------------------------------------------------------------------
                SIX(&HBA0B96, 1 + DummyLoopWord)
                'NOP
                SIX(0, 2 + DummyLoopWord)
                'NOP
                SIX(0, 3 + DummyLoopWord)
                ' Here REGOUT only takes a slot number and its return value is dropped. The word
                ' it reads is decoded later from FT_In_Buffer at this slot's bytes. The three
                ' reads of a pass sit at slots 4, 12 and 17.
                Call REGOUT(4 + DummyLoopWord)
                'NOP
                SIX(0, 5 + DummyLoopWord)
                '---------------------------------------------------------------------------
                SIX(&HBADBB6, 6 + DummyLoopWord)
                'NOP
                SIX(0, 7 + DummyLoopWord)
                'NOP
                SIX(0, 8 + DummyLoopWord)
                '---------------------------------------------------------------------------
                SIX(&HBAD3D6, 9 + DummyLoopWord)
                'NOP
                SIX(0, 10 + DummyLoopWord)
                'NOP
                SIX(0, 11 + DummyLoopWord)
                Call REGOUT(12 + DummyLoopWord)
                'NOP
                SIX(0, 13 + DummyLoopWord)
                '---------------------------------------------------------------------------
                SIX(&HBA0BB6, 14 + DummyLoopWord)
                'NOP
                SIX(0, 15 + DummyLoopWord)
                'NOP
                SIX(0, 16 + DummyLoopWord)
                Call REGOUT(17 + DummyLoopWord)
                'NOP
                SIX(0, 18 + DummyLoopWord)
                '---------------------------------------------------------------------------
                SIX(&H40200, 19 + DummyLoopWord)
                'NOP
                SIX(0, 20 + DummyLoopWord)

            Next

            ' The byte count matches 160 slots of 84 bytes. The decoding below indexes
            ' FT_In_Buffer only after this write and read exchange.
            SerialPort.Write_Data_Bytes(12 * 1120)                         ' Command to FT232
            SerialPort.Read_Data_Bytes(12 * 1120)

            For i As Integer = 0 To 7

                ' Each pass yields 8 bytes of the block, so pass i writes at EEDataAdr + i * 8.
                DummyLoopWord = i * 8                                       'Offset

                flag = ""

                ' i * 84 * 20 is the start of pass i in the buffer, and 252 = 3 * 84 is the start
                ' of slot 4, the first REGOUT. Sampling every third byte from +37 to +82 gives 16
                ' samples, and each is prepended to flag so the first sample becomes bit 0. For
                ' pass 1 the samples are bytes 1969 to 2014.
                For j As Integer = i * 84 * 20 + 252 + 37 To i * 84 * 20 + 252 + 82 Step 3
                    Dim Data As Integer = SerialPort.FT_In_Buffer(j)
                    If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                        VddDataBit = "1"
                    Else
                        VddDataBit = "0"
                    End If
                    ' Prepending builds the string most-significant bit first, which is the order
                    ' Convert.ToInt32(flag, 2) reads. Sixteen bits give a value from 0 to 65535.
                    flag = VddDataBit & flag
                Next
                EEDataWord = Convert.ToInt32(flag, 2) ' Convert string to integer
                ' The first word's low byte goes to offset 0 and its high byte to offset 1 of the
                ' pass's 8 bytes.
                FileOpenSave.EEDataInDevice(EEDataAdr + DummyLoopWord) = EEDataWord And 255
                FileOpenSave.EEDataInDevice(EEDataAdr + 1 + DummyLoopWord) = EEDataWord >> 8 And 255

                flag = ""

                ' 924 = 11 * 84 is the start of slot 12, the second REGOUT of the pass.
                For j As Integer = i * 84 * 20 + 924 + 37 To i * 84 * 20 + 924 + 82 Step 3
                    Dim Data As Integer = SerialPort.FT_In_Buffer(j)
                    If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                        VddDataBit = "1"
                    Else
                        VddDataBit = "0"
                    End If
                    flag = VddDataBit & flag
                Next
                EEDataWord = Convert.ToInt32(flag, 2) ' Convert string to integer
                ' The second word is split unevenly: its low byte goes to offset 2 and its high
                ' byte to offset 6. Offsets 3 and 7 are never written by this method.
                FileOpenSave.EEDataInDevice(EEDataAdr + 2 + DummyLoopWord) = EEDataWord And 255
                FileOpenSave.EEDataInDevice(EEDataAdr + 6 + DummyLoopWord) = EEDataWord >> 8 And 255

                flag = ""

                ' 1344 = 16 * 84 is the start of slot 17, the third REGOUT of the pass.
                For j As Integer = i * 84 * 20 + 1344 + 37 To i * 84 * 20 + 1344 + 82 Step 3
                    Dim Data As Integer = SerialPort.FT_In_Buffer(j)
                    If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                        VddDataBit = "1"
                    Else
                        VddDataBit = "0"
                    End If
                    flag = VddDataBit & flag
                Next
                EEDataWord = Convert.ToInt32(flag, 2) ' Convert string to integer
                ' The third word fills offsets 4 and 5, completing the 0, 1, 2, 6, 4, 5 ordering
                ' shared with the test memory readers.
                FileOpenSave.EEDataInDevice(EEDataAdr + 4 + DummyLoopWord) = EEDataWord And 255
                FileOpenSave.EEDataInDevice(EEDataAdr + 5 + DummyLoopWord) = EEDataWord >> 8 And 255

            Next
        Next
        Main.ProgBarStop()
    End Sub

    ''' <summary>
    ''' Reads one word at the given address. adr gets the same shift-and-mask packing as in the
    ''' EEPROM reader, so &amp;H1234 becomes &amp;H12340 and is added into the word in slot 3. Eight
    ''' slots are queued and flushed with SIX_NTime(8), then REGOUT(0) returns the word directly
    ''' with no buffer decoding, and Reset_Device_Internal_PC runs after the read.
    ''' </summary>
    Public Function SIX_Read_ApplicationID_Word(ByVal adr As Integer) As Integer

        ' Reassigning the ByVal parameter changes only the local copy; the caller's value stays as
        ' passed.
        adr = adr << 4 And &HFFFF0

        ' *** Transimit Algorithm ***

        Exit_Reset_Vector()

        '---------------------------------------------------------------------------
        SIX(&H200800, 1)
        SIX(&H880190, 2)
        ' The low nibble here is 0, unlike the &H200006 used by the EEPROM reader; adr never
        ' touches it because its low four bits are cleared.
        SIX(&H200000 + adr, 3)
        SIX(&H207841, 4)
        'NOP
        SIX(0, 5)
        '---------------------------------------------------------------------------
        SIX(&HBA0890, 6)
        'NOP
        SIX(0, 7)
        'NOP
        SIX(0, 8)

        ' 8 is the highest slot number queued in this method.
        SIX_NTime(8)

        '-------------------- Read ------------------------------------
        SIX_Read_ApplicationID_Word = REGOUT(0)
        '--------------------------------------------------------------
        Reset_Device_Internal_PC()

        ' *** End Transmit Algorithm ***

    End Function

    ''' <summary>
    ''' Reads test memory one 16-byte group at a time without row batching. Each group runs a
    ''' 28-slot sequence and then five two-slot sequences, and after each of the six sequences
    ''' REGOUT(0) returns one word. Six words fill 12 of the 16 bytes; offsets 3, 7, 11 and 15 are
    ''' left as they were.
    ''' </summary>
    Public Sub SIX_Read_Exec()

        ' *** Transimit Algorithm ***

        Exit_Reset_Vector()

        '---------------------------------------------------------------------------
        SIX(&H200800, 1)
        SIX(&H880190, 2)
        SIX(&HEB0300, 3)
        ' The setup uses slots 1 to 3 and is flushed on its own before the group loop.
        SIX_NTime(3)

        Dim TestMemWords As Integer
        ' dsPIC30F uses 1470 words and every other family uses 4094; Device.TestMem is not
        ' consulted here.
        If Device.Family = dsPIC30F Then
            TestMemWords = 1470
        Else
            TestMemWords = 4094
        End If

        ' The last byte index is (words + 2) * 2 - 1: 2943 for 1470 words and 8191 for 4094 words.
        Main.ProgBarSet(0, (TestMemWords + 2) * 2 - 1, 0, 2)


        ' Step 16 matches the 16 bytes each iteration fills. 0 To 2943 gives 184 groups (0 to
        ' 2928), and 0 To 8191 gives 512 groups.
        For TestMemAdr As Integer = 0 To (TestMemWords + 2) * 2 - 1 Step 16

            Main.ProgBarStart(TestMemAdr)
            ' DoEvents lets the form process pending messages between groups, so the progress bar
            ' repaints during the long loop.
            Application.DoEvents()

            ' Test Mem
            SIX(&HEB0380, 1)
            'NOP
            SIX(0, 2)
            SIX(&HBA1B96, 3)
            'NOP
            SIX(0, 4)
            'NOP
            SIX(0, 5)
            '---------------------------------------------------------------------------
            SIX(&HBADBB6, 6)
            'NOP
            SIX(0, 7)
            'NOP
            SIX(0, 8)
            SIX(&HBADBD6, 9)
            SIX(0, 10)
            SIX(0, 11)
            SIX(&HBA1BB6, 12)
            SIX(0, 13)
            SIX(0, 14)

            SIX(&HBA1B96, 15)
            SIX(0, 16)
            SIX(0, 17)
            SIX(&HBADBB6, 18)
            SIX(0, 19)
            SIX(0, 20)

            SIX(&HBADBD6, 21)
            SIX(0, 22)
            SIX(0, 23)
            SIX(&HBA1BB6, 24)
            SIX(0, 25)
            SIX(0, 26)

            ' The word in slot 27 comes just before the first of six reads. The later reads use
            ' &H883C21 to &H883C25, which differ only in the last hex digit.
            SIX(&H883C20, 27)
            SIX(0, 28)

            ' 28 is the highest slot number of this sequence; the read that follows takes its
            ' value straight from REGOUT(0).
            SIX_NTime(28)



            '-------------------- Read ------------------------------------
            Dim WriteBackWord As Integer
            ' REGOUT(0) returns the first word; its low byte goes to offset 0 and its high byte to
            ' offset 1 of the group.
            WriteBackWord = REGOUT(0)

            FileOpenSave.TestMemData(TestMemAdr) = WriteBackWord And 255
            FileOpenSave.TestMemData(TestMemAdr + 1) = WriteBackWord >> 8 And 255
            '--------------------------------------------------------------

            SIX(&H883C21, 1)
            'NOP
            SIX(0, 2)

            ' Each later read is a fresh two-slot batch numbered from 1 and flushed before its
            ' REGOUT(0).
            SIX_NTime(2)

            '-------------------- Read ------------------------------------
            WriteBackWord = REGOUT(0)

            FileOpenSave.TestMemData(TestMemAdr + 2) = WriteBackWord And 255
            ' For the second word, the low byte goes to offset 2 and the high byte to offset 6,
            ' the same split the other readers use for their three-word groups.
            FileOpenSave.TestMemData(TestMemAdr + 6) = WriteBackWord >> 8 And 255
            '--------------------------------------------------------------

            SIX(&H883C22, 1)
            'NOP
            SIX(0, 2)

            SIX_NTime(2)

            '-------------------- Read ------------------------------------
            WriteBackWord = REGOUT(0)

            FileOpenSave.TestMemData(TestMemAdr + 4) = WriteBackWord And 255
            FileOpenSave.TestMemData(TestMemAdr + 5) = WriteBackWord >> 8 And 255
            '--------------------------------------------------------------

            SIX(&H883C23, 1)
            'NOP
            SIX(0, 2)

            SIX_NTime(2)

            '-------------------- Read ------------------------------------
            WriteBackWord = REGOUT(0)

            ' The fourth to sixth words repeat the pattern of the first three 8 bytes further on:
            ' 8 and 9, then 10 and 14, then 12 and 13.
            FileOpenSave.TestMemData(TestMemAdr + 8) = WriteBackWord And 255
            FileOpenSave.TestMemData(TestMemAdr + 9) = WriteBackWord >> 8 And 255
            '--------------------------------------------------------------

            SIX(&H883C24, 1)
            'NOP
            SIX(0, 2)

            SIX_NTime(2)

            '-------------------- Read ------------------------------------
            WriteBackWord = REGOUT(0)

            FileOpenSave.TestMemData(TestMemAdr + 10) = WriteBackWord And 255
            FileOpenSave.TestMemData(TestMemAdr + 14) = WriteBackWord >> 8 And 255
            '--------------------------------------------------------------


            SIX(&H883C25, 1)
            'NOP
            SIX(0, 2)

            SIX_NTime(2)

            '-------------------- Read ------------------------------------
            WriteBackWord = REGOUT(0)

            ' After this sixth word, Reset_Device_Internal_PC runs inside the loop, so every group
            ' ends with it, while Exit_Reset_Vector ran only once before the loop.
            FileOpenSave.TestMemData(TestMemAdr + 12) = WriteBackWord And 255
            FileOpenSave.TestMemData(TestMemAdr + 13) = WriteBackWord >> 8 And 255
            '--------------------------------------------------------------

            Reset_Device_Internal_PC()

        Next
        Main.ProgBarStop()

    End Sub

    ''' <summary>
    ''' Batched version of the test memory read. A row of 16 groups (dsPIC30F) or 8 groups (the
    ''' other listed families) is queued as 46-slot passes, exchanged in one 41216-byte transfer,
    ''' and decoded into six words per 16-byte group. The buffer size is the same for both, so a
    ''' slot owns 41216 / 736 = 56 bytes for dsPIC30F and 41216 / 368 = 112 bytes otherwise. Those
    ''' sizes set the offsets and sample strides of the two decoders.
    ''' </summary>
    Public Sub SIX_Read_Exec_BB()
        Dim RowNumber As Integer
        Dim flag As String
        Dim Data As Integer
        Dim DummyString As String = ""
        Dim Dummy_Byte As Byte
        ' Uses the same pin mask as the EEPROM reader: _Data_Out_Hi if it is nonzero, else
        ' _Data_Out_Lo.
        If Writer._Data_Out_Hi > 0 Then Dummy_Byte = Writer._Data_Out_Hi Else Dummy_Byte = Writer._Data_Out_Lo

        Exit_Reset_Vector()
        '---------------------------------------------------------------------------
        SIX(&H200800, 1)
        SIX(&H880190, 2)
        ' The setup is flushed as slots 1 to 3 before the row loop; each row batch then starts
        ' again from slot 1.
        SIX(&HEB0300, 3)
        '--------------------------------------------------------------------------------
        SIX_NTime(3)

        Dim TestMemWords As Integer
        Dim RowWord2, RowWord3 As Integer
        Dim Loop_Groesse As Integer
        Dim Addressscot As Integer
        ' RowWord3 must equal (RowWord2 + 1) * 16, because each inner pass fills 16 bytes
        ' (Addressscot = i * 16). That gives 16 * 16 = 256 for dsPIC30F and 8 * 16 = 128 for the
        ' others.
        Select Case Device.Family
            Case dsPIC30F
                TestMemWords = 1470
                RowWord2 = 15
                RowWord3 = 256
            ' dsPIC30F keeps the fixed 1470-word size of SIX_Read_Exec, while these families take
            ' their size from Device.TestMem.
            Case dsPIC33F
                TestMemWords = Device.TestMem
                RowWord2 = 7
                RowWord3 = 128
            Case PIC24H
                TestMemWords = Device.TestMem
                RowWord2 = 7
                RowWord3 = 128
            Case PIC24FJ
                TestMemWords = Device.TestMem
                RowWord2 = 7
                RowWord3 = 128
            Case PIC24FK
                TestMemWords = Device.TestMem
                RowWord2 = 7
                RowWord3 = 128
        End Select

        Main.ProgBarSet(0, (TestMemWords + 2) * 2 - 1, 0, 2)

        ' This is an inclusive last-byte bound stepping by one row. For dsPIC30F, 0 To 2943 Step 256
        ' gives 12 rows, the last at 2816 writing up to index 3070.
        For TestMemAdr As Integer = 0 To (TestMemWords + 2) * 2 - 1 Step RowWord3
            ' FT_Reset is called before each row's passes are queued.
            Writer.FT_Reset()

            Main.ProgBarStart(TestMemAdr)
            Application.DoEvents()

            ' Each read uses 46 slots, and i * 46 keeps slot numbers unique in the row. That is 16
            ' * 46 = 736 slots for dsPIC30F and 8 * 46 = 368 for the others.
            For i As Integer = 0 To RowWord2
                Loop_Groesse = i * 46

                '---------------------------------------------------------------------------
                SIX(&HEB0380, 1 + Loop_Groesse)
                'NOP
                SIX(0, 2 + Loop_Groesse)
                SIX(&HBA1B96, 3 + Loop_Groesse)
                'NOP
                SIX(0, 4 + Loop_Groesse)
                'NOP
                SIX(0, 5 + Loop_Groesse)
                '--------------------------------------------------------------------
                SIX(&HBADBB6, 6 + Loop_Groesse)
                'NOP
                SIX(0, 7 + Loop_Groesse)
                'NOP
                SIX(0, 8 + Loop_Groesse)
                '--------------------------------------------------------------------
                SIX(&HBADBD6, 9 + Loop_Groesse)
                'NOP
                SIX(0, 10 + Loop_Groesse)
                'NOP
                SIX(0, 11 + Loop_Groesse)
                '--------------------------------------------------------------------
                SIX(&HBA1BB6, 12 + Loop_Groesse)
                'NOP
                SIX(0, 13 + Loop_Groesse)
                'NOP
                SIX(0, 14 + Loop_Groesse)
                '--------------------------------------------------------------------
                SIX(&HBA1B96, 15 + Loop_Groesse)
                'NOP
                SIX(0, 16 + Loop_Groesse)
                'NOP
                SIX(0, 17 + Loop_Groesse)
                '--------------------------------------------------------------------
                SIX(&HBADBB6, 18 + Loop_Groesse)
                'NOP
                SIX(0, 19 + Loop_Groesse)
                'NOP
                SIX(0, 20 + Loop_Groesse)
                '--------------------------------------------------------------------
                SIX(&HBADBD6, 21 + Loop_Groesse)
                'NOP
                SIX(0, 22 + Loop_Groesse)
                'NOP
                SIX(0, 23 + Loop_Groesse)
                '--------------------------------------------------------------------
                SIX(&HBA1BB6, 24 + Loop_Groesse)
                'NOP
                SIX(0, 25 + Loop_Groesse)
                'NOP
                SIX(0, 26 + Loop_Groesse)
                '--------------------------------------------------------------------
                SIX(&H883C20, 27 + Loop_Groesse)
                'NOP
                SIX(0, 28 + Loop_Groesse)
                ' The six REGOUT reads sit at slots 29, 32, 35, 38, 41 and 44 of each pass, three
                ' apart. The decoder finds each one at (slot - 1) times the bytes per slot.
                Call REGOUT(29 + Loop_Groesse)
                SIX(&H883C21, 30 + Loop_Groesse)
                'NOP
                SIX(0, 31 + Loop_Groesse)
                Call REGOUT(32 + Loop_Groesse)
                SIX(&H883C22, 33 + Loop_Groesse)
                'NOP
                SIX(0, 34 + Loop_Groesse)
                Call REGOUT(35 + Loop_Groesse)
                SIX(&H883C23, 36 + Loop_Groesse)
                'NOP
                SIX(0, 37 + Loop_Groesse)
                Call REGOUT(38 + Loop_Groesse)
                SIX(&H883C24, 39 + Loop_Groesse)
                'NOP
                SIX(0, 40 + Loop_Groesse)
                Call REGOUT(41 + Loop_Groesse)
                SIX(&H883C25, 42 + Loop_Groesse)
                'NOP
                SIX(0, 43 + Loop_Groesse)
                Call REGOUT(44 + Loop_Groesse)
                '----------------------------------------------------------------------------
                If Device.Family = dsPIC30F Then
                    SIX(&H40100, 45 + Loop_Groesse)
                Else
                    SIX(&H40200, 45 + Loop_Groesse)
                End If
                'NOP
                SIX(0, 46 + Loop_Groesse)

            Next

            Select Case Device.Family
                Case dsPIC30F

                    ' 41216 = 736 * 56, that is 16 passes of 46 slots at 56 bytes each.
                    SerialPort.Write_Data_Bytes(41216)
                    SerialPort.Read_Data_Bytes(41216)

                    For i As Integer = 0 To 15

                        Addressscot = i * 16
                        ' Pass i starts at byte i * 56 * 46 = i * 2576.
                        Loop_Groesse = i * 56 * 46

                        ' Test Mem 1
                        RowNumber = Loop_Groesse + 1568
                        flag = ""

                        ' RowNumber 1568 = 28 * 56 is where slot 29 begins. Every second byte from
                        ' +25 to +55 is sampled, giving 16 samples with the first as bit 0. For
                        ' pass 0 these are bytes 1593 to 1623.
                        For j As Integer = RowNumber + 25 To RowNumber + 55 Step 2
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Dim Exec_Code As Integer = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 1) = Exec_Code >> 8 And 255


                        ' Test Mem 2
                        RowNumber = Loop_Groesse + 1736
                        flag = ""

                        ' 1736 = 31 * 56 is the start of slot 32. The next four reads step 168 = 3
                        ' * 56 bytes at a time: 1904, 2072, 2240 and 2408.
                        For j As Integer = RowNumber + 25 To RowNumber + 55 Step 2
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Exec_Code = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 2) = Exec_Code And 255
                        ' Bytes 3, 7, 11 and 15 of each 16-byte group are not written, as in
                        ' SIX_Read_Exec.
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 6) = Exec_Code >> 8 And 255

                        ' Test Mem 3
                        RowNumber = Loop_Groesse + 1904
                        flag = ""

                        For j As Integer = RowNumber + 25 To RowNumber + 55 Step 2
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Exec_Code = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 4) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 5) = Exec_Code >> 8 And 255

                        ' Test Mem 4
                        RowNumber = Loop_Groesse + 2072
                        flag = ""

                        For j As Integer = RowNumber + 25 To RowNumber + 55 Step 2
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Exec_Code = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 8) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 9) = Exec_Code >> 8 And 255

                        ' Test Mem 5
                        RowNumber = Loop_Groesse + 2240
                        flag = ""

                        For j As Integer = RowNumber + 25 To RowNumber + 55 Step 2
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Exec_Code = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 10) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 14) = Exec_Code >> 8 And 255

                        ' Test Mem 6
                        RowNumber = Loop_Groesse + 2408
                        flag = ""

                        For j As Integer = RowNumber + 25 To RowNumber + 55 Step 2
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Exec_Code = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 12) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 13) = Exec_Code >> 8 And 255

                    Next

                ' These four families share one layout: 8 passes of 46 slots in the same 41216
                ' bytes, so 112 bytes per slot, twice the dsPIC30F figure.
                Case dsPIC33F, PIC24H, PIC24FJ, PIC24FK

                    SerialPort.Write_Data_Bytes(41216)
                    SerialPort.Read_Data_Bytes(41216)

                    For i As Integer = 0 To 7

                        Addressscot = i * 16
                        ' Pass i starts at byte i * 112 * 46 = i * 5152.
                        Loop_Groesse = i * 112 * 46

                        ' Test Mem 1
                        RowNumber = Loop_Groesse + 3136
                        flag = ""

                        ' 3136 = 28 * 112 is the start of slot 29. Every fourth byte from +49 to
                        ' +109 is sampled, because stepping by 4 never reaches the +110 bound.
                        ' That gives 16 samples with the first as bit 0; for pass 0 these are
                        ' bytes 3185 to 3245.
                        For j As Integer = RowNumber + 49 To RowNumber + 110 Step 4
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Dim Exec_Code As Integer = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 1) = Exec_Code >> 8 And 255

                        ' Test Mem 2
                        RowNumber = Loop_Groesse + 3472
                        flag = ""

                        ' 3472 = 31 * 112 is the start of slot 32; each following read is 336 = 3
                        ' * 112 bytes later.
                        For j As Integer = RowNumber + 49 To RowNumber + 110 Step 4
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Exec_Code = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 2) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 6) = Exec_Code >> 8 And 255

                        ' Test Mem 3
                        RowNumber = Loop_Groesse + 3808
                        flag = ""

                        For j As Integer = RowNumber + 49 To RowNumber + 110 Step 4
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Exec_Code = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 4) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 5) = Exec_Code >> 8 And 255

                        ' Test Mem 4
                        RowNumber = Loop_Groesse + 4144
                        flag = ""

                        For j As Integer = RowNumber + 49 To RowNumber + 110 Step 4
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Exec_Code = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 8) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 9) = Exec_Code >> 8 And 255

                        ' Test Mem 5
                        RowNumber = Loop_Groesse + 4480
                        flag = ""

                        For j As Integer = RowNumber + 49 To RowNumber + 110 Step 4
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Exec_Code = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 10) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 14) = Exec_Code >> 8 And 255

                        ' Test Mem 6
                        RowNumber = Loop_Groesse + 4816
                        flag = ""

                        For j As Integer = RowNumber + 49 To RowNumber + 110 Step 4
                            Data = SerialPort.FT_In_Buffer(j)
                            If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                                DummyString = "1"
                            Else
                                DummyString = "0"
                            End If
                            flag = DummyString & flag
                        Next

                        Exec_Code = Convert.ToInt32(flag, 2)
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 12) = Exec_Code And 255
                        FileOpenSave.TestMemData(TestMemAdr + Addressscot + 13) = Exec_Code >> 8 And 255

                    Next
            End Select

        Next

        Main.ProgBarStop()

    End Sub

    ''' <summary>
    ''' Test memory reader with the same pass layout as the EEPROM reader. Each 256-byte row is 32
    ''' passes of 20 slots with three REGOUT reads each, exchanged as 53760 bytes and decoded into
    ''' 8-byte groups. 53760 / 640 = 84 bytes per slot, as in SIX_Read_Data_EEPROM_24FK_BB, so the
    ''' decoding offsets 252, 924 and 1344 and the step-3 sampling carry over unchanged.
    ''' </summary>
    Public Sub SIX_Read_Exec_24F_BB()
        Dim TestMemWords As Integer
        Dim RowNumber As Integer
        Dim flag As String
        Dim Data As Integer
        Dim DummyString As String = ""
        Dim Dummy_Byte As Byte
        If Writer._Data_Out_Hi > 0 Then Dummy_Byte = Writer._Data_Out_Hi Else Dummy_Byte = Writer._Data_Out_Lo

        Exit_Reset_Vector()
        '---------------------------------------------------------------------------
        SIX(&H200800, 1)
        SIX(&H880190, 2)
        SIX(&HEB0300, 3)
        '--------------------------------------------------------------------------------
        SIX(&H207847, 4)
        'NOP
        SIX(0, 5)
        ' The setup adds slot 4 (&H207847, also used by the EEPROM reader) and a NOP, so 5 slots
        ' are flushed.
        SIX_NTime(5)

        ' The size is fixed at 2046 words; neither Device.Family nor Device.TestMem is read in
        ' this method.
        TestMemWords = 2046

        Dim Loop_Groesse As Integer
        Dim Addressscot As Integer
        Dim RowWord2, RowWord3 As Integer
        RowWord2 = 31
        ' RowWord3 = (RowWord2 + 1) * 8 = 256, that is 32 passes of 8 bytes each.
        RowWord3 = 256

        ' The range ends at (2046 + 2) * 2 = 4096, without the - 1 used by SIX_Read_Exec_BB.
        Main.ProgBarSet(0, (TestMemWords + 2) * 2, 0, 2)

        ' The bound 4096 is inclusive, so rows start at 0, 256 and so on up to and including 4096.
        For TestMemAdr As Integer = 0 To (TestMemWords + 2) * 2 Step RowWord3
            Writer.FT_Reset()

            For i As Integer = 0 To RowWord2

                ' Progress is reported per pass while slots are being queued, before the row's
                ' transfer; each pass stands for 8 bytes.
                Main.ProgBarStart(TestMemAdr + i * 8)
                Application.DoEvents()

                ' Each pass uses 20 slots, so pass 31 ends at slot 640.
                Loop_Groesse = i * 20

                    '---------------------------------------------------------------------------
                    SIX(&HBA0B96, 1 + Loop_Groesse)
                    'NOP
                    SIX(0, 2 + Loop_Groesse)
                    'NOP
                    SIX(0, 3 + Loop_Groesse)
                    ' Reads sit at slots 4, 12 and 17, as in the EEPROM reader; their results are
                    ' decoded from the buffer after the exchange.
                    Call REGOUT(4 + Loop_Groesse)
                    'NOP
                    SIX(0, 5 + Loop_Groesse)
                    '---------------------------------------------------------------------------
                    SIX(&HBADBB6, 6 + Loop_Groesse)
                    'NOP
                    SIX(0, 7 + Loop_Groesse)
                    'NOP
                    SIX(0, 8 + Loop_Groesse)
                    '---------------------------------------------------------------------------
                    SIX(&HBAD3D6, 9 + Loop_Groesse)
                    'NOP
                    SIX(0, 10 + Loop_Groesse)
                    'NOP
                    SIX(0, 11 + Loop_Groesse)
                    Call REGOUT(12 + Loop_Groesse)
                    'NOP
                    SIX(0, 13 + Loop_Groesse)
                    '---------------------------------------------------------------------------
                    SIX(&HBA0BB6, 14 + Loop_Groesse)
                    'NOP
                    SIX(0, 15 + Loop_Groesse)
                    'NOP
                    SIX(0, 16 + Loop_Groesse)
                    Call REGOUT(17 + Loop_Groesse)
                    'NOP
                    SIX(0, 18 + Loop_Groesse)
                    '---------------------------------------------------------------------------
                    SIX(&H40200, 19 + Loop_Groesse)
                    'NOP
                    SIX(0, 20 + Loop_Groesse)


            Next

            ' 53760 = 640 * 84, four times the EEPROM reader's 13440 because there are four times
            ' as many passes.
            SerialPort.Write_Data_Bytes(53760)
            SerialPort.Read_Data_Bytes(53760)

            For i As Integer = 0 To RowWord2
                Addressscot = i * 8
                ' Pass i starts at byte i * 84 * 20 = i * 1680, and Addressscot = i * 8 places its
                ' three words.
                Loop_Groesse = i * 84 * 20

                ' Test Mem 1
                RowNumber = Loop_Groesse + 252
                flag = ""

                ' Slot 4 begins at 252 = 3 * 84. Sampling every third byte from +37 to +82 gives
                ' 16 samples, with the first as bit 0.
                For j As Integer = RowNumber + 37 To RowNumber + 82 Step 3
                    Data = SerialPort.FT_In_Buffer(j)
                    If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                        DummyString = "1"
                    Else
                        DummyString = "0"
                    End If
                    flag = DummyString & flag
                Next

                Dim Exec_Code As Integer = Convert.ToInt32(flag, 2)
                FileOpenSave.TestMemData(TestMemAdr + Addressscot) = Exec_Code And 255
                FileOpenSave.TestMemData(TestMemAdr + Addressscot + 1) = Exec_Code >> 8 And 255

                ' Test Mem 2
                RowNumber = Loop_Groesse + 924
                flag = ""

                For j As Integer = RowNumber + 37 To RowNumber + 82 Step 3
                    Data = SerialPort.FT_In_Buffer(j)
                    If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                        DummyString = "1"
                    Else
                        DummyString = "0"
                    End If
                    flag = DummyString & flag
                Next

                Exec_Code = Convert.ToInt32(flag, 2)
                ' The low byte goes to offset 2 and the high byte to offset 6; offsets 3 and 7 of
                ' each group stay unwritten.
                FileOpenSave.TestMemData(TestMemAdr + Addressscot + 2) = Exec_Code And 255
                FileOpenSave.TestMemData(TestMemAdr + Addressscot + 6) = Exec_Code >> 8 And 255


                ' Test Mem 3
                RowNumber = Loop_Groesse + 1344
                flag = ""

                For j As Integer = RowNumber + 37 To RowNumber + 82 Step 3
                    Data = SerialPort.FT_In_Buffer(j)
                    If (Data And Dummy_Byte) = Writer._Data_Out_Hi Then
                        DummyString = "1"
                    Else
                        DummyString = "0"
                    End If
                    flag = DummyString & flag
                Next

                Exec_Code = Convert.ToInt32(flag, 2)
                ' Offsets 4 and 5 complete the group, and the next pass starts 8 bytes further on.
                FileOpenSave.TestMemData(TestMemAdr + Addressscot + 4) = Exec_Code And 255
                FileOpenSave.TestMemData(TestMemAdr + Addressscot + 5) = Exec_Code >> 8 And 255

            Next
        Next


        Main.ProgBarStop()

    End Sub

End Module
End Namespace
