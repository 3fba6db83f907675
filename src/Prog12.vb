' Programs, erases, verifies and reads back PIC devices that store 12-bit words, covering program
' memory, flash data memory, the config word, the four user IDs and the oscillator calibration
' words. Most public routines open a device session with スタート(), move the device's address counter
' with CommandIncrement or CommandIncrementN, and close with エンド(), while single-word reads arrive
' through the shared Msb and Lsb set by CommandReadProg. ProgType picks the transport: LVP and HVP
' fill FT_Out_Buffer with clocked bit patterns or call the FT245 helpers, and W509, JDM and RCD
' send one command per call. Results go to the user by setting the shared Info string and then
' calling UpdateInfo and UpdateMsg, with progress shown on Main's progress bar. Module-level
' values such as Config1, bufOsccal1, CodeInDevice and TestMemData are shared between the read
' routine, the write routines and the GUI text boxes.
Option Explicit On

Namespace PICProg4U
Module Prog12


    ''' <summary>
    ''' Writes one word at the current address with a single timed programming pulse and, when
    ''' VerifyDuringW is set, reads the word back and compares it. MemType sets the pulse width: "P"
    ''' uses Tprog, while "C" and "U" use TprogC. Any other letter leaves PrgTiming at 0 and matches
    ''' none of the verify branches. The address counter is not moved here, so callers position it
    ''' first. The result is False only when a verify read disagrees with the word.
    ''' </summary>
    Public Function プログラムサイクル１２(ByVal ワード As Short, ByVal MemType As String) As Boolean

        Dim PrgTiming As Integer

        If MemType = "P" Then
            PrgTiming = Tprog
        End If

        If MemType = "C" Then
            PrgTiming = TprogC
        End If

        If MemType = "U" Then
            PrgTiming = TprogC
        End If

        ' LVP and HVP hand the word and the width to the FT245 helpers; the other programmer types
        ' pass the begin and end commands together with the width to CommandExternalTiming.
        If ProgType = LVP Or ProgType = HVP Then
            CommandLoadProgFT245(ワード, False)       'ワードをロード（注）FT245Rでは制御信号(False)と送信データ(ワード)をMSB(False)先出しで送信している。（正確にはバイト反転したデータをLSB(True)先出しで送信している。）
            CommandBeginProgFT245(PrgTiming)                    'プログラム開始（PrgTimingマイクロ秒待機）
        Else
            CommandLoadProg(ワード)       'ワードをロード
            CommandExternalTiming(CommandPIC.BeginProg, CommandPIC.EndProg, PrgTiming)
        End If

        ' The read-back word is Msb * 256 + Lsb, masked to 12 bits. For example, Msb = &H0C and
        ' Lsb = &H5A give &HC5A, which must equal ワード And &HFFF. User ID words are compared under
        ' UserIDmask instead, so bits outside that mask may differ without failing.
        If VerifyDuringW Then
            If MemType = "P" Then
                CommandReadProg()
                If ((Msb * 256 + Lsb) And &HFFF) <> (ワード And &HFFF) Then
                    Return False
                End If
            End If
            If MemType = "U" Then
                CommandReadProg()
                If ((Msb * 256 + Lsb) And UserIDmask) <> (ワード And UserIDmask) Then
                    Return False
                End If
            End If

            If MemType = "C" Then
                CommandReadProg()
                If ((Msb * 256 + Lsb) And &HFFF) <> (ワード And &HFFF) Then
                    Return False
                End If
            End If
        End If

        Return True

    End Function


    ''' <summary>
    ''' Bit-bangs one complete write through FT_Out_Buffer. Each bit takes two bytes, clock high and
    ''' then clock low, both carrying the same data level, and the bits of each field go out lowest
    ''' first. A 72-byte frame holds three 6-bit codes and a 16-bit data field. After sending it,
    ''' the sub waits us(Tprog - 1000) and then sends one more 6-bit code.
    ''' </summary>
    Private Sub プログラムサイクル12FT245(ByVal data As Integer)
        Dim Temp As Integer
        Dim ModeCode As Byte
        Dim i As Integer

        ' &H6 is 000110 in binary, so the six passes put data levels 0,1,1,0,0,0 into slots 0 to
        ' 11, because ModeCode shifts right after each bit.
        ModeCode = &H6

        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 1) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 1) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        '010(BIN)
        ModeCode = &H2

        ' &H2 produces 0,1,0,0,0,0 in slots 12 to 23.
        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2 + 12) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 13) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2 + 12) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 13) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        ' The shift and the &H7FFE mask force the first and last of the 16 bits to 0 and carry
        ' data bits 0 to 13 in between. For example, data = &HABC becomes &H1578, which is sent as
        ' a leading 0, then &HABC lowest bit first, then zeros. Slots 24 to 55 hold this field.
        Temp = (data << 1) And &H7FFE

        For i = 0 To 15
            If (Temp And &H1) = 1 Then
                FT_Out_Buffer(i * 2 + 24) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 25) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2 + 24) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 25) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            Temp = Temp >> 1
        Next i

        'Don't Care
        ModeCode = 8

        ' ModeCode 8 is 001000, so slots 56 to 67 get 0,0,0,1,0,0.
        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2 + 56) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 57) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2 + 56) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 57) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        ' 12 + 12 + 32 + 12 = 72 bytes, which is exactly the slots filled above. The wait that
        ' follows must finish before the closing code is sent.
        Write_Data_Bytes(6 * 2 + 6 * 2 + 16 * 2 + 6 * 2)
        us(Tprog - 1000)

        ' &HE is 001110, giving levels 0,1,1,1,0,0. The first frame has already been sent, so
        ' slots 0 to 11 can be reused for it.
        ModeCode = &HE

        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 1) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 1) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        Write_Data_Bytes(6 * 2)
    End Sub


    ''' <summary>
    ''' Sends the same 72-byte frame as プログラムサイクル12FT245 but returns at once, without a wait and
    ''' without the &amp;HE code. プログラムサイクル12FT245_2 begins with that &amp;HE code.
    ''' </summary>
    Private Sub プログラムサイクル12FT245_1(ByVal data As Integer)
        Dim Temp As Integer
        Dim ModeCode As Byte
        Dim i As Integer

        ModeCode = &H6

        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 1) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 1) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        '010(BIN)
        ModeCode = &H2

        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2 + 12) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 13) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2 + 12) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 13) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        Temp = (data << 1) And &H7FFE

        For i = 0 To 15
            If (Temp And &H1) = 1 Then
                FT_Out_Buffer(i * 2 + 24) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 25) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2 + 24) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 25) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            Temp = Temp >> 1
        Next i

        'Don't Care
        ModeCode = 8

        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2 + 56) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 57) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2 + 56) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 57) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        ' Only the 72-byte frame is sent; any delay is left to whatever runs next.
        Write_Data_Bytes(6 * 2 + 6 * 2 + 16 * 2 + 6 * 2)

    End Sub


    ''' <summary>
    ''' Places the &amp;HE code in slots 0 to 11 ahead of the usual &amp;H6, &amp;H2, data and 8
    ''' fields, so every following field starts 12 slots later than in the other two subs. It sends
    ''' all 84 bytes in one write and then waits us(Tprog).
    ''' </summary>
    Private Sub プログラムサイクル12FT245_2(ByVal data As Integer)
        Dim Temp As Integer
        Dim ModeCode As Byte
        Dim i As Integer

        ModeCode = &HE

        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 1) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 1) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        ModeCode = &H6

        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2 + 12) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 13) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2 + 12) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 13) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        '010(BIN)
        ModeCode = &H2

        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2 + 24) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 25) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2 + 24) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 25) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        ' The encoding matches the other subs: the word is shifted left by one and masked with
        ' &H7FFE, here into slots 36 to 67.
        Temp = (data << 1) And &H7FFE

        For i = 0 To 15
            If (Temp And &H1) = 1 Then
                FT_Out_Buffer(i * 2 + 36) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 37) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2 + 36) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 37) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            Temp = Temp >> 1
        Next i

        'Don't Care
        ModeCode = 8

        ' The 8 field (001000) moves to slots 68 to 79.
        For i = 0 To 5
            If (ModeCode And &H1) = 1 Then
                FT_Out_Buffer(i * 2 + 68) = ProgMode + _Clock_Hi + _Data_Hi
                FT_Out_Buffer(i * 2 + 69) = ProgMode + _Clock_Lo + _Data_Hi
            Else
                FT_Out_Buffer(i * 2 + 68) = ProgMode + _Clock_Hi + _Data_Lo
                FT_Out_Buffer(i * 2 + 69) = ProgMode + _Clock_Lo + _Data_Lo
            End If
            ModeCode = ModeCode >> 1
        Next i

        ' 12 + 12 + 12 + 32 + 12 = 84 bytes, the full buffer built above.
        Write_Data_Bytes(6 * 2 + 6 * 2 + 6 * 2 + 16 * 2 + 6 * 2)
        us(Tprog)
    End Sub


    ''' <summary>
    ''' Programs the word at the current address with retries. It gives up to 8 pulses of 1000 each
    ''' and reads back after every one. On the first 12-bit match it repeats load and pulse 11 more
    ''' times and returns True; after 8 mismatches it returns False. It always uses CommandLoadProg
    ''' and CommandExternalTiming, even for ProgType LVP or HVP, and it verifies whatever
    ''' VerifyDuringW is.
    ''' </summary>
    Public Function プログラムサイクル１２Ｃ(ByVal データ As Short) As Boolean

        Dim i As Integer
        Dim j As Integer

        For i = 0 To 7
            CommandLoadProg(データ)
            CommandExternalTiming(CommandPIC.BeginProg, CommandPIC.EndProg, 1000)
            CommandReadProg()
            ' The comparison uses the same 12-bit assembly from Msb and Lsb as the single-pulse
            ' cycle, but here it is independent of VerifyDuringW.
            If ((Msb * 256 + Lsb) And &HFFF) = (データ And &HFFF) Then
                For j = 0 To 10
                    CommandLoadProg(データ)
                    CommandExternalTiming(CommandPIC.BeginProg, CommandPIC.EndProg, 1000)
                Next j
                Return True
            End If
        Next i

        Return False

    End Function


    ''' <summary>
    ''' Opens a session, sends the erase command, waits Tera, and closes the session. If スタート()
    ''' fails it exits with no message. The status text mentions the calibration value only when
    ''' CalMem &gt; 0.
    ''' </summary>
    Public Sub バルク消去１２()

        If Not スタート() Then Exit Sub
        SendCommand(9)          'Bulk erase
        us(Tera)               'Tera=100msec以上待機
        ' For device names matching the pattern "PIC16F5*", &HFFF is written with config ("C")
        ' timing at the address where the session starts. The verify result is discarded here.
        If DevName Like "PIC16F5*" Then プログラムサイクル１２(&HFFF, "C")
        エンド()

        If CalMem > 0 Then
            Info = "プログラムメモリ(校正値を含む)とコンフィグワードを消去しました。"
        Else
            Info = "プログラムメモリとコンフィグワードを消去しました。"
        End If
        UpdateMsg("OK")
        UpdateInfo()

        ' DoEvents lets the form repaint the new status before control returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Returns False at once when the device has no data memory (DataMem = 0), without opening a
    ''' session.
    ''' </summary>
    Public Function バルク消去データ１２() As Boolean

        If DataMem = 0 Then
            Return False
        End If

        Info = "FLASHデータメモリを消去しています。"
        UpdateMsg("OK")
        UpdateInfo()

        ' The choice depends on bit &H40 of the Config1 value held in memory, not on a word read
        ' from the device. For example, Config1 = &HFFF has the bit set and takes the branch that
        ' first advances DataMemAdr + 1 words before erasing. A value with the bit clear erases at
        ' the entry address.
        If (Config1 And &H40) = &H40 Then
            If Not スタート() Then Return False        'コマンドを送信する（ディレイを設定する）

            If Not CommandIncrementN(DataMemAdr + 1) Then Return False
            SendCommand(9)          'Bulk erase
            us(Tera)               'Tera=100msec以上待機
            エンド()
        Else
            If Not スタート() Then Return False        'コマンドを送信する（ディレイを設定する）
            SendCommand(9)          'Bulk erase
            us(Tera)               'Tera=100msec以上待機
            エンド()
        End If

        Info = "FLASHデータメモリを消去しました。"
        UpdateMsg("OK")
        UpdateInfo()

        Return True
    End Function


    ''' <summary>
    ''' Advances the counter UserIDadr + 1 words from the entry address before the erase command.
    ''' The message reports the calibration words by checking CalMemBK first and then CalMem.
    ''' </summary>
    Public Function チップ消去１２() As Boolean

        If Not スタート() Then Return False      'プログラミングモード開始
        If Not CommandIncrementN(UserIDadr + 1) Then Return False
        SendCommand(9)          'Bulk Erase
        us(Tera)                'Tera=100msec以上待機
        エンド()

        If CalMemBK > 0 Then
            Info = "デバイスのすべてのメモリの内容を消去しました(ユーザーID、校正値、予備の校正値を含む)。"
        ElseIf CalMem > 0 Then
            Info = "デバイスのすべてのメモリの内容を消去しました(ユーザーID、校正値を含む)。"
        Else
            Info = "デバイスのすべてのメモリの内容を消去しました(ユーザーIDを含む)。"
        End If

        ' Both calibration text boxes are set back to the system Window color after an erase.
        Main.txtOsccal1.BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
        Main.txtOsccal2.BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)

        UpdateInfo()
        UpdateMsg("OK")

        Return True

    End Function


    ''' <summary>
    ''' Reads the calibration word CodeMem + 1 steps from the entry address and accepts it only if
    ''' its hex text begins with "C". If a backup location exists, it reads that word as well. The
    ''' result is True when ChangeCalValue is set, whatever was read; otherwise it is True only when
    ''' the primary word is acceptable.
    ''' </summary>
    Public Function ＯＳＣＣＡＬ読み取り１２() As Boolean

        If Not スタート() Then
            Return False
        End If

        'Readig the Osccal value of PIC12C508 which is stored in the 511th word.
        If ProgType = W509 Then
            If Not CommandIncrementN(CodeMem + 1) Then  'Incrementing and reading the 511th word.
                Info = "Reading OSCCAL error! (CommandIncrementN)"
                UpdateInfo()
                Return False
            End If
        End If

        'Readig the Osccal value of PIC16C5x,54,70 which is stored in the last word of code memory.
        If ProgType = JDM Or ProgType = RCD Then
            If Not CommandIncrementN(CodeMem + 1) Then  'Incrementing and reading the last word.
                Info = "Reading OSCCAL error! (CommandIncrementN)"
                UpdateInfo()
                Return False
            End If
        End If

        ' The step count is the same as for the other programmer types, but LVP and HVP also reset
        ' the FT245 link right after stepping.
        If ProgType = LVP Or ProgType = HVP Then
            'アドレスを進めると回路の周波数校正値が読み出せる。
            If Not CommandIncrementN(CodeMem + 1) Then  'Incrementing and reading the last word.
                Info = "Reading OSCCAL error! (CommandIncrementN)"
                UpdateInfo()
                Return False
            End If
            FT_Reset()                '使ったらすぐFT_Resetする
        End If

        CommandReadProg()
        BuOsccalL = Lsb
        ' Masking Msb with &HF keeps only 4 high bits, so the assembled value fits in 12 bits.
        BuOsccalH = Msb And &HF

        bufOsccal1 = ((BuOsccalH * 256 + BuOsccalL) And &HFFF)
        Dim BadOSCCAL As Boolean
        Dim BadOSCCAL2 As Boolean

        ' For example, &HC5A gives text starting with "C" and is accepted, while &HFFF starts with
        ' "F" and sets BadOSCCAL.
        If Mid(Dec2Hex(bufOsccal1, 3), 1, 1) <> "C" Then
            Info = "Reading OSCCAL error! Bad value = " & Dec2Hex(bufOsccal1, 3) & "h(missing instruction 'Ckkh')."
            UpdateInfo()
            BadOSCCAL = True
        Else
            Info = "OSCCAL Value = " & Dec2Hex(bufOsccal1, 3) & "h."
            UpdateInfo()
            BadOSCCAL = False
        End If

        'Readig the backup Osccal value of PIC12C508 which is stored in the Code Memory's last - 1 word.
        If CalMemBK > 0 Then
            ' The counter is already CodeMem + 1 steps from the entry address. Moving CalMemBK -
            ' CodeMem more puts it CalMemBK + 1 steps from the entry address.
            If Not CommandIncrementN(CalMemBK - CodeMem) Then  'Incrementing and reading the last - 1 word.
                Info = "Reading Backup OSCCAL error! (CommandIncrementN)"
                UpdateInfo()
                Return False
            End If
            CommandReadProg()
            BuOscca2L = Lsb
            BuOscca2H = Msb And &HF

            bufOsccal2 = ((BuOscca2H * 256 + BuOscca2L) And &HFFF)

            If Mid(Dec2Hex(bufOsccal2, 3), 1, 1) <> "C" Then
                Info = "Reading Backup OSCCAL error! Bad value = " & Dec2Hex(bufOsccal2, 3) & "h(missing instruction 'Ckkh')."
                UpdateInfo()
                BadOSCCAL2 = True
            Else
                Info = "Backup OSCCAL Value =  " & Dec2Hex(bufOsccal2, 3) & "h."
                UpdateInfo()
                BadOSCCAL2 = False
            End If

            ' Only the backup is copied into Osccal2 here; the primary value stays in bufOsccal1
            ' alone.
            Osccal2 = bufOsccal2
        End If

        エンド()

        ' When the user has asked to change the calibration value, a bad read does not stop the
        ' change, and the session is already closed at this point.
        If ChangeCalValue Then Return True

        ' With a bad primary word, the user gets restore instructions only if a backup exists and
        ' passed its own "C" check. The result is False in both cases.
        If BadOSCCAL Then
            If CalMemBK > 0 AndAlso Not BadOSCCAL2 Then
                Info = "予備の校正値 " & Dec2Hex(bufOsccal2, 3) & "h を使用して校正値を復元することが可能です。"
                UpdateInfo()
                Info = "復元するには、校正値のテキストボックスに予備の校正値を入力して変更し、デバイスを消去します。"
                UpdateInfo()
                Return False
            Else
                Return False
            End If
        Else : Return True
        End If
    End Function


    ''' <summary>
    ''' Writes the primary calibration word and, if CalMemBK &gt; 0, the backup word. With NeedStart
    ''' it opens a session and steps CodeMem + 1 words. Without NeedStart the caller must leave the
    ''' counter one step before the calibration word, because only one increment is done here. The
    ''' verify results of the writes are ignored, so the function returns True once the counter
    ''' moves succeed.
    ''' </summary>
    Public Function ＯＳＣＣＡＬ復元１２(ByVal NeedStart As Boolean) As Boolean

        If NeedStart Then
            If Not スタート() Then
                Return False
            End If
            If Not CommandIncrementN(CodeMem + 1) Then
                Info = "Incrementing PC error."
                UpdateInfo()
                Return False
            End If
        Else
            If Not CommandIncrement() Then
                Info = "Incrementing PC error."
                UpdateInfo()
                Return False
            End If
        End If

        ' The word is passed as "&H" plus hex text and converted implicitly to Short. For example,
        ' bufOsccal1 = &HC5A becomes "&HC5A" and then 3162. Without a requested change, the value
        ' saved by the last read is written back.
        If ChangeCalValue = False Then
            プログラムサイクル１２(("&H" & Dec2Hex(bufOsccal1, 3)), "P")  'Reprograming default Osccal value 
            Info = "デフォルトの周波数校正値を復元しました。"
            UpdateInfo()
        ElseIf ChangeCalValue Then
            ' A zero requested value is replaced by &HC00, and the replacement stays in
            ' tempOsccal1.
            If tempOsccal1 = 0 Then
                Info = "校正値が指定されていませんでしたので、C00h（中間値）に設定しました。"
                UpdateInfo()
                tempOsccal1 = &HC00S
            End If
            プログラムサイクル１２(("&H" & Dec2Hex(tempOsccal1, 3)), "P")  'Reprograming Osccal value as user's intention. 
            Info = "指定にしたがって周波数校正値を変更しました。"
            UpdateInfo()
        End If

        If CalMemBK > 0 Then
            ' This uses the same relative move as the read routine, so after a NeedStart entry the
            ' counter lands CalMemBK + 1 steps from the entry address.
            If Not CommandIncrementN(CalMemBK - CodeMem) Then    'Incrementing PC
                Info = "CommandIncrementN error while restoreing Backup OSCCAL."
                UpdateInfo()
                Return False
            End If
            If ChangeCalValue = False Then
                プログラムサイクル１２(("&H" & Dec2Hex(bufOsccal2, 3)), "C")  'Reprograming default Osccal value 
                Info = "デフォルトの予備の周波数校正値を復元しました。"
                UpdateInfo()
            ElseIf ChangeCalValue Then
                If tempOsccal2 = 0 Then
                    Info = "予備の校正値が指定されていませんでしたので、C00h（中間値）に設定しました。"
                    UpdateInfo()
                    tempOsccal2 = &HC00S
                End If
                プログラムサイクル１２(("&H" & Dec2Hex(tempOsccal2, 3)), "C")  'Reprograming Osccal value as user's intention. 
                Info = "指定にしたがって予備の周波数校正値を変更しました。"
                UpdateInfo()
            End If
        End If

        ' The session is closed only if this call opened it; otherwise the caller still owns it.
        If NeedStart Then エンド()

        ' Clearing the flag and restoring the button and text box state ends the
        ' change-calibration mode in the form.
        ChangeCalValue = False      'This is a flag of changing the Osccal value.
        Main.btnOsccal.Visible = True
        Main.btnOsccalCancel.Visible = False
        Main.txtOsccal1.BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
        Main.txtOsccal2.BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
        Return True

    End Function


    ''' <summary>
    ''' Writes Config1 And MaskConfig1 at the entry address of the session, the same word that
    ''' 読み取る１２ and コンフィグ照合１２ read as the config word. It uses TprogC timing. It reports failure only
    ''' when VerifyDuringW is set and the read-back differs.
    ''' </summary>
    Public Function コンフィグ書き込み１２() As Boolean

        Info = "コンフィグワードを書き込んでいます。"
        UpdateInfo()
        UpdateMsg("I")

        If Not スタート() Then Return False
        CommandReadProg()

        ' On a mismatch the session is closed before the error is shown, so no session is left
        ' open.
        If Not プログラムサイクル１２(Config1 And MaskConfig1, "C") Then
            エンド()
            Info = "コンフィグワードの照合でエラーがありました。"
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If

        エンド()
        Info = "コンフィグワードを書き込みました。"
        UpdateInfo()

        UpdateMsg("OK")

        Return True

    End Function


    ''' <summary>
    ''' Writes the unmasked Config1 at the entry address using the retrying cycle, which always
    ''' reads back, so this routine checks the word whatever VerifyDuringW is set to.
    ''' </summary>
    Public Function コンフィグ書き込み１２Ｃ() As Boolean

        Info = "コンフィグワードを書き込んでいます。"
        UpdateInfo()
        UpdateMsg("I")

        If Not スタート() Then Return False

        If Not プログラムサイクル１２Ｃ(Config1) Then
            エンド()
            Info = "コンフィグワードの照合でエラーがありました。"
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If

        エンド()

        Info = "コンフィグワードを書き込みました。"
        UpdateInfo()
        UpdateMsg("OK")

        Return True

    End Function


    ''' <summary>
    ''' Steps CodeMem + 2 words and writes the first ID there with no further increment; each later
    ''' ID is preceded by one increment. The four IDs therefore go to consecutive addresses. Each
    ''' text box is parsed as hex by Val, so "ABC" becomes 2748 before it is narrowed to Short.
    ''' </summary>
    Public Function ユーザーID書き込み１２Ｃ() As Boolean

        If Not スタート() Then Return False

        If Not CommandIncrementN(CodeMem + 2) Then    'Incrementing PC
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If

        If Not プログラムサイクル１２Ｃ((Val("&H" & Main.txtUserID1.Text))) Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If

        If Not CommandIncrement() Then    'Incrementing PC
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If

        If Not プログラムサイクル１２Ｃ((Val("&H" & Main.txtUserID2.Text))) Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If

        If Not CommandIncrement() Then    'Incrementing PC
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If

        If Not プログラムサイクル１２Ｃ((Val("&H" & Main.txtUserID3.Text))) Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If

        If Not CommandIncrement() Then    'Incrementing PC
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If

        If Not プログラムサイクル１２Ｃ((Val("&H" & Main.txtUserID4.Text))) Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If

        エンド()

        Info = "ユーザーIDを書き込みました。"
        UpdateInfo()
        UpdateMsg("OK")

        Return True

    End Function


    ''' <summary>
    ''' With NeedStart, the session is opened and the counter advanced UserIDadr words. Each ID is
    ''' preceded by one increment, so the IDs land at UserIDadr + 1 through UserIDadr + 4 steps.
    ''' Without NeedStart the counter must already sit one step before the first ID. This function
    ''' does not call エンド(), so the caller closes the session.
    ''' </summary>
    Public Function ユーザーID書き込み１２(ByVal NeedStart As Boolean) As Boolean

        If NeedStart Then
            If Not スタート() Then
                Return False
            End If

            If Not CommandIncrementN(UserIDadr) Then    'Incrementing PC
                Info = "Incrementing PC error."
                UpdateInfo()
                Return False
            End If
        End If

        '------ UserID1

        If Not CommandIncrement() Then    'Incrementing PC
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If

        ' "U" selects TprogC timing and, when verifying, compares under UserIDmask.
        If Not プログラムサイクル１２((Val("&H" & Main.txtUserID1.Text)), "U") Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If

        If Not CommandIncrement() Then    'Incrementing PC
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If

        If Not プログラムサイクル１２((Val("&H" & Main.txtUserID2.Text)), "U") Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If

        If Not CommandIncrement() Then    'Incrementing PC
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If

        If Not プログラムサイクル１２((Val("&H" & Main.txtUserID3.Text)), "U") Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If

        If Not CommandIncrement() Then    'Incrementing PC
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If

        If Not プログラムサイクル１２((Val("&H" & Main.txtUserID4.Text)), "U") Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If

        Info = "ユーザーIDを書き込みました。"
        UpdateInfo()
        UpdateMsg("OK")
        Return True

    End Function


    ''' <summary>
    ''' Reads the word at the entry address and returns True when the device is protected, meaning
    ''' CP &gt; 0 and at least one CP bit is clear. For example, CP = &amp;H8 with a read word of
    ''' &amp;HFF7 returns True. Msb is not masked to 4 bits here, unlike in the verify routine.
    ''' </summary>
    Public Function コードプロテクトチェック１２() As Boolean

        If Not スタート() Then Return False
        CommandReadProg()
        CfgL(0) = Lsb
        CfgH(0) = Msb
        エンド()

        If CP > 0 And Not (((CfgH(0) * 256 + CfgL(0)) And CP) = CP) Then
            Info = "プログラムメモリはコードプロテクトされています！"
            UpdateMsg("I")
            UpdateInfo()
            Return True
        End If

        Return False

    End Function


    Public Function コンフィグ照合１２() As Boolean

        Info = "コンフィグワードを照合しています。"
        UpdateMsg("I")
        UpdateInfo()

        If Not スタート() Then Return False
        CommandReadProg()
        CfgL(0) = Lsb
        CfgH(0) = Msb And &HF
        エンド()

        ' Only bits inside MaskConfig1 are compared. For example, MaskConfig1 = &H01F with Config1
        ' = &HFEA and a read value of &H00A gives &H00A on both sides and passes.
        If (MaskConfig1 And Config1) <> (MaskConfig1 And ((CfgH(0) * 256 + CfgL(0)) And &HFFF)) Then
            Info = "コンフィグワードの照合でエラーがありました。正：" & Dec2Hex(Config1, 3) & "、誤：" & Dec2Hex((CfgH(0) * 256 + CfgL(0)), 3)
            UpdateMsg("C")
            UpdateInfo()
            Return False
        Else
            Info = "コンフィグワードの照合完了、書き込みエラーはありません。"
            UpdateInfo()
            UpdateMsg("OK")
        End If

        Return True

    End Function


    ''' <summary>
    ''' Writes program memory, or flash data memory when EndAddr equals DataMem, from the Code byte
    ''' image. Two bytes form each 12-bit word. NeedBegin and NeedEnd let a caller chain this with
    ''' other writes inside one session. Any failure ends with a False result and an error message.
    ''' </summary>
    Public Function プログラムメモリ書き込み１２(ByVal EndAddr As Integer, ByVal NeedBegin As Boolean, ByVal NeedEnd As Boolean) As Boolean

        If EndAddr = DataMem Then
            Info = "フラッシュデータメモリに書き込み中……"
            UpdateInfo()
            UpdateMsg("I")
        Else
            Info = "プログラムメモリに書き込み中……"
            UpdateInfo()
            UpdateMsg("I")
        End If

        Dim PrgEndaddress As Integer
        ' When CalMem > 0, program memory writing stops one word short of EndAddr. With EndAddr =
        ' CodeMem, the skipped word is the one 読み取る１２ takes as the calibration value.
        If CalMem > 0 And DataMem <> EndAddr Then
            PrgEndaddress = EndAddr - 1
        Else
            PrgEndaddress = EndAddr
        End If

        Dim i As Integer

        If NeedBegin Then
            If Not スタート() Then Return False
            If EndAddr = DataMem Then
                If Not CommandIncrementN(DataMemAdr) Then Return False
            End If
        End If

        '-------↓program auto-increment is used
        If ProgType = LVP Or ProgType = HVP Then
            Dim address As Integer
            If EndAddr = DataMem Then
                ' In the FT245 path, data memory starts at byte DataMemAdr * 2 of Code, because
                ' each word takes two bytes.
                address = DataMemAdr * 2
            Else
                address = 0
            End If
            Dim WordData As Short
            Dim readdata As Integer
            Dim tempData As String

            If EndAddr = DataMem Then
                Main.ProgBarSet(0, PrgEndaddress, 0, 4)
            Else
                Main.ProgBarSet(0, PrgEndaddress, 0, 3)
            End If

            For i = 0 To PrgEndaddress
                ' The FT245 link is reset before words 0, 256, 512 and so on.
                If i Mod 256 = 0 Then FT_Reset()
                Main.ProgBarStart(i)
                System.Windows.Forms.Application.DoEvents()
                tempData = ""
                WordData = 0
                ' The two bytes of a word are joined high byte first. For example, Code = &H5A,
                ' &H0C gives "0C5A", and Mid(…, 2, 3) keeps "C5A", so WordData is &HC5A and the
                ' top hex digit of the high byte is dropped.
                For j As Integer = 0 To 1
                    If Dec2Hex(Code(address), 2) = "" Then
                        tempData = "FFF"
                    ElseIf Dec2Hex(Code(address), 2) <> "" Then
                        tempData = Dec2Hex(Code(address), 2) & tempData
                        address = address + 1
                    End If
                Next j
                tempData = "&H" & Mid(tempData, 2, 3)
                WordData = CShort(tempData)

                プログラムサイクル12FT245(WordData)

                ' This path calls no CommandIncrement; the address moves forward within the
                ' per-word FT245 sequence. The second of the two reads is the one compared. A
                ' mismatch is logged and writing stops with a False result.
                If VerifyDuringW Then    'Verifyしながら書き込む
                    Call CommandReadFT245(CommandPIC.ReadProg)
                    readdata = CommandReadFT245(CommandPIC.ReadProg)      '2語目を読む
                    If readdata <> WordData Then 'プログラムメモリ・コンフィグメモリ共通
                        Info = Dec2Hex(i, 3) & "h番地で書き込みエラーがありました。正：" & Dec2Hex(WordData, 3) & "h、誤：" & Dec2Hex(readdata, 3) & "h"
                        UpdateInfo()
                        UpdateMsg("C")
                        Main.ProgBarStop()
                        If NeedEnd Then エンド()
                        Return False
                    End If
                End If
            Next i
            Main.ProgBarStop()
        End If

        ' Each word is preceded by one increment, so word i is written i + 1 steps from where the
        ' counter stood when the loop began.
        If ProgType = W509 Or ProgType = JDM Or ProgType = RCD Then  'PIC12C5xx,16C5x,16C5xx
            Dim address As Integer
            address = 0

            If EndAddr = DataMem Then
                Main.ProgBarSet(0, PrgEndaddress, 0, 4)
            Else
                Main.ProgBarSet(0, PrgEndaddress, 0, 3)
            End If
            For i = 0 To PrgEndaddress
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
                Main.ProgBarStart(i)
                System.Windows.Forms.Application.DoEvents()

                Dim WordData As Short
                Dim tempData As String
                tempData = ""
                For j As Integer = 0 To 1
                    If Dec2Hex(Code(address), 2) = "" Then
                        tempData = "FFF"
                    ElseIf Dec2Hex(Code(address), 2) <> "" Then
                        tempData = Dec2Hex(Code(address), 2) & tempData
                        address = address + 1
                    End If
                Next j
                tempData = "&H" & Mid(tempData, 2, 3)
                WordData = CShort(tempData)
                ' Program timing (Tprog) is used; a failure here means a verify mismatch, which
                ' can only happen when VerifyDuringW is set.
                If Not プログラムサイクル１２(WordData, "P") Then
                    Info = Dec2Hex(i, 3) & "h番地で書き込みエラーがありました。"
                    UpdateInfo()
                    Info = "プログラム書き込みに失敗しました！"
                    UpdateInfo()
                    UpdateMsg("C")
                    Main.ProgBarStop()
                    System.Windows.Forms.Application.DoEvents()
                    If NeedEnd Then エンド()
                    Return False
                End If
            Next i
            Main.ProgBarStop()
        End If

        ' When the session is left open for the caller and CalMem > 0, the counter is stepped once
        ' more, past the last word the loop wrote.
        If NeedEnd Then
            エンド()
        Else
            If CalMem > 0 Then
                If Not CommandIncrement() Then            'アドレスカウンタを1個進める
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
            End If
        End If

        If EndAddr = DataMem Then
            Info = "フラッシュデータメモリに書き込みました。"
            UpdateInfo()
            UpdateMsg("OK")
        Else
            Info = "プログラムメモリに書き込みました。"
            UpdateInfo()
            UpdateMsg("OK")
        End If

        Return True

    End Function


    ''' <summary>
    ''' Writes all CodeMem + 1 words of the Code image with the retrying cycle, which reads back
    ''' every word. Unlike プログラムメモリ書き込み１２, it has no CalMem skip and no data-memory mode. Each word
    ''' is built first, then the counter is stepped, then the word is written.
    ''' </summary>
    Public Function プログラムメモリ書き込み１２Ｃ() As Boolean
        Info = "プログラムメモリに書き込み中……"
        UpdateMsg("I")
        UpdateInfo()

        If Not スタート() Then Return False

        Dim address As Integer
        address = 0

        Dim i As Integer
        Dim j As Integer

        Main.ProgBarSet(0, CodeMem, 0, 3)
        For i = 0 To CodeMem
            Dim WordData As Short
            Dim tempData As String
            tempData = ""
            For j = 0 To 1
                If Dec2Hex(Code(address), 2) = "" Then
                    tempData = "FFF"
                ElseIf Dec2Hex(Code(address), 2) <> "" Then
                    tempData = Dec2Hex(Code(address), 2) & tempData
                    address = address + 1
                End If
            Next j
            tempData = "&H" & Mid(tempData, 2, 3)

            WordData = CShort(tempData)

            If Not CommandIncrement() Then
                Info = "Incrementing PC error."
                UpdateInfo()
                Return False
            End If

            Main.ProgBarStart(i)

            If Not プログラムサイクル１２Ｃ(WordData) Then
                Info = Dec2Hex(i, 3) & "h番地で書き込みエラーがありました。"
                UpdateInfo()
                Info = "プログラム書き込みに失敗しました！"
                UpdateInfo()
                UpdateMsg("C")
                Main.ProgBarStop()
                エンド()
                Return False
            End If

        Next i
        Main.ProgBarStop()

        エンド()
        Info = "プログラムメモリに書き込みました。"
        UpdateInfo()
        UpdateMsg("I")

        Return True
    End Function


    ''' <summary>
    ''' Reads the whole device in check mode, so the shared config, calibration and ID values are
    ''' left untouched. It then rejects the device if it is protected, if the masked config bits are
    ''' not all set, if any code word is not &amp;HFFF, or if any of the four user IDs is not
    ''' &amp;HFFF.
    ''' </summary>
    Public Function ブランクチェック１２() As Boolean

        Dim i As Integer
        Dim add As Integer
        Dim endaddress As Integer

        If DataMem > 0 Then
            endaddress = CodeMem + 1 + DataMem
        Else
            endaddress = CodeMem
        End If

        ' ProgType 0 means no programmer has been chosen, so no read is attempted.
        If ProgType = 0 Then
            Info = "プログラマが指定されていません。"
            UpdateMsg("N")
            UpdateInfo()
            Return False
        End If

        Info = "ブランクチェックしています。"
        UpdateMsg("I")
        UpdateInfo()

        If Not 読み取る１２(True) Then Return False  'True : チェックモードで読み取る

        ' A clear CP bit means protected. With CP = 0 the masked value is 0, which equals CP, so
        ' the test never fires.
        If (((CfgH(0) * 256 + CfgL(0)) And CP) <> CP) Then
            Info = "デバイスはコードプロテクトされています！"
            UpdateMsg("N")
            UpdateInfo()
            MsgBox(Info, MsgBoxStyle.Exclamation)
            Return False
        End If

        ' A blank config word has every bit in MaskConfig1 set. For example, MaskConfig1 = &H01F
        ' requires all of the low 5 bits to be 1.
        If ((MaskConfig1 And (CfgH(0) * 256 + CfgL(0))) And &HFFF) <> (MaskConfig1 And &HFFF) Then
            Info = "コンフィグワードはブランク時の状態ではありません（" & Dec2Hex((CfgH(0) * 256 + CfgL(0)), 3) & "hに設定されています）。"
            UpdateMsg("C")
            UpdateInfo()
            Info = "デバイスはブランクではありません。"
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If

        ' CodeMem is lowered temporarily so the calibration word at index CodeMem is not checked.
        ' Both exits below add 1 back to restore the shared value.
        If CalMem > 0 Then CodeMem -= 1

        Dim t As Integer = 0

        Main.ProgBarSet(0, CodeMem, 0, 6)
        For i = 0 To CodeMem
            Main.ProgBarStart(i)
            ' CodeInDevice holds word i with its low byte at 2i and its high byte at 2i + 1. Bytes
            ' &HFF and &H0F give &HFFF, the blank value.
            add = CodeInDevice(i * 2 + 1) * 256 + CodeInDevice(i * 2)
            If add <> &HFFF Then
                Info = Dec2Hex(i, 3) & "h番地はブランクではありません（" & Dec2Hex(add, 3) & "hが書き込まれています）。"
                UpdateInfo()
                UpdateMsg("C")
                Info = "デバイスはブランクではありません。"
                UpdateInfo()
                UpdateMsg("C")
                If CalMem > 0 Then CodeMem += 1
                Main.ProgBarStop()
                エンド()
                Return False
            End If
        Next i
        Main.ProgBarStop()

        エンド()
        If CalMem > 0 Then CodeMem += 1

        ' The first four test memory words are the user IDs, the same bytes 読み取る１２ copies into
        ' UserID.
        For i = 0 To 3
            If ((TestMemData(i * 2 + 1) * 256 + TestMemData(i * 2)) And &HFFF) <> &HFFF Then
                Info = "ユーザーID" & (i + 1).ToString & "はブランクではありません(" & Dec2Hex((TestMemData(i * 2 + 1) * 256 + TestMemData(i * 2)) And &HFFF, 3) & "hが書き込まれています）。"
                UpdateInfo()
                UpdateMsg("C")
                Info = "デバイスはブランクではありません。"
                UpdateInfo()
                UpdateMsg("C")
                Return False
            End If
        Next i

        Info = "デバイスはおそらくブランクです。"
        UpdateInfo()
        UpdateMsg("OK")

        Return True

    End Function


    ''' <summary>
    ''' Opens a session, reads the config word at the entry address, steps once, and reads
    ''' endaddress + 1 words into CodeInDevice. It then reads the test memory words into TestMemData
    ''' and closes the session. Unless bCheck is set, it also updates Config1, the calibration
    ''' values and UserID1 to UserID4. Any exception is reported and turned into False.
    ''' </summary>
    Public Function 読み取る１２(ByVal bCheck As Boolean) As Boolean

        ' UV_ErasedROM is cleared at the start and set again only by the calibration check further
        ' down.
        UV_ErasedROM = False

        Dim add As Integer
        Dim endaddress As Integer

        ' With data memory, the read continues through it. For example, CodeMem = 511 and DataMem
        ' = 63 give endaddress = 575, so 576 words are read.
        If DataMem > 0 Then
            endaddress = CodeMem + 1 + DataMem
        Else
            endaddress = CodeMem
        End If

        Dim i As Integer
        Try

            If Not スタート() Then Return False

            CommandReadProg()

            CfgL(0) = Lsb
            CfgH(0) = Msb And &HF


            'INCF_B命令: increment the code memory address counter.
            If Not CommandIncrement() Then      'Incrementing PC
                Info = "Incrementing PC error."
                UpdateInfo()
                Return False
            End If

            If ProgType = W509 Then
                ' W509 asks for all words in one request and then receives each one as two bytes,
                ' low byte first.
                If Not Writer.ReceiveDataPN(endaddress + 1) Then Return False
                Main.ProgBarSet(0, endaddress, 0, 1)
                For i = 0 To endaddress
                    Writer.受信()    '低位バイトを受信
                    Writer.Lsb = Writer.受信データ
                    Writer.受信()    '高位バイトを受信
                    Writer.Msb = Writer.受信データ

                    CodeInDevice(2 * i) = Lsb
                    ' Only 4 bits of the high byte are kept, giving 12-bit words.
                    CodeInDevice(2 * i + 1) = Msb And &HF

                    Info = "プログラムメモリを読み取り中…… " & (i + 1).ToString & " / " & (endaddress + 1).ToString & " Words"
                    UpdateMsg("I")
                    Main.ProgBarStart(i)
                Next i
                Main.ProgBarStop()
            End If

            ' JDM and RCD read a word and then step the counter for each address.
            If ProgType = JDM Or ProgType = RCD Then
                Main.ProgBarSet(0, endaddress, 0, 1)
                For i = 0 To endaddress
                    CommandReadProg()
                    CodeInDevice(2 * i) = Lsb
                    CodeInDevice(2 * i + 1) = Msb And &HF
                    If Not CommandIncrement() Then
                        Info = "Incrementing PC error."
                        UpdateInfo()
                        Return False
                    End If

                    Main.ProgBarStart(i)
                    Info = "プログラムメモリを読み取り中…… " & (i + 1).ToString & " / " & (endaddress + 1).ToString & " Words"
                    UpdateMsg("I")
                Next i
                Main.ProgBarStop()
            End If

            If ProgType = LVP Or ProgType = HVP Then
                ' Words are read in blocks of 64, and CInt rounds the quotient to the nearest
                ' integer. For example, endaddress = 511 gives CInt(8.11) = 8 blocks, which is 512
                ' words. Each block returns 3584 bytes, which is 64 words of 56 bytes each.
                Dim 読出回数 As Integer = CInt(endaddress / 63)
                Dim HiDtyCare As Byte
                ' HiDtyCare masks each received byte down to the data line; when _Data_Out_Hi is
                ' zero, _Data_Out_Lo is used as the mask.
                If _Data_Out_Hi > 0 Then HiDtyCare = _Data_Out_Hi Else HiDtyCare = _Data_Out_Lo
                Dim j As Integer
                Dim tempData_B As String
                Dim rtnD_IdS As Byte
                FT_Reset()
                Main.ProgBarSet(0, 読出回数, 0, 1)                                                                                      'ランプの変化を見られるようにするための命令

                For i = 0 To 読出回数 - 1
                    Input_ICSP_DATA_BB(4, 63)
                    Get_USB_Device_Queue_Status()
                    Read_Data_Bytes(3584)                                  '読み込む受信データの，文字バイト数を指定する．

                    Info = "プログラムメモリを読み取り中…… " & (i * 64).ToString & " / " & (endaddress + 1).ToString & " Words"
                    UpdateMsg("I")

                    For j = 0 To 63
                        Main.ProgBarStart(i * 64 + j)   'ランプの変化を見られるようにするための命令
                        System.Windows.Forms.Application.DoEvents()
                        データビット = ""
                        ' Fourteen samples are taken from each word's 56-byte slice, at offsets
                        ' 16, 18 and so on up to 42. Each new bit is prepended, so the first
                        ' sample becomes the least significant bit of the string in データビット.
                        ' Bin2Hex is then called and its Lsb and Msb are stored.
                        For k As Integer = 16 To 42 Step 2
                            rtnD_IdS = FT_In_Buffer(j * 56 + k)
                            If (rtnD_IdS And HiDtyCare) = _Data_Out_Hi Then tempData_B = "1" Else tempData_B = "0"
                            データビット = tempData_B & データビット
                        Next k
                        Call Bin2Hex()
                        CodeInDevice(2 * j + 2 * i * 64) = CByte(Lsb)
                        ' The high byte keeps 6 bits here, because the sampled field is 14 bits
                        ' wide.
                        CodeInDevice(2 * j + 1 + 2 * i * 64) = CByte(Msb And &H3F)
                    Next j
                    FT_Reset()                '使ったらすぐFT_Resetする
                Next
                Main.ProgBarStop()
            End If

            ' By default 32 test memory words are read (indices 0 to 31); with ViewTestMemory the
            ' count is TestMem + 1 on the serial path.
            If MainH.ViewTestMemory Then
                add = TestMem
            Else
                add = 31
            End If

            If ProgType = LVP Or ProgType = HVP Then
                ' CInt(31 / 31) = 1 block of 32 words. The 1792 bytes are 32 words of 56 bytes
                ' each.
                Dim 読出回数 As Integer = CInt(add / 31)
                Dim HiDtyCare As Byte
                If _Data_Out_Hi > 0 Then HiDtyCare = _Data_Out_Hi Else HiDtyCare = _Data_Out_Lo
                Dim j As Integer
                Dim tempData_B As String
                Dim rtnD_IdS As Byte
                FT_Reset()
                Main.ProgBarSet(0, 読出回数, 0, 1)                                                                                      'ランプの変化を見られるようにするための命令

                For i = 0 To 読出回数 - 1
                    Input_ICSP_DATA_BB(4, 31)
                    Get_USB_Device_Queue_Status()
                    Read_Data_Bytes(1792)                                  '読み込む受信データの，文字バイト数を指定する．

                    For j = 0 To 31
                        Main.ProgBarStart(i * 32 + j)   'ランプの変化を見られるようにするための命令
                        System.Windows.Forms.Application.DoEvents()
                        データビット = ""
                        For k As Integer = 16 To 42 Step 2
                            rtnD_IdS = FT_In_Buffer(j * 56 + k)
                            If (rtnD_IdS And HiDtyCare) = _Data_Out_Hi Then tempData_B = "1" Else tempData_B = "0"
                            データビット = tempData_B & データビット
                        Next k
                        Call Bin2Hex()
                        TestMemData(2 * j + 2 * i * 32) = CByte(Lsb)
                        TestMemData(2 * j + 1 + 2 * i * 32) = CByte(Msb And &H3F)
                    Next j
                    FT_Reset()                '使ったらすぐFT_Resetする
                Next
                Main.ProgBarStop()
            Else

                Main.ProgBarSet(0, add, 0, 1)
                For i = 0 To add
                    CommandReadProg()
                    TestMemData(2 * i) = Lsb
                    TestMemData(2 * i + 1) = Msb And &HF
                    'INCF_B命令: increment the code memory address counter.
                    If Not CommandIncrement() Then      'Incrementing PC
                        Info = "Incrementing PC error."
                        UpdateInfo()
                        Return False
                    End If

                    Main.ProgBarStart(i)
                Next i
                Main.ProgBarStop()
            End If

            エンド()

            ' In check mode the config value read from the device stays only in CfgL and CfgH, and
            ' Config1 is not replaced.
            If Not bCheck Then
                bufConfig1 = (CfgH(0) * 256 + CfgL(0))
                Config1 = bufConfig1
            End If


            If CalMem > 0 Then
                If Not bCheck Then
                    ' The calibration value is taken from code word index CodeMem of the image
                    ' just read.
                    OsccalL = CodeInDevice(2 * CodeMem)
                    OsccalH = CodeInDevice(2 * CodeMem + 1)
                    bufOsccal1 = ((OsccalH * 256 + OsccalL) And &HFFF)
                    Osccal1 = bufOsccal1
                    ' For example, a PIC12C part whose calibration word reads &HFFF sets
                    ' UV_ErasedROM.
                    If (DevName Like "PIC12C*" Or DevName Like "PIC16C*") AndAlso (Osccal1 And &HFFF) = &HFFF Then UV_ErasedROM = True
                End If
            End If

            If CalMemBK > 0 Then
                If Not bCheck Then
                    ' Bytes 8 and 9 of TestMemData are test memory word 4, the word right after
                    ' the four user IDs.
                    BuOscca2L = TestMemData(8)
                    BuOscca2H = TestMemData(9)
                    bufOsccal2 = ((BuOscca2H * 256 + BuOscca2L) And &HFFF)
                    Osccal2 = bufOsccal2
                End If
            End If

            'UserID = 4words
            If Not bCheck Then
                For i = 0 To 3
                    UserID(2 * i) = TestMemData(2 * i)
                    ' Each ID's high byte is masked to 4 bits before the 12-bit UserID1 to UserID4
                    ' are built from their low and high bytes.
                    UserID(2 * i + 1) = TestMemData(2 * i + 1) And &HF
                Next
                UserID1 = UserID(1) * 256 + UserID(0)
                UserID2 = UserID(3) * 256 + UserID(2)
                UserID3 = UserID(5) * 256 + UserID(4)
                UserID4 = UserID(7) * 256 + UserID(6)
            End If

            Return True

        Catch ex As Exception
            Info = "デバイスの読み取りに失敗しました！"
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End Try

    End Function


    'Reading device data, after erasing, for Power On Diagnostics method
    Public Function テスト読み取り１２(ByVal bCheck As Boolean) As Boolean

        ' This function does not set UV_ErasedROM again, so it reads False after this call.
        UV_ErasedROM = False

        Dim add As Integer
        Dim endaddress As Integer

        If DataMem > 0 Then
            endaddress = CodeMem + 1 + DataMem
        Else
            endaddress = CodeMem
        End If

        Dim i As Integer

        Try

            If Not スタート() Then Return False

            ' Moves the counter endaddress + 2 words from the entry address, then reads test memory
            ' only; neither program memory nor the config word is read.
            If Not CommandIncrementN(endaddress + 2) Then
                Info = "Incrementing PC error."
                UpdateInfo()
                Return False
            End If

            ' The count of test memory words follows the same rule as in 読み取る１２, 32 words unless
            ' ViewTestMemory is set.
            If MainH.ViewTestMemory Then
                add = TestMem
            Else
                add = 31
            End If

            ' The FT245 path fills TestMemData in blocks of 32 words using the same 14-bit
            ' sampling as the full read.
            If ProgType = LVP Or ProgType = HVP Then
                Dim 読出回数 As Integer = CInt(add / 31)
                Dim HiDtyCare As Byte
                If _Data_Out_Hi > 0 Then HiDtyCare = _Data_Out_Hi Else HiDtyCare = _Data_Out_Lo
                Dim j As Integer
                Dim tempData_B As String
                Dim rtnD_IdS As Byte
                FT_Reset()
                Main.ProgBarSet(0, 読出回数, 0, 1)                                                                                      'ランプの変化を見られるようにするための命令

                For i = 0 To 読出回数 - 1
                    Input_ICSP_DATA_BB(4, 31)
                    Get_USB_Device_Queue_Status()
                    Read_Data_Bytes(1792)                                  '読み込む受信データの，文字バイト数を指定する．

                    For j = 0 To 31
                        Main.ProgBarStart(i * 32 + j)   'ランプの変化を見られるようにするための命令
                        System.Windows.Forms.Application.DoEvents()
                        データビット = ""
                        For k As Integer = 16 To 42 Step 2
                            rtnD_IdS = FT_In_Buffer(j * 56 + k)
                            If (rtnD_IdS And HiDtyCare) = _Data_Out_Hi Then tempData_B = "1" Else tempData_B = "0"
                            データビット = tempData_B & データビット
                        Next k
                        Call Bin2Hex()
                        TestMemData(2 * j + 2 * i * 32) = CByte(Lsb)
                        TestMemData(2 * j + 1 + 2 * i * 32) = CByte(Msb And &H3F)
                    Next j
                    FT_Reset()                '使ったらすぐFT_Resetする
                Next
                Main.ProgBarStop()
            Else
                Main.ProgBarSet(0, add, 0, 1)
                For i = 0 To add
                    CommandReadProg()
                    TestMemData(2 * i) = Lsb
                    TestMemData(2 * i + 1) = Msb And &HF
                    'INCF_B命令: increment the code memory address counter.
                    If Not CommandIncrement() Then      'Incrementing PC
                        Info = "Incrementing PC error."
                        UpdateInfo()
                        Return False
                    End If

                    Main.ProgBarStart(i)

                Next i
                Main.ProgBarStop()
            End If


            エンド()
            ' Only TestMemData is refreshed. CodeInDevice and the shared config, calibration and
            ' ID values keep whatever an earlier read left in them.
            Return True

        Catch ex As Exception
            Info = "デバイスの読み取りに失敗しました！"
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End Try

    End Function


End Module
End Namespace
