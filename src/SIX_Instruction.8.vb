' Reads a PIC24 or dsPIC device's code memory into FileOpenSave.CodeInDevice, using one of three
' readers. Each reader calls Exit_Reset_Vector, queues SIX commands that load a table pointer of
' zero, and then walks code memory in fixed steps. The 24FK reader sends each small batch with
' SIX_NTime and takes each 16-bit value from REGOUT(0) straight away. The two block readers queue
' many frames, send them in one Write_Data_Bytes/Read_Data_Bytes exchange, and rebuild every value
' bit by bit from sampled bytes of SerialPort.FT_In_Buffer. Every reader stores three 16-bit reads
' per pair of instruction words into four bytes per word, and reports progress through Main and
' Language.
Imports System.IO, System.Threading

Namespace PICProg4U
Partial Module SIX_Instruction

#Region "Read Code Memory Support Functions"

    ''' <summary>
    ''' Reads code memory one pair of instruction words per loop pass. Each pass sends four small
    ''' batches: three end with a 16-bit read from REGOUT(0), and the fourth reads nothing. Slot
    ''' numbers restart at 1 in every batch, and the count given to SIX_NTime equals the highest
    ''' slot queued.
    ''' </summary>
    Sub SIX_Read_Code_Memory_24FK()
        'Used for PIC24FK devices with 24 bit commands

        Dim x As Integer
        Dim TBLPAG As Integer
        Dim FLASH_pointer As Integer
        Dim Register_value As Integer
        Dim LSB As Integer
        Dim MSB As Integer
        Dim RawBytesLo As String = ""           'Temporary string to store data extracted from D11 of the incoming bytes
        Dim ConvertDone As String               'Temp string to store if low byte was high or low
        Dim ConvertValue As Integer             'Rebuild the low byte from raw bits
        Dim Ptr_Out_Lo As Byte                  'Used to extract lo byte pointer

        'Set the read pointer
        Exit_Reset_Vector()
        FLASH_pointer = 0
        ' TBLPAG keeps pointer bits 16 and up, placed four bits left, which is where the command
        ' word takes them. Pointer 65536 gives 65536 >> 12 = 16 = &H10, so &H200010 would be sent.
        ' With the pointer at 0 here, both values are 0.
        TBLPAG = (FLASH_pointer >> 12) And &HFF0
        ' LSB keeps the low 16 bits of the pointer, shifted left by 4 and masked to 20 bits. For
        ' pointer 65536, 65536 << 4 = &H100000 and the mask clears it to 0, so the page value
        ' alone carries that address.
        LSB = (FLASH_pointer << 4) And &HFFFF0
        ' Slots 1 to 5 are filled by number and go out together when SIX_NTime(5) runs.
        SIX(&H200000 + TBLPAG, 1)
        SIX(&H880190, 2)
        SIX(&H200006 + LSB, 3)
        SIX(&H207847, 4)
        SIX(&H0, 5)
        SIX_NTime(5)

        ' The bar range is in bytes, two per address unit; CodeMem = 100 gives a range of 0 to
        ' (100 + 2) * 2 - 1 = 203.
        Main.ProgBarSet(0, ((Device.CodeMem + 2) * 2) - 1, 0, 2)
        ' Each pass fills 8 bytes of CodeInDevice, which hold two instruction words at four bytes
        ' each. With CodeMem = 100, the passes start at x = 0, 8, and so on up to 200.
        For x = 0 To ((Device.CodeMem + 2) * 2) - 1 Step 8
            ' Progress counts the words finished after this pass. At x = 0 it shows (0 + 8) / 4 =
            ' 2 of (CodeMem + 2) / 2, so CodeMem = 100 shows 2 / 51.
            Language.Info = "コードメモリを読み取り中…… " + ((x + 8) / 4).ToString() + " / " + ((Device.CodeMem + 2) / 2).ToString() + " インストラクションワード"
            Language.UpdateMsg("I")
            Main.ProgBarStart(x)
            ' DoEvents lets the form repaint the message and bar between passes, and lets other UI
            ' events run while the read is going on.
            System.Windows.Forms.Application.DoEvents()
            ' First batch: its result is the 16-bit value stored little-endian at bytes x and x+1,
            ' the first two bytes of the first word.
            SIX(&HBA0B96, 1)
            SIX(&H0, 2) 'NOP
            SIX(&H0, 3) 'NOP
            SIX_NTime(3)
            ' REGOUT(0) is read right after the batch goes out, so each value is stored at once.
            ' The block readers below instead decode their values from a raw buffer after a whole
            ' block.
            Register_value = REGOUT(0)
            FileOpenSave.CodeInDevice(x) = Register_value And &HFF
            FileOpenSave.CodeInDevice(x + 1) = (Register_value >> 8) And &HFF
            '************************************************************************
            SIX(&H0, 1) 'NOP
            ' Second batch: its result is split across both words. The low byte goes to x+2, the
            ' third byte of the first word, and the high byte to x+6, the third byte of the second
            ' word.
            SIX(&HBADBB6, 2)
            SIX(&H0, 3) 'NOP
            SIX(&H0, 4) 'NOP
            SIX(&HBAD3D6, 5)
            SIX(&H0, 6) 'NOP
            SIX(&H0, 7) 'NOP
            SIX_NTime(7)
            Register_value = REGOUT(0)
            FileOpenSave.CodeInDevice(x + 2) = Register_value And &HFF
            FileOpenSave.CodeInDevice(x + 6) = (Register_value >> 8) And &HFF
            '************************************************************************
            SIX(&H0, 1) 'NOP
            ' Third batch: its result fills the first two bytes of the second word, x+4 and x+5.
            ' Bytes x+3 and x+7 are not written by this loop, so they keep whatever CodeInDevice
            ' held before.
            SIX(&HBA0BB6, 2)
            SIX(&H0, 3) 'NOP
            SIX(&H0, 4) 'NOP
            SIX_NTime(4)
            Register_value = REGOUT(0)
            FileOpenSave.CodeInDevice(x + 4) = Register_value And &HFF
            FileOpenSave.CodeInDevice(x + 5) = (Register_value >> 8) And &HFF
            '************************************************************************
            SIX(&H0, 1) 'NOP
            ' Closing batch with no read. It is sent on every pass, the last one included.
            SIX(&HBA1B96, 2)
            SIX(&H0, 3) 'NOP
            SIX_NTime(3)
        Next

        Main.ProgBarStop()

    End Sub

    ''' <summary>
    ''' Reads code memory in blocks: a whole block's command queue goes out in one transfer, and the
    ''' returned samples are decoded bit by bit. It handles families dsPIC30F, dsPIC33F, PIC24H and PIC24FJ; for any
    ''' other family it returns without reading.
    ''' </summary>
    Sub SIX_Read_Code_Memory_BB()
        'Used for PIC24FK devices with 24 bit commands

        Dim x As Integer
        Dim NumFrm, CntB, Cnt4 As Integer
        Dim TBLPAG As Integer
        Dim FLASH_pointer As Integer
        Dim Data As Integer
        Dim LSB As Integer
        Dim MSB As Integer
        Dim RawBytesLo As String = ""           'Temporary string to store data extracted from D11 of the incoming bytes
        Dim ConvertDone As String               'Temp string to store if low byte was high or low
        Dim ConvertValue As Integer             'Rebuild the low byte from raw bits
        Dim Ptr_Out_Lo As Byte                  'Used to extract lo byte pointer
        Dim WordValC0, WordValC1, WordValC2, WordValC3 As Integer 'Each memory section to clock
        Dim IBuff As Integer
        Dim IBuffD, IBuffF As Integer
        Dim Section1, Section2, Section3, Section4 As Integer
        Dim FrameOffset As Integer

        'Determine if D1 was a 1 or 0
        If Writer._Data_Out_Hi > 0 Then
            ' The bit test below compares each sampled byte And Ptr_Out_Lo with _Data_Out_Hi. With
            ' _Data_Out_Hi = 4 the mask is 4, so a sample of &H0C gives 4 = 4, a 1 bit. With
            ' _Data_Out_Hi = 0 the mask falls back to _Data_Out_Lo, and a sample counts as 1 when
            ' that mask bit is clear.
            Ptr_Out_Lo = Writer._Data_Out_Hi
        Else
            Ptr_Out_Lo = Writer._Data_Out_Lo
        End If

        'Determine NumFrames
        Select Case Device.Family
            ' NumFrm is the last frame index, so dsPIC30F runs 16 frames and the other three
            ' families run 8. Each frame yields 16 bytes, which makes CntB, the bytes per block,
            ' 16 * 16 = 256 or 8 * 16 = 128.
            Case dsPIC30F 'PIC24FJ128GB1/GB4 (BB/PT), others later
                NumFrm = 15
                CntB = 256
            Case dsPIC33F 'PIC24FJ256GB3x0 (BB/PT)
                NumFrm = 7
                CntB = 128
            Case PIC24H 'PIC24FJ128GB2x0/GB3x0/GB5x0/GB6x0 (BB/PT)
                NumFrm = 7
                CntB = 128
            Case PIC24FJ 'PIC24FJ256GA/GB1/DA/DB2/DC/DD1 (BB/PT)
                NumFrm = 7
                CntB = 128
        End Select

        Select Case Device.Family
            Case dsPIC30F, dsPIC33F, PIC24H, PIC24FJ 'PIC24FJ128GB1/GB4 (BB/PT), others later
                ' Setup loads a table pointer of 0 with three slots. It sends two fewer than the
                ' setup of the other two readers.
                Exit_Reset_Vector()
                FLASH_pointer = 0
                TBLPAG = (FLASH_pointer >> 12) And &HFF0
                LSB = (FLASH_pointer << 4) And &HFFFF0
                SIX(&H200000 + TBLPAG, 1)
                SIX(&H880190, 2)
                SIX(&H200006 + LSB, 3)
                SIX_NTime(3)

                Main.ProgBarSet(0, ((Device.CodeMem + 2) * 2) - 1, 0, 2)
                ' Each pass is one block of CntB bytes. All its frames are queued, sent in one
                ' transfer, and then decoded into CodeInDevice from CntC0 onward before the next
                ' block starts.
                For CntC0 As Integer = 0 To ((Device.CodeMem + 2) * 2) - 1 Step CntB
                    ' For these two programmer types, Writer.FT_Reset runs once per block, before
                    ' any slot of that block is queued.
                    If Writer.ProgType = EnumType.PIC24_Int_4Pin_HI Or Writer.ProgType = EnumType.PIC24_Int_5Pin_Full Then Writer.FT_Reset()   '************

                    'Move pointer forward through memory
                    If Device.Family <> dsPIC30F Then
                        ' 131072 bytes is 65536 pointer units, where the low 16 bits wrap and the
                        ' page must advance. At CntC0 = 0 this repeats the setup already sent.
                        ' Family dsPIC30F never reloads the page here.
                        If CntC0 Mod 131072 = 0 Then 'After every 131072 bytes read
                            ' CntC0 counts bytes, and two bytes make one pointer unit, so CntC0 =
                            ' 262144 gives pointer 131072. Its page is (131072 >> 12) And &HFF0 =
                            ' &H20, sent as &H200020. Its low part, (131072 << 4) And &HFFFF0, is
                            ' 0, so the offset command is &H200006.
                            FLASH_pointer = (CntC0 / 2 And &HFFFFFF)
                            TBLPAG = (FLASH_pointer >> 12) And &HFF0
                            LSB = (FLASH_pointer << 4) And &HFFFF0
                            SIX(&H200000 + TBLPAG, 1)
                            SIX(&H880190, 2)
                            SIX(&H200006 + LSB, 3)
                            SIX_NTime(3)
                        End If
                    End If

                    ' Frames are numbered 0 to NumFrm and each takes 52 slots, so frame 2 occupies
                    ' slots 105 to 156. A dsPIC30F block's queue ends at slot 16 * 52 = 832.
                    For CntC2 As Integer = 0 To NumFrm
                        IBuff = CntC2 * 52
                        ' The bar advances 16 bytes per frame while frames are only being queued,
                        ' before any data has come back.
                        Main.ProgBarStart(CntC0 + (CntC2 * 16))
                        System.Windows.Forms.Application.DoEvents()
                        ' Slots 1 to 26 are a fixed command sequence. Slots 27 to 50 then move W0
                        ' to W5 out, as the comments below note, with a REGOUT slot after each one
                        ' at 29, 33, 37, 41, 45 and 49.
                        SIX(&HEB0380, (1 + IBuff))
                        SIX(&H0, (2 + IBuff)) 'NOP
                        SIX(&HBA1B96, (3 + IBuff))
                        SIX(&H0, (4 + IBuff)) 'NOP
                        SIX(&H0, (5 + IBuff)) 'NOP
                        SIX(&HBADBB6, (6 + IBuff))
                        SIX(&H0, (7 + IBuff)) 'NOP
                        SIX(&H0, (8 + IBuff)) 'NOP
                        SIX(&HBADBD6, (9 + IBuff))
                        SIX(&H0, (10 + IBuff)) 'NOP
                        SIX(&H0, (11 + IBuff)) 'NOP
                        SIX(&HBA1BB6, (12 + IBuff))
                        SIX(&H0, (13 + IBuff)) 'NOP
                        SIX(&H0, (14 + IBuff)) 'NOP
                        SIX(&HBBA1B96, (15 + IBuff))
                        SIX(&H0, (16 + IBuff)) 'NOP
                        SIX(&H0, (17 + IBuff)) 'NOP
                        SIX(&HBADBB6, (18 + IBuff))
                        SIX(&H0, (19 + IBuff)) 'NOP
                        SIX(&H0, (20 + IBuff)) 'NOP
                        SIX(&HBADBD6, (21 + IBuff))
                        SIX(&H0, (22 + IBuff)) 'NOP
                        SIX(&H0, (23 + IBuff)) 'NOP
                        SIX(&HBA0BB6, (24 + IBuff))
                        SIX(&H0, (25 + IBuff)) 'NOP
                        SIX(&H0, (26 + IBuff)) 'NOP
                        SIX(&H883C20, (27 + IBuff)) 'MOV W0, VISI
                        SIX(&H0, (28 + IBuff)) 'NOP
                        ' REGOUT takes a slot number here just like SIX, and its return value is
                        ' replaced on the next read. The value for this slot is rebuilt later from
                        ' FT_In_Buffer, at the offset of slot 29 within the frame.
                        Data = REGOUT(29 + IBuff)
                        SIX(&H0, (30 + IBuff)) 'NOP
                        SIX(&H883C21, (31 + IBuff)) 'MOV W1, VISI
                        SIX(&H0, (32 + IBuff)) 'NOP
                        Data = REGOUT(33 + IBuff)
                        SIX(&H0, (34 + IBuff)) 'NOP
                        SIX(&H883C22, (35 + IBuff)) 'MOV W2, VISI
                        SIX(&H0, (36 + IBuff)) 'NOP
                        Data = REGOUT(37 + IBuff)
                        SIX(&H0, (38 + IBuff)) 'NOP
                        SIX(&H883C23, (39 + IBuff)) 'MOV W3, VISI
                        SIX(&H0, (40 + IBuff)) 'NOP
                        Data = REGOUT(41 + IBuff)
                        SIX(&H0, (42 + IBuff)) 'NOP
                        SIX(&H883C24, (43 + IBuff)) 'MOV W4, VISI
                        SIX(&H0, (44 + IBuff)) 'NOP
                        Data = REGOUT(45 + IBuff)
                        SIX(&H0, (46 + IBuff)) 'NOP
                        SIX(&H883C25, (47 + IBuff)) 'MOV W5, VISI
                        SIX(&H0, (48 + IBuff)) 'NOP
                        Data = REGOUT(49 + IBuff)
                        SIX(&H0, (50 + IBuff)) 'NOP
                        If Device.Family = dsPIC30F Then
                            ' This is the last command of each frame and the only one that differs
                            ' between dsPIC30F and the other families.
                            SIX(&H40100, (51 + IBuff))
                        Else
                            SIX(&H40200, (51 + IBuff))
                        End If
                        SIX(&H0, (52 + IBuff)) 'NOP
                    Next

                    Select Case Device.Family
                        Case dsPIC30F '46592 bytes
                            ' The byte count must equal frames * 52 slots * slot width: 16 * 52 *
                            ' 56 = 46592. It matches the dsPIC33F/PIC24H size only because their slot
                            ' width is doubled and their frame count halved.
                            SerialPort.Write_Data_Bytes(46592)
                            ' The reply is read back with the same length as the queue written.
                            ' Slot n of frame f starts at ((f * 52) + n - 1) * 56 in FT_In_Buffer,
                            ' and the decoding below depends on that alignment.
                            SerialPort.Read_Data_Bytes(46592)

                            ' Decodes the 16 frames in queue order; each frame's six read slots
                            ' give six 16-bit values.
                            For CntC2 As Integer = 0 To 15
                                MSB = 0
                                FrameOffset = CntC2 * 16
                                ' Section1 is the frame's byte offset in the reply: 52 slots of 56
                                ' bytes, so frame 1 starts at 2912.
                                Section1 = CntC2 * 56 * 52
                                ' 1568 = 28 * 56 is the start of slot 29, the read after MOV W0,
                                ' VISI. The later sections step by 224 = 4 slots to reach slots
                                ' 33, 37, 41, 45 and 49.
                                WordValC0 = 1568 + Section1
                                RawBytesLo = ""
                                'Section 1
                                For z As Integer = WordValC0 + 25 To WordValC0 + 55 Step 2
                                    ' The samples z = start + 25, 27, ..., 55 give 16 bits, one
                                    ' from every second byte of the slot.
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    ' Each new bit goes in front, so the first sample becomes the
                                    ' least significant bit. Samples 1, 0, ..., 0 build
                                    ' "000...01", which Convert.ToInt32 in base 2 reads as 1.
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                ' The value is stored little-endian; FrameOffset = CntC2 * 16
                                ' places frame 3 at CntC0 + 48.
                                FileOpenSave.CodeInDevice(CntC0 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 1 + FrameOffset) = (Data >> 8) And &HFF

                                WordValC0 = 1792 + Section1
                                RawBytesLo = ""
                                'Section 2
                                For z As Integer = WordValC0 + 25 To WordValC0 + 55 Step 2
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                ' Section 2's value is split: its low byte goes to offset 2 and
                                ' its high byte to offset 6, the third byte of the first and of
                                ' the second word in this frame's 16 bytes.
                                FileOpenSave.CodeInDevice(CntC0 + 2 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 6 + FrameOffset) = (Data >> 8) And &HFF

                                WordValC0 = 2016 + Section1
                                RawBytesLo = ""
                                'Section 3
                                For z As Integer = WordValC0 + 25 To WordValC0 + 55 Step 2
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 4 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 5 + FrameOffset) = (Data >> 8) And &HFF

                                WordValC0 = 2240 + Section1
                                RawBytesLo = ""
                                'Section 4
                                For z As Integer = WordValC0 + 25 To WordValC0 + 55 Step 2
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                ' Sections 4 to 6 repeat the pattern of sections 1 to 3 for the
                                ' frame's second pair of words, at offsets 8 to 15. Offsets 3, 7,
                                ' 11 and 15 are not written.
                                FileOpenSave.CodeInDevice(CntC0 + 8 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 9 + FrameOffset) = (Data >> 8) And &HFF

                                WordValC0 = 2464 + Section1
                                RawBytesLo = ""
                                'Section 5
                                For z As Integer = WordValC0 + 25 To WordValC0 + 55 Step 2
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 10 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 14 + FrameOffset) = (Data >> 8) And &HFF

                                WordValC0 = 2688 + Section1
                                RawBytesLo = ""
                                'Section 6
                                For z As Integer = WordValC0 + 25 To WordValC0 + 55 Step 2
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 12 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 13 + FrameOffset) = (Data >> 8) And &HFF

                            Next

                        Case dsPIC33F, PIC24H '46592 bytes
                            ' The reply has the same length as for dsPIC30F, but here it holds 8
                            ' frames of 52 slots at 112 bytes each.
                            SerialPort.Write_Data_Bytes(46592)
                            SerialPort.Read_Data_Bytes(46592)

                            For CntC2 As Integer = 0 To 7
                                FrameOffset = CntC2 * 16
                                ' Frame f starts at f * 5824. 3136 = 28 * 112 points at the slot
                                ' of the first read, and the later sections sit 448 bytes, or 4
                                ' slots, apart.
                                Section1 = CntC2 * 112 * 52
                                'Section 1
                                WordValC0 = 3136 + Section1
                                RawBytesLo = ""
                                ' The samples 49, 53, ..., 109 are every fourth byte, 16 bits in
                                ' all; the bound 110 is never reached.
                                For z As Integer = WordValC0 + 49 To WordValC0 + 110 Step 4
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 1 + FrameOffset) = (Data >> 8) And &HFF

                                'Section 2
                                WordValC0 = 3584 + Section1
                                RawBytesLo = ""
                                For z As Integer = WordValC0 + 49 To WordValC0 + 110 Step 4
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 2 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 6 + FrameOffset) = (Data >> 8) And &HFF

                                'Section 3
                                WordValC0 = 4032 + Section1
                                RawBytesLo = ""
                                For z As Integer = WordValC0 + 49 To WordValC0 + 110 Step 4
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 4 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 5 + FrameOffset) = (Data >> 8) And &HFF

                                'Section 4
                                WordValC0 = 4480 + Section1
                                RawBytesLo = ""
                                For z As Integer = WordValC0 + 49 To WordValC0 + 110 Step 4
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 8 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 9 + FrameOffset) = (Data >> 8) And &HFF


                                'Section 5
                                WordValC0 = 4928 + Section1
                                RawBytesLo = ""
                                For z As Integer = WordValC0 + 49 To WordValC0 + 110 Step 4
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 10 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 14 + FrameOffset) = (Data >> 8) And &HFF

                                'Section 6
                                WordValC0 = 5376 + Section1
                                RawBytesLo = ""
                                For z As Integer = WordValC0 + 49 To WordValC0 + 110 Step 4
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 12 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 13 + FrameOffset) = (Data >> 8) And &HFF

                            Next

                        ' Only PIC24FJ reaches this case, because the outer Select admits no PIC24FK. 8
                        ' frames * 52 slots * 84 bytes = 34944.
                        Case PIC24FJ, PIC24FK '34944 bytes
                            ' 8 frames * 52 slots * 84 bytes = 34944 bytes written and read back.
                            SerialPort.Write_Data_Bytes(34944)
                            SerialPort.Read_Data_Bytes(34944)

                            For CntC2 As Integer = 0 To 7
                                FrameOffset = CntC2 * 16
                                ' Slots are 84 bytes wide here, so frame f starts at f * 4368.
                                ' 2352 = 28 * 84 points at slot 29, the first read.
                                Section1 = CntC2 * 84 * 52
                                'Section 1
                                WordValC0 = 2352 + Section1
                                RawBytesLo = ""
                                ' The samples 37, 40, ..., 82 are every third byte, 16 bits in
                                ' all, with the first sample least significant.
                                For z As Integer = WordValC0 + 37 To WordValC0 + 82 Step 3
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 1 + FrameOffset) = (Data >> 8) And &HFF

                                'Section 2
                                WordValC0 = 2688 + Section1
                                RawBytesLo = ""
                                For z As Integer = WordValC0 + 37 To WordValC0 + 82 Step 3
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 2 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 6 + FrameOffset) = (Data >> 8) And &HFF

                                'Section 3
                                WordValC0 = 3024 + Section1
                                RawBytesLo = ""
                                For z As Integer = WordValC0 + 37 To WordValC0 + 82 Step 3
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 4 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 5 + FrameOffset) = (Data >> 8) And &HFF

                                'Section 4
                                WordValC0 = 3360 + Section1
                                RawBytesLo = ""
                                For z As Integer = WordValC0 + 37 To WordValC0 + 82 Step 3
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 8 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 9 + FrameOffset) = (Data >> 8) And &HFF

                                'Section 5
                                WordValC0 = 3696 + Section1
                                RawBytesLo = ""
                                For z As Integer = WordValC0 + 37 To WordValC0 + 82 Step 3
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 10 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 14 + FrameOffset) = (Data >> 8) And &HFF

                                'Section 6
                                WordValC0 = 4032 + Section1
                                RawBytesLo = ""
                                For z As Integer = WordValC0 + 37 To WordValC0 + 82 Step 3
                                    IBuffD = SerialPort.FT_In_Buffer(z)
                                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                                        ConvertDone = "1"
                                    Else
                                        ConvertDone = "0"
                                    End If
                                    RawBytesLo = ConvertDone + RawBytesLo
                                Next
                                Data = Convert.ToInt32(RawBytesLo, 2)
                                FileOpenSave.CodeInDevice(CntC0 + 12 + FrameOffset) = Data And &HFF
                                FileOpenSave.CodeInDevice(CntC0 + 13 + FrameOffset) = (Data >> 8) And &HFF
                            Next
                    End Select
                Next

                Main.ProgBarStop()

                ' This runs after the whole read, so the config bytes returned by a PIC24FJ are
                ' replaced and not kept.
                If Device.Family = PIC24FJ Then
                    'Set the config values since the part doesn't have fitted config bits.
                    'Use default or copy from another part if available.
                    If Device.Config3Mem > 0 Then
                        ' Config3Mem > 0 selects the layout with a third config word. Each word's
                        ' four bytes sit at its word address * 2 + 0 to + 3.
                        FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 0) = &HFF
                        FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 1) = &HFF
                        FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 2) = &H0
                        FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 3) = &H0
                        ' Config2 gets &HF7 as its second byte when Config3 exists, and &HFF when
                        ' it does not.
                        FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 0) = &HFF
                        FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 1) = &HF7
                        FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 2) = &H0
                        FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 3) = &H0
                        ' For a Config1Mem of &H100, bytes 512 to 515 become FF 7F 00 00 in that
                        ' order.
                        FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 0) = &HFF
                        FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 1) = &H7F
                        FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 2) = &H0
                        FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 3) = &H0
                    Else
                        FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 0) = &HFF
                        FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 1) = &HFF
                        FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 2) = &H0
                        FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 3) = &H0
                        FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 0) = &HFF
                        FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 1) = &H7F
                        FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 2) = &H0
                        FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 3) = &H0
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Block reader used for FJ and FK parts. Each block is 32 frames of 20 slots covering 256
    ''' bytes, sent and read back as 53760 bytes. Unlike SIX_Read_Code_Memory_BB, it reads without
    ''' checking Device.Family first, and each frame yields three reads, that is two instruction
    ''' words.
    ''' </summary>
    Sub SIX_Read_Code_Memory_24FBB()
        'NOTE THAT THIS IS AN OLD FUNCTION
        'Used for FJ/FK devices with 24 bit commands

        Dim x, y As Integer
        Dim TBLPAG As Integer
        Dim FLASH_pointer As Integer
        Dim Data As Integer
        Dim LSB As Integer
        Dim MSB As Integer
        Dim RawBytesLo As String = ""           'Temporary string to store data extracted from D11 of the incoming bytes
        Dim ConvertDone As String               'Temp string to store if low byte was high or low
        Dim ConvertValue As Integer             'Rebuild the low byte from raw bits
        Dim Ptr_Out_Lo As Byte                  'Used to extract lo byte pointer
        Dim Blen As Integer                     'Length of bytes to read int
        Dim Bcom As Integer
        Dim WordValC0, WordValC1, WordValC2, WordValC3 As Integer 'Each memory section to clock
        Dim IBuff As Integer
        Dim IBuffD, IBuffF As Integer
        Dim Section1, Section2, Section3, Section4 As Integer
        Dim FrameOffset As Integer


        'Determine if D1 was a 1 or 0
        If Writer._Data_Out_Hi > 0 Then
            ' Same mask rule as the BB reader: a sample is a 1 when its bits under Ptr_Out_Lo
            ' equal _Data_Out_Hi.
            Ptr_Out_Lo = Writer._Data_Out_Hi
        Else
            Ptr_Out_Lo = Writer._Data_Out_Lo
        End If

        'Number of frames to send with 256 bytes written per frame
        Dim z As Integer = 31
        ' z = 31 gives frames 0 to 31. At 8 bytes per frame, a block is 32 * 8 = 256 bytes, which
        ' matches Blen and the loop step.
        Blen = 256

        'Set the read pointer
        Exit_Reset_Vector()
        ' Setup queues five slots, the last one &H0, which the other comments mark as a NOP.
        FLASH_pointer = 0
        TBLPAG = (FLASH_pointer >> 12) And &HFF0
        LSB = (FLASH_pointer << 4) And &HFFFF0
        SIX(&H200000 + TBLPAG, 1)
        SIX(&H880190, 2)
        SIX(&H200006 + LSB, 3)
        SIX(&H207847, 4)
        SIX(&H0, 5)
        SIX_NTime(5)

        Main.ProgBarSet(0, ((Device.CodeMem + 2) * 2) - 1, 0, 2)
        ' Each pass handles one 256-byte block and fills CodeInDevice bytes CntC0 to CntC0 + 255
        ' from that block's reply.
        For CntC0 As Integer = 0 To ((Device.CodeMem + 2) * 2) - 1 Step Blen

            ' As in the BB reader, these two programmer types get Writer.FT_Reset once per block,
            ' before queuing.
            If Writer.ProgType = EnumType.PIC24_Int_4Pin_HI Or Writer.ProgType = EnumType.PIC24_Int_5Pin_Full Then Writer.FT_Reset()   '************

            'Move pointer forward through data
            If CntC0 > 0 Then
                ' The pointer is reloaded only when CntC0 is a nonzero multiple of 131072 bytes,
                ' the first being block 512 (512 * 256 = 131072). The reload uses the same masks
                ' as the setup and adds a NOP in slot 4.
                If CntC0 Mod 131072 = 0 Then 'After every 131072 bytes read
                    FLASH_pointer = (CntC0 / 2 And &HFFFFFF)
                    TBLPAG = (FLASH_pointer >> 12) And &HFF0
                    LSB = (FLASH_pointer << 4) And &HFFFF0
                    SIX(&H200000 + TBLPAG, 1)
                    SIX(&H880190, 2)
                    SIX(&H200006 + LSB, 3)
                    SIX(&H0, 4) 'NOP
                    SIX_NTime(4)
                End If
            End If

            ' The word count is taken at the start of the block, CntC0 / 4, so the first block
            ' shows 0 and the second shows 64.
            Language.Info = "コードメモリを読み取り中…… " + (CntC0 / 4).ToString() + " / " + ((Device.CodeMem + 2) / 2).ToString() + " インストラクションワード"
            Language.UpdateMsg("I")

            For CntC2 As Integer = 0 To z
                ' Frame CntC2 occupies slots CntC2 * 20 + 1 to + 20, so the 32 frames fill slots 1
                ' to 640. The bar advances 8 bytes per frame.
                IBuff = CntC2 * 20
                Main.ProgBarStart(CntC0 + (CntC2 * 8))

                System.Windows.Forms.Application.DoEvents()
                SIX(&HBA0B96, 1 + IBuff)
                SIX(&H0, 2 + IBuff) 'NOP
                SIX(&H0, 3 + IBuff) 'NOP
                ' The REGOUT slots are at 4, 12 and 17 of each frame; their returned values are
                ' overwritten, and the data is decoded from FT_In_Buffer after the transfer.
                Data = REGOUT(4 + IBuff)
                SIX(&H0, 5 + IBuff) 'NOP
                SIX(&HBADBB6, 6 + IBuff)
                SIX(&H0, 7 + IBuff) 'NOP
                SIX(&H0, 8 + IBuff) 'NOP
                SIX(&HBAD3D6, 9 + IBuff)
                SIX(&H0, 10 + IBuff) 'NOP
                SIX(&H0, 11 + IBuff) 'NOP
                Data = REGOUT(12 + IBuff)
                SIX(&H0, 13 + IBuff) 'NOP
                SIX(&HBA0BB6, 14 + IBuff)
                SIX(&H0, 15 + IBuff) 'NOP
                SIX(&H0, 16 + IBuff) 'NOP
                Data = REGOUT(17 + IBuff)
                SIX(&H0, 18 + IBuff) 'NOP
                ' Every frame ends with this command in slot 19 and a NOP in slot 20, the same
                ' ending as the non-dsPIC30F frames of the BB reader.
                SIX(&H40200, 19 + IBuff)
                SIX(&H0, 20 + IBuff) 'NOP
            Next


            ' 32 frames * 20 slots * 84 bytes = 53760, so each slot takes 84 bytes of the reply,
            ' the same width as the PIC24FJ case of the BB reader.
            SerialPort.Write_Data_Bytes(53760)
            SerialPort.Read_Data_Bytes(53760)

            For CntC2 As Integer = 0 To 31
                MSB = 0
                ' Each frame yields 8 bytes. Section2 = CntC2 * 1680 is the frame's start in the
                ' reply, since 20 slots * 84 bytes = 1680.
                FrameOffset = CntC2 * 8
                Section2 = CntC2 * 84 * 20
                ' 252 = 3 * 84 is the start of slot 4, the first read. The later starts 924 = 11 *
                ' 84 and 1344 = 16 * 84 point at slots 12 and 17.
                WordValC1 = 252 + Section2
                'Section 1
                RawBytesLo = ""
                ' The samples 37, 40, ..., 82 give 16 bits, with the first sample least
                ' significant, as in the BB reader.
                For y = WordValC1 + 37 To WordValC1 + 82 Step 3
                    IBuffD = SerialPort.FT_In_Buffer(y)
                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                        ConvertDone = "1"
                    Else
                        ConvertDone = "0"
                    End If
                    RawBytesLo = ConvertDone + RawBytesLo
                Next
                Data = Convert.ToInt32(RawBytesLo, 2)
                FileOpenSave.CodeInDevice(CntC0 + FrameOffset) = Data And &HFF
                FileOpenSave.CodeInDevice(CntC0 + 1 + FrameOffset) = (Data >> 8) And &HFF

                WordValC2 = 924 + Section2
                'Section 2
                RawBytesLo = ""
                For y = WordValC2 + 37 To WordValC2 + 82 Step 3
                    IBuffD = SerialPort.FT_In_Buffer(y)
                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                        ConvertDone = "1"
                    Else
                        ConvertDone = "0"
                    End If
                    RawBytesLo = ConvertDone + RawBytesLo
                Next
                Data = Convert.ToInt32(RawBytesLo, 2)
                FileOpenSave.CodeInDevice(CntC0 + 2 + FrameOffset) = Data And &HFF
                ' The middle read is split between the third byte of each word, offsets 2 and 6.
                ' Offsets 3 and 7 are not written.
                FileOpenSave.CodeInDevice(CntC0 + 6 + FrameOffset) = (Data >> 8) And &HFF

                WordValC3 = 1344 + Section2
                'Section 3
                RawBytesLo = ""
                For y = WordValC3 + 37 To WordValC3 + 82 Step 3
                    IBuffD = SerialPort.FT_In_Buffer(y)
                    If (IBuffD And Ptr_Out_Lo) = Writer._Data_Out_Hi Then
                        ConvertDone = "1"
                    Else
                        ConvertDone = "0"
                    End If
                    RawBytesLo = ConvertDone + RawBytesLo
                Next
                Data = Convert.ToInt32(RawBytesLo, 2)
                FileOpenSave.CodeInDevice(CntC0 + 4 + FrameOffset) = Data And &HFF
                FileOpenSave.CodeInDevice(CntC0 + 5 + FrameOffset) = (Data >> 8) And &HFF


            Next
        Next

        Main.ProgBarStop()

        ' The config words get the same fixed values as in the BB reader, but only for PIC24FJ; a
        ' PIC24FK read keeps the config bytes the device returned.
        If Device.Family = PIC24FJ Then
            'Set the config values since the part doesn't have fitted config bits.
            'Use default or copy from another part if available.
            If Device.Config3Mem > 0 Then
                FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 0) = &HFF
                FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 1) = &HFF
                FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 2) = &H0
                FileOpenSave.CodeInDevice(Device.Config3Mem * 2 + 3) = &H0
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 0) = &HFF
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 1) = &HF7
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 2) = &H0
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 3) = &H0
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 0) = &HFF
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 1) = &H7F
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 2) = &H0
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 3) = &H0
            Else
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 0) = &HFF
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 1) = &HFF
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 2) = &H0
                FileOpenSave.CodeInDevice(Device.Config2Mem * 2 + 3) = &H0
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 0) = &HFF
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 1) = &H7F
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 2) = &H0
                FileOpenSave.CodeInDevice(Device.Config1Mem * 2 + 3) = &H0
            End If
        End If
    End Sub


#End Region


End Module
End Namespace
