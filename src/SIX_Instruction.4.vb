' Erases flash regions and reads registers back on dsPIC30F, dsPIC33F, PIC24H, PIC24FJ and PIC24FK
' parts over ICSP. Each step passes instruction words to SIX with slot numbers counting up from 1,
' then hands the batch length to SIX_NTime. REGOUT clocks a 16-bit value back from the device,
' either by toggling the writer's pins directly (JDM, RCD) or by building a byte waveform in
' FT_Out_Buffer and decoding FT_In_Buffer (LVP, HVP). Polling_WR_bit calls REGOUT repeatedly until
' bit 15 of the value is clear, and most erase routines call it after each erase batch before
' going on. Every erase routine calls Exit_Reset_Vector first; some also enter and leave ICSP mode
' and report progress, while others leave that to their caller.
Namespace PICProg4U
Partial Module SIX_Instruction

    ''' <summary>
    ''' NVMCONのWRビットが0になるまで待つ
    ''' </summary>
    ''' <param name="Wn">WREGの指定</param>
    Public Function Polling_WR_bit(ByVal Wn As Integer) As Boolean

        Dim ret As Integer
        ' Starting at &H8000 makes whichever loop runs take at least one pass. For a family
        ' matching none of the cases no loop runs and the function still returns True.
        Dim temp1 As Integer = &H8000

        Select Case Device.Family
            Case dsPIC33F, PIC24H
                Do Until temp1 <> &H8000
                    ' Wn And &HF keeps only the low four bits, which are added into the
                    ' instruction word. For example, Wn = 2 gives &H803B02 and &H883C22, and Wn =
                    ' 18 gives the same words.
                    SIX(&H803B00 + (Wn And &HF), 1)
                    SIX(&H883C20 + (Wn And &HF), 2)
                    SIX(&H0, 3)
                    SIX_NTime(3)

                    ' WriteCount 0 makes REGOUT send its waveform and decode the answer at once,
                    ' so ret holds a fresh reading on every pass.
                    ret = REGOUT(0)

                    SIX(&H40200, 1)
                    SIX(&H0, 2)
                    SIX_NTime(2)
                    ' The loop ends once bit 15 reads clear. For example, ret = &H8004 masks to
                    ' &H8000 and loops again, while ret = &H0004 masks to 0 and stops. It returns
                    ' only after the bit has been seen clear.
                    temp1 = ret And &H8000
                Loop

            Case PIC24FJ
                ' In this family the &H40200/&H0 pair goes at the start of the batch, ahead of the
                ' read words. A zero word in slot 0 follows each REGOUT.
                Do Until temp1 <> &H8000
                    SIX(&H40200, 1)
                    SIX(&H0, 2)
                    SIX(&H803B00 + (Wn And &HF), 3)
                    SIX(&H883C20 + (Wn And &HF), 4)
                    SIX(&H0, 5)
                    SIX_NTime(5)
                    ret = REGOUT(0)
                    SIX(&H0, 0)
                    temp1 = ret And &H8000
                Loop

            Case PIC24FK
                ' This differs from family PIC24FJ only by one more zero word in slot 6 before the
                ' read.
                Do Until temp1 <> &H8000
                    SIX(&H40200, 1)
                    SIX(&H0, 2)
                    SIX(&H803B00 + (Wn And &HF), 3)
                    SIX(&H883C20 + (Wn And &HF), 4)
                    SIX(&H0, 5)
                    SIX(&H0, 6)
                    SIX_NTime(6)
                    ret = REGOUT(0)
                    SIX(&H0, 0)
                    temp1 = ret And &H8000
                Loop
        End Select

        ' The result is True on every path, so callers cannot tell a failure from this value.
        Polling_WR_bit = True

    End Function

    ''' <summary>
    ''' SIX命令でレジスタの内容を読み出す
    ''' </summary>
    ''' <param name="WriteCount">書き込んだコマンドの数をWriteCountに代入しておく</param>
    ''' <returns>レジスタの内容</returns>
    ''' <remarks>1つのコマンドを送る度に「ByVal WriteCount」は「0」</remarks>
    Public Function REGOUT(ByVal WriteCount As Integer) As Integer

        ' Families other than dsPIC30F, dsPIC33F, PIC24H, PIC24FJ and PIC24FK, and ProgType values other than JDM, RCD, LVP
        ' and HVP, fall through and return 0.
        Dim Reg As String
        Dim myCount As Integer
        ' mt starts at 1 and is shifted right after each of the four command clocks, so the bits
        ' sent, least significant first, are 1, 0, 0, 0.
        Dim mt As Byte = &H1
        Dim BitDataPin As String = ""
        Dim b, sw As Byte
        Dim b1 As Integer
        Dim D As Integer

        'FT245使用時はデータが出てくるピンの設定
        If Writer._Data_Out_Hi > 0 Then
            ' When _Data_Out_Hi is zero the mask falls back to _Data_Out_Lo. Decoding then
            ' compares the masked input byte against _Data_Out_Hi.
            sw = Writer._Data_Out_Hi
        Else
            sw = Writer._Data_Out_Lo
        End If

        'WriteCountが有る場合と無い場合の設定
        If WriteCount > 0 Then
            ' myCount selects which block of FT_Out_Buffer this call fills. For dsPIC30F,
            ' WriteCount 1 fills bytes 0–55 and WriteCount 2 fills bytes 56–111. WriteCount 0 also
            ' uses offset 0, and a negative value leaves myCount at 0.
            myCount = WriteCount - 1
        ElseIf WriteCount = 0 Then
            myCount = 0
        End If

        'SIX命令で使うピンの設定
        Select Case Device.Family

            Case dsPIC30F

                If Writer.ProgType = JDM Or Writer.ProgType = RCD Then
                    Writer.Clock_High()
                    ' The JDM and RCD branches of all three families drive the pins directly and
                    ' return the value at once; WriteCount only matters for LVP and HVP.
                    Writer.Data_High()

                    For b1 = 0 To 3

                        If (mt And &H1) = 1 Then
                            Writer.Data_High()
                            Writer.Clock_High()
                        Else
                            Writer.Data_Low()
                            Writer.Clock_High()
                        End If

                        Writer.Clock_Low()
                        mt = mt >> 1

                    Next b1

                    ' Eight clocks with data held low follow the four command bits.
                    For b1 = 0 To 7
                        Writer.Clock_High()
                        Writer.Data_Low()
                        Writer.Clock_Low()
                    Next b1

                    ' Data is set high before the 16 read clocks, which sample Data_Input.
                    Writer.Data_High()

                    ' Each sample is prepended, so the first bit read becomes the least
                    ' significant. For example, reading 1, 1 and then fourteen zeros builds
                    ' "0000000000000011", which is 3.
                    For b1 = 0 To 15
                        Writer.Clock_High()
                        Writer.Clock_Low()
                        If Writer.Data_Input Then
                            Reg = "1"
                        Else
                            Reg = "0"
                        End If
                        BitDataPin = Reg & BitDataPin
                    Next b1
                    ' Sixteen binary digits give a value from 0 to 65535.
                    D = Convert.ToInt32(BitDataPin, 2)
                    Return D
                ElseIf Writer.ProgType = LVP Or Writer.ProgType = HVP Then
                    ' The buffer is cleared only for an immediate read. Batched calls with
                    ' WriteCount above 0 add to what is already queued.
                    If WriteCount = 0 Then Writer.FT_Reset() ' Clear Buffer

                    For b1 = 0 To 3
                        If (mt And &H1) = 1 Then
                            ' Each clock takes two bytes, clock high then clock low, with the same
                            ' data level in both. The 28 clocks therefore need 56 bytes per read.
                            SerialPort.FT_Out_Buffer(b1 * 2 + myCount * 56) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                            SerialPort.FT_Out_Buffer(b1 * 2 + 1 + myCount * 56) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                        Else
                            SerialPort.FT_Out_Buffer(b1 * 2 + myCount * 56) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                            SerialPort.FT_Out_Buffer(b1 * 2 + 1 + myCount * 56) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                        End If
                        mt = mt >> 1
                    Next b1

                    For b1 = 0 To 7
                        SerialPort.FT_Out_Buffer(b1 * 2 + 8 + myCount * 56) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 2 + 9 + myCount * 56) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    Next b1

                    For b1 = 0 To 15
                        SerialPort.FT_Out_Buffer(b1 * 2 + 24 + myCount * 56) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 2 + 25 + myCount * 56) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    Next b1

                    ' Only WriteCount 0 sends and decodes the bytes. For any other value the bytes
                    ' stay queued in FT_Out_Buffer and the function returns 0.
                    If WriteCount = 0 Then

                        SerialPort.Write_Data_Bytes(56)
                        SerialPort.Read_Data_Bytes(56)
                        BitDataPin = ""

                        ' The read phase starts at byte 24, and the odd indexes 25, 27, … 55 are
                        ' its 16 clock-low samples. No myCount offset is added because it is 0
                        ' here.
                        For b1 = 25 To 55 Step 2
                            b = SerialPort.FT_In_Buffer(b1)
                            ' A bit counts as 1 only when the masked input byte equals
                            ' _Data_Out_Hi exactly.
                            If (b And sw) = Writer._Data_Out_Hi Then
                                Reg = "1"
                            Else
                                Reg = "0"
                            End If
                            BitDataPin = Reg & BitDataPin
                        Next b1
                        D = Convert.ToInt32(BitDataPin, 2)
                        Return D
                    End If
                End If
                'ProgType End

            Case dsPIC33F, PIC24H
                If Writer.ProgType = JDM Or Writer.ProgType = RCD Then
                    Writer.Clock_High()
                    Writer.Data_High()

                    For b1 = 0 To 3
                        If (mt And &H1) = 1 Then
                            Writer.Data_High()
                            Writer.Clock_High()
                        Else
                            Writer.Data_Low()
                            Writer.Clock_High()
                        End If

                        Writer.Clock_Low()
                        mt = mt >> 1

                    Next b1

                    For b1 = 0 To 7

                        Writer.Clock_High()
                        Writer.Data_Low()
                        Writer.Clock_Low()

                    Next b1

                    Writer.Data_High()

                    For b1 = 0 To 15
                        Writer.Clock_High()
                        Writer.Clock_Low()
                        If Writer.Data_Input Then
                            Reg = "1"
                        Else
                            Reg = "0"
                        End If
                        BitDataPin = Reg & BitDataPin
                    Next b1
                    D = Convert.ToInt32(BitDataPin, 2)
                    Return D
                ElseIf Writer.ProgType = LVP Or Writer.ProgType = HVP Then
                    If WriteCount = 0 Then Writer.FT_Reset() ' Clear Buffer

                    For b1 = 0 To 3
                        If (mt And &H1) = 1 Then
                            ' These families use four bytes per clock (low, high, high, low), so
                            ' the 28 clocks take 112 bytes per read.
                            SerialPort.FT_Out_Buffer(b1 * 4 + 0 + myCount * 112) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                            SerialPort.FT_Out_Buffer(b1 * 4 + 1 + myCount * 112) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                            SerialPort.FT_Out_Buffer(b1 * 4 + 2 + myCount * 112) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                            SerialPort.FT_Out_Buffer(b1 * 4 + 3 + myCount * 112) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                        Else
                            SerialPort.FT_Out_Buffer(b1 * 4 + 0 + myCount * 112) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                            SerialPort.FT_Out_Buffer(b1 * 4 + 1 + myCount * 112) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                            SerialPort.FT_Out_Buffer(b1 * 4 + 2 + myCount * 112) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                            SerialPort.FT_Out_Buffer(b1 * 4 + 3 + myCount * 112) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                        End If
                        mt = mt >> 1
                    Next b1

                    For b1 = 0 To 7
                        SerialPort.FT_Out_Buffer(b1 * 4 + 16 + myCount * 112) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 4 + 17 + myCount * 112) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 4 + 18 + myCount * 112) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 4 + 19 + myCount * 112) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    Next b1

                    For b1 = 0 To 15
                        SerialPort.FT_Out_Buffer(b1 * 4 + 48 + myCount * 112) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 4 + 49 + myCount * 112) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 4 + 50 + myCount * 112) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 4 + 51 + myCount * 112) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    Next b1

                    If WriteCount = 0 Then

                        SerialPort.Write_Data_Bytes(112)
                        SerialPort.Read_Data_Bytes(112)
                        BitDataPin = ""

                        ' Indexes 49, 53, … 109 are the 16 samples, each taken from the first
                        ' clock-high byte of a read clock.
                        For b1 = 49 To 110 Step 4
                            b = SerialPort.FT_In_Buffer(b1)
                            If (b And sw) = Writer._Data_Out_Hi Then
                                Reg = "1"
                            Else
                                Reg = "0"
                            End If
                            BitDataPin = Reg & BitDataPin
                        Next b1
                        D = Convert.ToInt32(BitDataPin, 2)
                        Return D
                    End If
                End If

            Case PIC24FJ, PIC24FK
                If Writer.ProgType = JDM Or Writer.ProgType = RCD Then
                    Writer.Clock_High()
                    Writer.Data_High()

                    For b1 = 0 To 3
                        If (mt And &H1) = 1 Then
                            Writer.Data_High()
                            Writer.Clock_High()
                        Else
                            Writer.Data_Low()
                            Writer.Clock_High()
                        End If

                        Writer.Clock_Low()
                        mt = mt >> 1

                    Next b1

                    For b1 = 0 To 7

                        Writer.Clock_High()
                        Writer.Data_Low()
                        Writer.Clock_Low()

                    Next b1

                    Writer.Data_High()

                    For b1 = 0 To 15
                        Writer.Clock_High()
                        Writer.Clock_Low()
                        If Writer.Data_Input Then
                            Reg = "1"
                        Else
                            Reg = "0"
                        End If
                        BitDataPin = Reg & BitDataPin
                    Next b1
                    D = Convert.ToInt32(BitDataPin, 2)
                    Return D
                ElseIf Writer.ProgType = LVP Or Writer.ProgType = HVP Then
                    If WriteCount = 0 Then Writer.FT_Reset() ' Clear Buffer

                    For b1 = 0 To 3
                        If (mt And &H1) = 1 Then
                            ' These families use three bytes per clock (low, high, low), so the 28
                            ' clocks take 84 bytes per read.
                            SerialPort.FT_Out_Buffer(b1 * 3 + 0 + myCount * 84) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                            SerialPort.FT_Out_Buffer(b1 * 3 + 1 + myCount * 84) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                            SerialPort.FT_Out_Buffer(b1 * 3 + 2 + myCount * 84) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                        Else
                            SerialPort.FT_Out_Buffer(b1 * 3 + 0 + myCount * 84) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                            SerialPort.FT_Out_Buffer(b1 * 3 + 1 + myCount * 84) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                            SerialPort.FT_Out_Buffer(b1 * 3 + 2 + myCount * 84) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                        End If
                        mt = mt >> 1
                    Next b1

                    For b1 = 0 To 7
                        SerialPort.FT_Out_Buffer(b1 * 3 + 12 + myCount * 84) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 3 + 13 + myCount * 84) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 3 + 14 + myCount * 84) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    Next b1

                    For b1 = 0 To 15
                        SerialPort.FT_Out_Buffer(b1 * 3 + 36 + myCount * 84) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 3 + 37 + myCount * 84) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(b1 * 3 + 38 + myCount * 84) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    Next b1

                    If WriteCount = 0 Then

                        SerialPort.Write_Data_Bytes(84)
                        SerialPort.Read_Data_Bytes(84)
                        BitDataPin = ""

                        ' Indexes 37, 40, … 82 are the 16 samples, each taken from the middle,
                        ' clock-high byte of a read clock.
                        For b1 = 37 To 82 Step 3
                            b = SerialPort.FT_In_Buffer(b1)
                            If (b And sw) = Writer._Data_Out_Hi Then
                                Reg = "1"
                            Else
                                Reg = "0"
                            End If
                            BitDataPin = Reg & BitDataPin
                        Next b1
                        D = Convert.ToInt32(BitDataPin, 2)
                        Return D
                    End If
                End If

        End Select

    End Function

    ''' <summary>
    ''' チップ消去（ヘッダ部分）（30F用）
    ''' </summary>
    Public Sub SIX_ERASE_BULK_Code_30F()


        Exit_Reset_Vector()

        ' Only these two device names get the extra two-pass sequence before the common bulk
        ' erase.
        If Device.DevName = "dsPIC30F5011" Or Device.DevName = "dsPIC30F5013" Then

            SIX(&H24008A, 1)
            SIX(&H883B0A, 2)
            SIX(&H200F80, 3)
            SIX(&H880190, 4)
            SIX(&H200067, 5)
            SIX(&HEB0300, 6)
            SIX(&H0, 7)
            SIX_NTime(7)

            ' Each pass sends one batch, waits a fixed 200 ms, then sends a second batch. The
            ' second batch carries no polling.
            For b As Integer = 0 To 1

                SIX(&HBB1B86, 1)
                ' The next slot used is 6, and in this module the SIX_NTime count after
                ' UnlockNVMCON(n) is always n + 4. Keep that spacing when adding words around it.
                UnlockNVMCON(1)
                SIX(&HA8E761, 6)
                SIX(&H0, 7)
                SIX(&H0, 8)
                SIX_NTime(8)
                Timing.ms(200)

                SIX(&H0, 1)
                SIX(&H0, 2)
                SIX(&HA9E761, 3)
                SIX(&H0, 4)
                SIX(&H0, 5)
                SIX_NTime(5)
            Next

        End If

        SIX(&H2407FA, 1)
        SIX(&H883B0A, 2)
        UnlockNVMCON(2)
        SIX_NTime(6)

        ' The erase cycle is started only after the batch is flushed, and the internal PC is reset
        ' afterwards.
        Initiate_Erase_Cycle()

        Reset_Device_Internal_PC()

    End Sub

    ''' <summary>
    ''' チップ消去（ヘッダ部分）（24H用）
    ''' </summary>
    Public Sub SIX_ERASE_BULK_Code_24H()

        Exit_Reset_Vector()

        SIX(&H2404FA, 1)
        SIX(&H883B0A, 2)
        SIX(&HA8E761, 3)
        SIX(&H0, 4)
        SIX(&H0, 5)
        SIX(&H0, 6)
        SIX(&H0, 7)
        SIX_NTime(7)
        ' This routine waits a fixed 500 ms instead of calling Polling_WR_bit.
        Timing.ms(500)

    End Sub

    ''' <summary>
    ''' SIX命令を使ったｾｸﾀ消去
    ''' </summary>
    ''' <param name="StartAddr">開始位置</param>
    ''' <param name="EndAddr">終了位置</param>
    ''' <param name="MemName">メモリの名前</param>
    Public Function SIX_ERASE_PAGE_24H(ByVal StartAddr As Integer, ByVal EndAddr As Integer,
                                       ByVal MemName As String) As Boolean
        Dim FullAddr, AddrL As Integer
        Dim PageNum, i As Integer

        ' This returns False before touching the device or ICSP mode.
        If EndAddr < 1023 Then Return False

        'ICSP Enter
        If Enter_ICSP_Mode() = False Then Return False

        Info = MemName & "をページ消去中……"
        UpdateInfo()
        UpdateMsg("OK")

        Exit_Reset_Vector()

        SIX(&H240420, 1)
        SIX(&H883B00, 2)
        SIX_NTime(2)

        ' FullAddr moves bits 16 and up of StartAddr into bits 4 and up. For example, &H12345 >>
        ' 12 = &H12, and masking gives &H10, so the first loop word is &H200010. AddrL here is
        ' &H2345.
        FullAddr = (StartAddr >> 12) And &HFFFF0
        AddrL = StartAddr And &HFFFF

        ' "/" divides in floating point and the result is rounded when stored. For example, 0 to
        ' 1023 gives 1 page, and 0 to 2047 gives 2 pages.
        PageNum = (EndAddr - StartAddr) / 1024

        Main.ProgBarSet(0, PageNum - 1, 0, 7)

        For i = 0 To PageNum - 1
            Info = MemName & "をページ消去中…… " & i.ToString & " / " & PageNum.ToString & " ページ"
            UpdateMsg("I")

            Main.ProgBarStart(i)
            SIX(&H200000 + FullAddr, 1)
            SIX(&H880190, 2)
            ' The page offset i * 1024 is added to AddrL, shifted into bits 4–19 and masked. For
            ' example, AddrL = 0 and i = 3 give 3072 = &HC00, so the word is &H20C001.
            SIX(&H200001 + (((AddrL + (i * 1024)) << 4) And &HFFFF0), 3)
            SIX(&H0, 4)
            SIX(&HBB0881, 5)
            SIX(&H0, 6)
            SIX(&H0, 7)
            SIX(&HA8E761, 8)
            SIX(&H0, 9)
            SIX(&H0, 10)
            SIX_NTime(10)
            Polling_WR_bit(2)
        Next
        Main.ProgBarStop()

        ' The PC is reset while still in ICSP mode, before exiting it.
        Reset_Device_Internal_PC()

        'ICSP Exit
        If Exit_ICSP_Mode() = False Then Return False

        Info = MemName & "の" & PageNum.ToString & "ページ分を消去しました。"
        UpdateInfo()
        UpdateMsg("OK")

        Return True

    End Function

    ''' <summary>
    ''' SIX命令を使った一括消去（24F用）
    ''' </summary>
    Public Sub SIX_ERASE_BULK_Code_24F()

        Dim MaxPage, i, PageAddr As Integer

        ' The loop bound is inclusive, so MaxPage + 1 batches are sent. For example, CodeMem =
        ' &H2AC00 gives MaxPage 2, so i runs 0, 1, 2.
        MaxPage = (Device.CodeMem And &H7FFFFF) >> 16

        Exit_Reset_Vector()

        SIX(&H2404FA, 1)
        SIX(&H883B0A, 2)
        SIX_NTime(2)

        For i = 0 To MaxPage

            ' Each i goes into bits 4 and up of the first word of the batch. The third word stays
            ' &H200000 on every pass.
            PageAddr = ((i << 4) And &HFFFF0)

            SIX(&H200000 + PageAddr, 1)
            SIX(&H880190, 2)
            SIX(&H200000, 3)
            SIX(&HBB0800, 4)
            SIX(&H0, 5)
            SIX(&H0, 6)
            SIX(&HA8E761, 7)
            SIX(&H0, 8)
            SIX(&H0, 9)
            SIX_NTime(9)
            Polling_WR_bit(2)

        Next

    End Sub

    ''' <summary>
    ''' SIX命令を使ったChip消去（24FK用）
    ''' </summary>
    Public Sub SIX_ERASE_CHIP_24FK()

        Dim MaxPage, i, PageAddr As Integer

        MaxPage = (Device.CodeMem And &H7FFFFF) >> 16

        Exit_Reset_Vector()

        ' Apart from this first setup word, the loop matches SIX_ERASE_BULK_Code_24F.
        SIX(&H24064A, 1)
        SIX(&H883B0A, 2)
        SIX_NTime(2)

        For i = 0 To MaxPage

            PageAddr = ((i << 4) And &HFFFF0)

            SIX(&H200000 + PageAddr, 1)
            SIX(&H880190, 2)
            SIX(&H200000, 3)
            SIX(&HBB0800, 4)
            SIX(&H0, 5)
            SIX(&H0, 6)
            SIX(&HA8E761, 7)
            SIX(&H0, 8)
            SIX(&H0, 9)
            SIX_NTime(9)
            Polling_WR_bit(2)

        Next

    End Sub

    ''' <summary>
    ''' SIX命令を使った起動区画消去（24FK用）
    ''' </summary>
    Public Sub SIX_ERASE_BS_24FK()

        ' Unlike SIX_ERASE_CFG_24FK and SIX_ERASE_EE_24FK, this routine neither enters nor leaves
        ' ICSP mode and posts no messages, so that is left to its caller.
        Exit_Reset_Vector()

        '全ページの起動区画を消去可能にする
        SIX(&H24068A, 1)
        SIX(&H883B0A, 2)
        SIX(&HA8E761, 3)
        SIX(&H0, 4)
        SIX(&H0, 5)
        SIX_NTime(5)
        Polling_WR_bit(2)

    End Sub

    ''' <summary>
    ''' SIX命令を使った汎用区画消去（24FK用）
    ''' </summary>
    Public Sub SIX_ERASE_GS_24FK()

        Exit_Reset_Vector()

        ' This routine has the same shape as SIX_ERASE_BS_24FK; only the first word differs.
        SIX(&H2404CA, 1)
        SIX(&H883B0A, 2)
        SIX(&HA8E761, 3)
        SIX(&H0, 4)
        SIX(&H0, 5)
        SIX_NTime(5)
        Polling_WR_bit(2)

    End Sub

    ''' <summary>
    ''' SIX命令を使ったConfig消去（24FK用）
    ''' </summary>
    Public Sub SIX_ERASE_CFG_24FK() '20100517

        Info = "コンフィギュレーションレジスタ(FBS、FGSを除く)を消去中……"
        UpdateInfo()
        UpdateMsg("I")

        ' This routine wraps its single erase in Enter_ICSP_Mode and Exit_ICSP_Mode itself and
        ' reports status before and after.
        Enter_ICSP_Mode()

        Exit_Reset_Vector()

        SIX(&H24054A, 1)
        SIX(&H883B0A, 2)
        SIX(&HA8E761, 3)
        SIX(&H0, 4)
        SIX(&H0, 5)
        SIX_NTime(5)
        Polling_WR_bit(2)

        Exit_ICSP_Mode()

        Info = "コンフィギュレーションレジスタを消去しました。"
        UpdateInfo()
        UpdateMsg("OK")

    End Sub

    Public Function SIX_ERASE_ROW_24FK(ByVal SelectedSegment As Integer) As Boolean 'ROW消去

        Dim i As Integer
        Dim PageAddr As Integer
        Dim MaxPage As Integer '20100216
        Dim CodeLimit As Integer
        Dim CuPa As Integer '20100216
        Dim ICSP As String = "" '20100217

        Enter_ICSP_Mode()

        ' Device.bufConfig must be refreshed here because both selects below read it.
        SIX_Read_Configuration_Memory_24FK()

        ' Bits 1–3 of bufConfig(0) pick the end of the boot segment. &HE, and any value not
        ' listed, give 0, meaning no boot segment.
        Select Case Device.bufConfig(0) And &HE
            Case &HE
                CodeLimit = &H0
            Case &H4, &HC
                CodeLimit = &HAFE
            Case &H2, &HA
                CodeLimit = &H15FE
            Case Else
                CodeLimit = &H0
        End Select

        ' If SelectedSegment matches neither case, MaxPage stays 0 and ICSP stays empty. The loop
        ' is then skipped, and True is returned after the setup words are sent.
        Select Case SelectedSegment

            Case CommandPIC.FBS

                ' Erasing BS needs bit 0 of bufConfig(0) set. Otherwise ICSP mode is left and
                ' False is returned with a message.
                If CommandPIC.FBS > -1 AndAlso (Device.bufConfig(0) And &H1) = 0 Then

                    Exit_ICSP_Mode()
                    Info = "起動区画(BS)は消去禁止( BWRP = 0 )です。「すべて消去する」を選択してください。"
                    UpdateInfo()
                    UpdateMsg("N")
                    Return False
                End If

                ' With no boot segment there is nothing to erase, so the routine exits ICSP and
                ' returns True without sending anything.
                If CodeLimit = &H0 Then
                    Exit_ICSP_Mode()
                    Return True
                End If

                CuPa = 0
                ' &HAFE + 2 = &HB00 = 2816, which gives 11 steps. &H15FE + 2 = &H1600, which gives
                ' 22 steps.
                MaxPage = (CodeLimit + 2) / 256
                ICSP = "コードメモリの起動区画(BS)" '20121012

            Case CommandPIC.FGS

                ' Erasing GS needs bit 0 of bufConfig(2) set.
                If (Device.bufConfig(2) And &H1) = 0 Then

                    Exit_ICSP_Mode()
                    Info = "汎用区画(GS)は消去は消去禁止( GWRP = 0 )です。「すべて消去する」を選択してください。"
                    UpdateInfo()
                    UpdateMsg("N")
                    Return False
                End If

                If CodeLimit = &H0 Then '20210217
                    CuPa = 0
                Else
                    ' GS starts immediately after the last BS address, for example &HB00 when
                    ' CodeLimit is &HAFE.
                    CuPa = CodeLimit + 2
                End If
                ' The result is rounded when stored. For example, CodeMem = &H5800 and CodeLimit =
                ' &HAFE give 19714 / 256 ≈ 77.01, so 77 steps.
                MaxPage = (Device.CodeMem - CodeLimit) / 256
                ICSP = "コードメモリの汎用区画(GS)" '20121012

        End Select

        Info = ICSP & "を消去中……" '20121012
        UpdateInfo()
        UpdateMsg("I")

        Exit_Reset_Vector()

        SIX(&H2405AA, 1)
        SIX(&H883B0A, 2)
        SIX_NTime(2)

        Main.ProgBarSet(0, MaxPage - 1, 0, 7)

        For i = 0 To MaxPage - 1

            Main.ProgBarStart(i)

            ' Each step is counted as 128 rows, so 11 steps report 1408 rows in total.
            Info = ICSP & "を消去中…… " & ((i + 1) * 128).ToString & " / " & (MaxPage * 128).ToString & " Rows"
            UpdateMsg("I")

            ' The row address goes into bits 4 and up of the third word. For example, CuPa = &HB00
            ' and i = 1 give &HC00 << 4 = &HC000, so the word is &H20C000.
            PageAddr = ((CuPa + (i * 256)) << 4) And &HFFFF0

            SIX(&H200000, 1)
            SIX(&H880190, 2)
            SIX(&H200000 + PageAddr, 3)
            SIX(&HBB0800, 4)
            SIX(&H0, 5)
            SIX(&H0, 6)
            SIX(&HA8E761, 7)
            SIX(&H0, 8)
            SIX(&H0, 9)
            SIX_NTime(9)

            Polling_WR_bit(2)
        Next
        Main.ProgBarStop()

        Info = ICSP & "を消去しました。" '20121012
        UpdateInfo()
        UpdateMsg("OK")

        Exit_ICSP_Mode()

        Return True

    End Function

    ''' <summary>
    ''' Same shape as SIX_ERASE_CFG_24FK: it enters ICSP itself, sends one erase batch, polls, exits
    ''' and reports.
    ''' </summary>
    Public Sub SIX_ERASE_EE_24FK()

        Info = "データEEPROMを消去中……"
        UpdateInfo()
        UpdateMsg("I")

        Enter_ICSP_Mode()

        Exit_Reset_Vector()

        SIX(&H24050A, 1)
        SIX(&H883B0A, 2)
        SIX(&HA8E761, 3)
        SIX(&H0, 4)
        SIX(&H0, 5)
        SIX_NTime(5)
        Polling_WR_bit(2)

        Exit_ICSP_Mode()

        Info = "データEEPROMを消去しました。"
        UpdateInfo()
        UpdateMsg("OK")

    End Sub

    Public Sub SIX_ERASE_Low_Voltage()

        Dim i As Integer

        Exit_Reset_Vector()

        SIX(&HEB0300, 1)
        SIX(&H883B16, 2)
        SIX(&H883B26, 3)
        SIX(&H200407, 4)
        SIX_NTime(4)

        ' Each of the NumRows passes sends a nine-word batch, waits 2 ms, then sends an
        ' eleven-word batch. These passes do not poll.
        For i = 0 To Device.NumRows - 1
            SIX(&H24071A, 1)
            SIX(&H883B0A, 2)
            SIX(&H200558, 3)
            SIX(&H883B38, 4)
            SIX(&H200AA9, 5)
            SIX(&H883B39, 6)
            SIX(&HA8E761, 7)
            SIX(&H0, 8)
            SIX(&H0, 9)
            SIX_NTime(9)
            Timing.us(2000)   '   ;Wait 2 millisecond
            SIX(&H0, 1)
            SIX(&H0, 2)
            SIX(&HA9E761, 3)
            SIX(&H0, 4)
            SIX(&H0, 5)
            SIX(&H430307, 6)
            SIX(&HAF0042, 7)
            SIX(&HEC2764, 8)
            SIX(&H883B16, 9)
            SIX(&H40100, 10)
            SIX(&H0, 11)
            SIX_NTime(11)
        Next

        SIX(&HEB0300, 1)
        SIX(&H883B16, 2)
        SIX(&H200807, 3)
        SIX(&H883B27, 4)
        SIX(&H200407, 5)
        SIX_NTime(5)
        ' A fixed 24 erase cycles follow, each one unlocked and started separately.
        For i = 0 To 23
            SIX(&H24071A, 1)
            SIX(&H883B0A, 2)
            UnlockNVMCON(2)
            SIX_NTime(6)
            Initiate_Erase_Cycle()
            SIX(&H430307, 1)
            SIX(&H883B16, 2)
            SIX(&H40100, 3)
            SIX(&H0, 4)
            SIX_NTime(4)
        Next



        ' The data-memory rows are erased only when the device has data memory.
        If Device.DataMem = 0 Then Exit Sub

        SIX(&H2F0006, 1)
        SIX(&H883B16, 2)
        SIX(&H2007F6, 3)
        SIX(&H883B16, 4)
        SIX(&H200207, 5)
        SIX_NTime(5)

        ' NumDataRows passes repeat the same unlock, erase and follow-up pattern as the 24 passes
        ' above.
        For i = 0 To Device.NumDataRows - 1
            SIX(&H24075A, 1)
            SIX(&H883B0A, 2)
            UnlockNVMCON(2)
            SIX_NTime(6)
            Initiate_Erase_Cycle()
            SIX(&H430307, 1)
            SIX(&H883B16, 2)
            SIX(&H40100, 3)
            SIX(&H0, 4)

            SIX_NTime(4)
        Next
    End Sub

    Public Sub SIX_Erase_UnitID()

        Exit_Reset_Vector()

        SIX(&H205C06, 1)
        SIX(&H883B16, 2)
        SIX(&H200807, 3)
        SIX(&H883B27, 4)
        SIX(&H200407, 5)
        SIX(&H24071A, 6)
        SIX(&H883B0A, 7)
        ' UnlockNVMCON(7) is followed by SIX_NTime(11), keeping the n + 4 spacing used throughout
        ' this module.
        UnlockNVMCON(7)
        SIX_NTime(11)


        Initiate_Erase_Cycle()

        Reset_Device_Internal_PC()

    End Sub

End Module
End Namespace
