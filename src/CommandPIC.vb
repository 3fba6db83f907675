' Turns PIC programming steps (load, read, increment, timed program cycles, table-pointer loads)
' into traffic for whichever interface Writer.ProgType names. W509 steps are byte exchanges built
' here or delegated to Writer. JDM and RCD toggle pins through Writer one clock at a time. LVP and
' HVP fill SerialPort.FT_Out_Buffer with two bytes per clock and flush them with
' SerialPort.Write_Data_Bytes, and every builder writes from the start of that one buffer, so a
' sequence must be flushed before the next is built. ProgCycle14 and ProgCycle14C chain load,
' timing and read steps and judge the read-back from Writer.Msb and Writer.Lsb, which makes those
' fields shared state between reads and their callers.
Namespace PICProg4U
''' <summary>
''' Low-level command layer shared by the serial programmer (W509) and the bit-banged
''' interfaces (JDM/RCD drive pins directly, LVP/HVP build a USB bit-bang buffer). Every serial
''' byte is echoed, and any mismatch aborts with a message.
''' </summary>
Module CommandPIC
    ' --------------------------------------------------------------
    ' ＰＩＣへのコマンド送信
    ' --------------------------------------------------------------
    'PICコマンド
    Public ECHIP, EP, EID, EC, ED, WP, WID, WC, WD, VP, VID, VC, VD As Boolean
    Public FOSC, FWDT, FBORPOR, FPOR, FOSCSEL, FBS, FSS, FGS, FICD, FDS As Integer
    Public FUID0, FUID1, FUID2, FUID3 As Integer
    Public ProtectType As String   'SerialPort.vbで宣言された値をここに代入(WP用）
    Public GCP_GWRP_ON, GCP_GWRP_OFF, GCP_ON, GCP_OFF, GWRP_ON, GWRP_OFF, SWRP_ON, SWRP_OFF, BWRP_ON, BWRP_OFF As Integer   'プロテクト設定用コマンド

    Public BSS_BIT, SSS_BIT, GSS_BIT As Integer                                     'ユニットコード用に追加
    Public EBS_BIT, ESS_BIT, EGS_BIT As Integer
    Public BS_END, SS_END As Integer                                                        'BS_END,SS_ENDはデバイス毎に異なる

    Public ECHIP24, EP24, EBS, ESS, EGS, EFBS, EFSS, EFGS, EC24, EPE, EID24, ED24 As Boolean                                             'PIC24追加
    Public EEBS, EESS, EEGS As Boolean
    Public WCHIP24, WSKIP24, WP24, WC24, WPE, WID24, WD24, WBS, WSS, WGS, WEBS, WESS, WEGS As Boolean
    Public VCHIP24, VP24, VC24, VPE, VID24, VD24, VBS, VSS, VGS, VEBS, VESS, VEGS As Boolean

    '▽ 固有コマンド定数(Core)
    Public Const CoreInstruction As Byte = &H0
    ''' <summary>
    ''' Core-instruction command values fit in 4 bits, the width that Send_ICSP_Command_16 and the
    ''' command part of Send_Instruction clock out.
    ''' </summary>
    Public Const NOP As Byte = &H0                           'NOP instruction
    Public Const ShiftOutData As Byte = &H2                  'Shift out data
    Public Const TableRead As Byte = &H8
    Public Const TableRead_PostInc As Byte = &H9
    Public Const TableRead_PostDec As Byte = &HA
    Public Const TableRead_PreInc As Byte = &HB
    Public Const TableWrite As Byte = &HC
    Public Const TableWrite_PostInc As Byte = &HD
    Public Const TableWrite_StartProg_PostInc As Byte = &HE
    Public Const TableWrite_StartProg As Byte = &HF

    '▽ Command BYTE値
    Public Const LoadConfig As Byte = &H0
    ''' <summary>
    ''' Six-bit command values for Send_ICSP_Command and the FT245 builders. Some W509 routines send
    ''' the same values as bytes, such as LoadProg and LoadData through Writer.SendData and
    ''' Increment in CommandIncrementN.
    ''' </summary>
    Public Const BulkEraseSetup1 As Byte = &H1
    Public Const LoadProg As Byte = &H2
    Public Const LoadData As Byte = &H3
    Public Const ReadProg As Byte = &H4
    Public Const ReadData As Byte = &H5
    Public Const Increment As Byte = &H6
    Public Const BulkEraseSetup2 As Byte = &H7
    Public Const BeginProg As Byte = &H8
    ''' <summary>
    ''' BeginErase has the same value 8 as BeginProg, so the two names send the same bits.
    ''' </summary>
    Public Const BeginErase As Byte = &H8
    Public Const BulkEraseProg As Byte = &H9
    ''' <summary>
    ''' CommandBeginProgOnlyFT245 chooses between EndProg_A (&amp;HA) and EndProg_17 (&amp;H17),
    ''' while CommandBeginProgFT245 always ends with EndProg (&amp;HE).
    ''' </summary>
    Public Const EndProg_A As Byte = &HA                         'PIC18Fam-A
    Public Const BulkEraseData As Byte = &HB
    Public Const EndProg As Byte = &HE                           'Family-A以外
    Public Const RowEraseProg As Byte = &H11
    Public Const ResetAddress As Byte = &H16
    Public Const EndProg_17 As Byte = &H17
    Public Const BeginProgOnly As Byte = &H18
    Public Const ChipErase As Byte = &H1F

    '▽ Command Table BYTE値
#Enable Warning   'DeviceFamily(F12など）=定数に代入する定数は現在サポートされていない
    Public CP_ERROR As Integer = -1              'プロテクトエラー

    '▽ EraseCalibrationValue 構造体定義 / CalValueConst 構造体定義
    Public EraseCalValue As Boolean = False      '校正値消去
    Public ChangeCalValue As Boolean = False     '校正値置き換え
    '▽ CheckDeviceID 構造体定義
    Public CheckDeviceID As Boolean = True       'デバイスチェック
    Public CheckDeviceID24 As Boolean = True     'デバイスチェック

    '▽ EraseBeforeWrite 構造体定義 / VerifyAfterWrite 構造体定義
    Public EraseBeforeW As Boolean = True        '書き込み前消去
    Public EraseBeforeW24 As Boolean = True      '書き込み前消去
    ''' <summary>
    ''' ProgCycle14 and ProgCycleData14 read a word back after programming only when this is True
    ''' and Device.Latch is 1. It is False by default, so by default no read-back happens during
    ''' writing.
    ''' </summary>
    Public VerifyDuringW As Boolean = False      '書き込み中のベリファイ
    Public VerifyAfterW As Boolean = True        '書き込み後のベリファイ
    Public VerifyAfterW24 As Boolean = True      '書き込み後のベリファイ

    '▽ フロー制御に必要な定数定義(!!!!!!!!!!!!!!!!
    Public Use_EICSP As Boolean = True                                  'EICSP使用
    Public WarningBeforeEraseCP As Boolean = True             'コードプロテクト警告
    Public ShowVerifyVisual As Boolean = False                  'ベリファイ表示
    Public ShowVerifyVisual24 As Boolean = False                'ベリファイ表示
    Public RestoreDiag As Boolean = True                                'ダイアグラム復元
    Public ShowAscii As Boolean = True                                    'ASCIIコード表示
    Public ShowDot As Boolean = True                                         'ドット表示
    Public ShowCtrl As Boolean = False                                       'コントロールコード表示
    Public ShowAsciiEE As Boolean = True                                    'ASCIIコード表示
    Public ShowDotEE As Boolean = True                                     'ドット表示
    Public ShowCtrlEE As Boolean = False                                   'コントロールコード表示
    Public ShowAsciiUnitID As Boolean = True                            'Unit_IDタブにASCII
    Public ShowDotUnitID As Boolean = True                              'Unit_IDタブにドット
    Public ShowCtrlUnitID As Boolean = False                            'Unit_IDタブにコントロール


    ''' <summary>
    ''' Shared bit string for CommandReadProg and CommandReadData. Input_ICSP_DATA clears and
    ''' refills it on each bit-banged read, and between reads it keeps the last word as '0'/'1'
    ''' characters, most significant first.
    ''' </summary>
    Public データビット As String = ""


    ''' <summary>
    ''' Clocks a 6-bit ICSP command out LSB first. W509 is not handled here; its callers send
    ''' commands through Writer instead.
    ''' </summary>
    Public Sub Send_ICSP_Command(ByVal CmdByte As Byte)
        Dim CMD As Byte
        Dim i As Integer
        CMD = CmdByte
        Select Case Writer.ProgType
            Case JDM, RCD  'P10F200/220, P12F510/519
                ' Each bit raises the clock, sets the data pin to the bit, lowers the clock, then
                ' shifts right. LoadProg &H2 (000010) therefore goes out as 0, 1, 0, 0, 0, 0.
                For i = 0 To 5
                    Writer.Clock_High()
                    If (CMD And &H1) = &H1 Then
                        Writer.Data_High()
                    Else
                        Writer.Data_Low()
                    End If
                    Writer.Clock_Low()
                    CMD = CMD >> 1
                Next
                ' Both lines end low after the sixth bit, whatever the last bit was.
                Writer.Clock_Low() : Writer.Data_Low()
                Exit Select
            Case LVP, HVP

                ' --------------------------------------
                ' FTDI Synchronous Bit-Bang 
                ' --------------------------------------
                Writer.FT_Reset()
                ' Two buffer bytes per bit, clock high then clock low, with the data level held
                ' across both, so the 6 bits fill bytes 0 to 11. Each byte is the sum of ProgMode
                ' and the chosen clock and data pin values.
                For i = 0 To 5
                    If (CMD And &H1) = &H1 Then
                        SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                    Else
                        SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                    CMD = CMD >> 1
                Next
                ' Only those 12 bytes are flushed. FT_Reset runs before the build, so each command
                ' goes out as its own USB write.
                SerialPort.Write_Data_Bytes(12)
        End Select
    End Sub

    ''' <summary>
    ''' Sends LoadConfig with one data word. On W509 it sends 04h, then 00h (the LoadConfig value),
    ''' then the word's LSB and MSB, and returns False with a message at the first echo that
    ''' differs. Other interfaces send the 6-bit command and a data frame and always return True.
    ''' </summary>
    Public Function CommandLoadConfig(ByVal data As Integer) As Boolean
        Dim temp As String
        If Writer.ProgType = W509 Then
            Writer.Send_W509(4)
            Writer.受信()
            If Writer.受信データ <> 4 Then
                Language.Info = "Communication error(04h)."
                Language.UpdateInfo()
                Return (False)
            End If
            '--------------------------------
            '       04-00データ     
            Writer.Send_W509(0)
            Writer.受信()
            If Writer.受信データ <> 0 Then
                Language.Info = "Communication error(04h - 00h)."
                Language.UpdateInfo()
                Return (False)
            End If
            '--------------------------------
            '  04-00-LSB、MSBデータ
            temp = Routine.Dec2Hex(data, 4)
            ' Characters 3-4 of the four-digit hex text become Lsb and characters 1-2 become Msb.
            ' For example, data &H3FFF gives "3FFF", Lsb &HFF and Msb &H3F. Both values stay in
            ' Writer.Lsb and Writer.Msb after the call.
            Writer.Lsb = Val("&H" & Mid(temp, 3, 2))
            Writer.Msb = Val("&H" & Mid(temp, 1, 2))
            Writer.Send_W509(Writer.Lsb)
            Writer.受信()
            If Writer.受信データ <> Writer.Lsb Then
                Language.Info = "Communication error(04h - 00h - LSB)."
                Language.UpdateInfo()
                Return (False)
            End If
            '--------------------------------
            Writer.Send_W509(Writer.Msb)
            Writer.受信()
            If Writer.受信データ <> Writer.Msb Then
                Language.Info = "Communication error(04h - 00h - MSB)."
                Language.UpdateInfo()
                Return (False)
            End If

        Else
            ' data is narrowed to Output_ICSP_DATA's Short parameter, and only its low 12 or 14
            ' bits are framed there, depending on Device.Core.
            Send_ICSP_Command(LoadConfig)
            Output_ICSP_DATA(data)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Loads one program word. On W509 the result is whatever Writer.SendData returns. The
    ''' bit-banged paths put 100 µs before and after the data frame and always return True.
    ''' </summary>
    Public Function CommandLoadProg(ByVal data As Integer) As Boolean
        If Writer.ProgType = W509 Then
            If Writer.SendData(LoadProg, data) = False Then
                Return (False)
            End If
        Else
            ' The command and the data frame are separate writes on LVP/HVP, with the 100 µs host
            ' wait between them.
            Send_ICSP_Command(LoadProg)
            Timing.us(100)
            Output_ICSP_DATA(data)
            Timing.us(100)
        End If
        Return (True)
    End Function

    '--------------------------------------------------------------------
    'ABOV COMMAND
    Public Sub CommandLoadProgFT245(ByVal data As Integer, ByVal NeedIncrement As Boolean)
        Dim CMD As Byte
        Dim i As Integer

        ' Builds command, data frame and optional Increment back to back in one buffer and sends
        ' them in a single write, with no FT_Reset first. Bytes 0-11 hold the command, 12-43 the
        ' 16 data clocks and 44-55 the Increment.
        CMD = LoadProg                                                      '&H2
        For i = 0 To 5
            If (CMD And &H1) = &H1 Then
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
            Else
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            End If
            CMD = CMD >> 1
        Next

        If Device.Core = &HC Then
            ' Shifting left one and masking with &H7FFE places the word in bits 1-14, with 0 in
            ' bit 0 and bit 15, which gives the 16 clocks of a data frame. For example, &H1234
            ' becomes &H2468. The &HC and &HE branches build identical frames.
            data = (data << 1) And &H7FFE           'b7fff -> b7ffe
            For i = 0 To 15
                If (data And 1) = 1 Then
                    SerialPort.FT_Out_Buffer(i * 2 + 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                    SerialPort.FT_Out_Buffer(i * 2 + 13) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                Else
                    SerialPort.FT_Out_Buffer(i * 2 + 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 2 + 13) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                End If
                data = data >> 1
            Next
        End If

        If Device.Core = &HE Then
            data = (data << 1) And &H7FFE           'b7fff -> b7ffe
            For i = 0 To 15
                If (data And 1) = 1 Then
                    SerialPort.FT_Out_Buffer(i * 2 + 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                    SerialPort.FT_Out_Buffer(i * 2 + 13) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                Else
                    SerialPort.FT_Out_Buffer(i * 2 + 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 2 + 13) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                End If
                data = data >> 1
            Next
        End If

        ' With NeedIncrement the Increment command fills bytes 44-55 and all 56 bytes go out.
        ' Otherwise only the first 44 are written and the device address is not advanced.
        If NeedIncrement = True Then
            CMD = Increment
            For i = 0 To 5
                If (CMD And &H1) = &H1 Then
                    SerialPort.FT_Out_Buffer(i * 2 + 44) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                    SerialPort.FT_Out_Buffer(i * 2 + 45) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                Else
                    SerialPort.FT_Out_Buffer(i * 2 + 44) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 2 + 45) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                End If
                CMD = CMD >> 1
            Next
            SerialPort.Write_Data_Bytes(56)
        Else
            SerialPort.Write_Data_Bytes(44)
        End If
    End Sub

    ''' <summary>
    ''' Same layout, framing and byte counts as CommandLoadProgFT245, with LoadData as the 6-bit
    ''' command.
    ''' </summary>
    Public Sub CommandLoadDataFT245(ByVal data As Integer, ByVal NeedIncrement As Boolean)
        Dim CMD As Byte
        Dim i As Integer

        CMD = LoadData
        For i = 0 To 5
            If (CMD And &H1) = &H1 Then
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
            Else
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            End If
            CMD = CMD >> 1
        Next

        If Device.Core = &HC Then
            data = (data << 1) And &H7FFE           'b7fff -> b7ffe
            For i = 0 To 15
                If (data And 1) = 1 Then
                    SerialPort.FT_Out_Buffer(i * 2 + 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                    SerialPort.FT_Out_Buffer(i * 2 + 13) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                Else
                    SerialPort.FT_Out_Buffer(i * 2 + 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 2 + 13) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                End If
                data = data >> 1
            Next
        End If

        If Device.Core = &HE Then
            data = (data << 1) And &H7FFE           'b7fff -> b7ffe
            For i = 0 To 15
                If (data And 1) = 1 Then
                    SerialPort.FT_Out_Buffer(i * 2 + 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                    SerialPort.FT_Out_Buffer(i * 2 + 13) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                Else
                    SerialPort.FT_Out_Buffer(i * 2 + 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 2 + 13) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                End If
                data = data >> 1
            Next
        End If

        If NeedIncrement = True Then
            CMD = Increment
            For i = 0 To 5
                If (CMD And &H1) = &H1 Then
                    SerialPort.FT_Out_Buffer(i * 2 + 44) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                    SerialPort.FT_Out_Buffer(i * 2 + 45) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                Else
                    SerialPort.FT_Out_Buffer(i * 2 + 44) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 2 + 45) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                End If
                CMD = CMD >> 1
            Next
            SerialPort.Write_Data_Bytes(56)
        Else
            SerialPort.Write_Data_Bytes(44)
        End If
    End Sub

    ''' <summary>
    ''' Writes a single Increment as 12 bytes from buffer offset 0. ProgCycleBB14 runs it as its own
    ''' step after each load and program cycle.
    ''' </summary>
    Public Sub CommandIncrementFT245()
        Dim CMD As Byte
        Dim i As Integer
        CMD = Increment

        For i = 0 To 5
            If (CMD And &H1) = &H1 Then
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
            Else
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            End If
            CMD = CMD >> 1
        Next
        SerialPort.Write_Data_Bytes(12)
    End Sub

    ''' <summary>
    ''' BeginProg, then a host wait of wait µs, then EndProg (&amp;HE). The wait falls between two
    ''' separate 12-byte writes, each built from offset 0.
    ''' </summary>
    Public Sub CommandBeginProgFT245(ByVal wait As Integer)
        Dim CMD As Byte
        Dim i As Integer

        CMD = BeginProg
        For i = 0 To 5
            If (CMD And &H1) = &H1 Then
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
            Else
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            End If
            CMD = CMD >> 1
        Next
        SerialPort.Write_Data_Bytes(12)

        ' The programming time is spent on the host here, between the write that starts the cycle
        ' and the write that ends it.
        Timing.us(wait)

        CMD = EndProg
        For i = 0 To 5
            If (CMD And &H1) = &H1 Then
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
            Else
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            End If
            CMD = CMD >> 1
        Next
        SerialPort.Write_Data_Bytes(12)
    End Sub

    ''' <summary>
    ''' Externally timed cycle: BeginProgOnly, a wait of wait µs (Device.Tprog when left out), then
    ''' an end command chosen by device name.
    ''' </summary>
    Public Sub CommandBeginProgOnlyFT245(Optional ByVal wait As Integer = 0)
        Dim CMD As Byte
        Dim i As Integer

        ' BeginProgOnly (&H18) is sent by itself. The end command is written only after the host
        ' wait below.
        CMD = CommandPIC.BeginProgOnly
        For i = 0 To 5
            If (CMD And &H1) = &H1 Then
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
            Else
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            End If
            CMD = CMD >> 1
        Next
        SerialPort.Write_Data_Bytes(12)

        ' Passing 0 explicitly also falls back to Device.Tprog, so this routine never waits zero.
        If wait = 0 Then wait = Device.Tprog
        Timing.us(wait)

        ' Like is a wildcard match, so names such as PIC16F877A and PIC16F873A end with EndProg_17
        ' (&H17). Any other name, including PIC16F877 without the trailing A, ends with EndProg_A
        ' (&HA).
        If Device.DevName Like "PIC16F87*A" Then
            CMD = EndProg_17
        Else
            CMD = EndProg_A
        End If

        For i = 0 To 5
            If (CMD And &H1) = &H1 Then
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
            Else
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            End If
            CMD = CMD >> 1
        Next
        SerialPort.Write_Data_Bytes(12)
    End Sub
    '--------------------------------------------------------------------

    Public Function CommandLoadData(ByVal data As Integer) As Boolean
        ' W509 hands the whole load to Writer.SendData. Its False result is passed back to
        ' the caller unchanged.
        If Writer.ProgType = W509 Then
            If Writer.SendData(LoadData, data) = False Then
                Return (False)
            End If
        Else
            ' The non-W509 path matches CommandLoadProg: command, 100 µs, 16-clock data frame, 100
            ' µs, then True.
            Send_ICSP_Command(LoadData)
            Timing.us(100)
            Output_ICSP_DATA(data)
            Timing.us(100)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Reads one program word. W509 delegates to Writer.ReceiveDataP and passes on its False. Other
    ''' interfaces clock in the word and call Routine.Bin2Hex. ProgCycle14 and ProgCycle14C take the
    ''' result from Writer.Msb and Writer.Lsb after this call.
    ''' </summary>
    Public Function CommandReadProg() As Boolean
        If Writer.ProgType = W509 Then
            If Writer.ReceiveDataP() = False Then
                Return (False)
            End If
        Else
            Send_ICSP_Command(ReadProg)

            ' The module field データビット is passed ByRef, so Input_ICSP_DATA rewrites it with 14
            ' '0'/'1' characters before Routine.Bin2Hex runs.
            Input_ICSP_DATA(データビット)
            Routine.Bin2Hex()
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Sends any 6-bit read command and returns the word clocked back, in one 44-byte write
    ''' followed by a 44-byte read. Bytes 0-11 carry the command and bytes 12-43 carry 16 clock
    ''' pulses with the data output held low.
    ''' </summary>
    Public Function CommandReadFT245(ByVal cmd As Byte) As Integer                      'PIC18FTDI
        Dim CmdBits As Byte
        Dim CMD_Buf As Byte
        Dim i As Integer
        Dim datastring As String = ""
        Dim data As Integer
        Dim data_temp As String = ""
        Dim x As Byte
        ' x is the mask used to test the data pin in each sample. When _Data_Out_Hi is 0, the
        ' _Data_Out_Lo mask is used, and a sample whose masked bits are zero then counts as 1.
        If Writer._Data_Out_Hi = &H0 Then
            x = Writer._Data_Out_Lo
        Else
            x = Writer._Data_Out_Hi
        End If

        CmdBits = cmd
        Writer.FT_Reset()
        For i = 0 To 5
            If (CmdBits And &H1) = &H1 Then
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
            Else
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            End If
            CmdBits = CmdBits >> 1
        Next

        For i = 0 To 15
            SerialPort.FT_Out_Buffer(i * 2 + 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
            SerialPort.FT_Out_Buffer(i * 2 + 13) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
        Next

        SerialPort.Write_Data_Bytes(44)
        SerialPort.Read_Data_Bytes(44)

        ' The odd indices 13 to 43 are the clock-low bytes of the 16 data clocks. Each new bit is
        ' prepended, so the first clock ends up as the rightmost, least significant character.
        For i = 13 To 43 Step 2
            CMD_Buf = SerialPort.FT_In_Buffer(i)
            If (CMD_Buf And x) = Writer._Data_Out_Hi Then
                data_temp = "1"
            Else
                data_temp = "0"
            End If
            datastring = data_temp & datastring
        Next
        ' The 16-character string parses as a signed 16-bit value, so a set top bit gives a
        ' negative number. The core masks below clear the extended sign bits after the shift.
        data = Convert.ToInt16(datastring, 2)
        ' Drops the start bit and keeps 12 bits for core &HC or 14 bits for core &HE. For example,
        ' a frame of &H7FFE gives &HFFF or &H3FFF. Other cores get the raw 16-bit value back.
        If Device.Core = &HC Then
            data = (data >> 1) And &HFFF
        End If
        If Device.Core = &HE Then
            data = (data >> 1) And &H3FFF
        End If
        Return (data)
    End Function

    ''' <summary>
    ''' Data-memory counterpart of CommandReadProg. W509 goes through Writer.ReceiveDataD; the other
    ''' interfaces send ReadData and clock in 14 bits.
    ''' </summary>
    Public Function CommandReadData() As Boolean
        If Writer.ProgType = W509 Then
            If Writer.ReceiveDataD() = False Then
                Return (False)
            End If
        Else
            Send_ICSP_Command(ReadData)

            Input_ICSP_DATA(データビット)
            Routine.Bin2Hex()
        End If
        Return (True)
    End Function

    Public Function CommandIncrement() As Boolean                              'increment
        If Writer.ProgType = W509 Then
            ' On W509 one Increment is the two-byte exchange 01h then 06h (the Increment value),
            ' each checked against its echo before going on.
            Writer.Send_W509(1)
            '----------------------------------------------------
            'call_W509_RS232CIN
            Writer.受信()
            If Writer.受信データ <> 1 Then
                Language.Info = "Communication error(01h)."
                Language.UpdateInfo()
                Return (False)
            End If

            Writer.Send_W509(6)

            '----------------------------------------------------
            'call_W509_RS232CIN
            Writer.受信()
            If Writer.受信データ <> 6 Then
                Language.Info = "Communication error(01h - 06h)."
                Language.UpdateInfo()
                Return (False)
            End If

        Else
            Send_ICSP_Command(Increment)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Sends n Increments in one call. On W509 the count travels as data after two 06h bytes.
    ''' JDM/RCD send n separate commands. LVP/HVP pack n 12-byte blocks into a single write. With n
    ''' = 0 the bit-banged paths send no Increment at all.
    ''' </summary>
    Public Function CommandIncrementN(ByVal n As Integer) As Boolean                              'increment
        Dim i As Integer
        Dim temp As String

        If Writer.ProgType = W509 Then
            Writer.Send_W509(Increment)
            '----------------------------------------------------
            'call_W509_RS232CIN
            Writer.受信()
            If Writer.受信データ <> Increment Then
                Language.Info = "Communication error(06h)."
                Language.UpdateInfo()
                Return (False)
            End If

            Writer.Send_W509(Increment)

            '----------------------------------------------------
            'call_W509_RS232CIN
            Writer.受信()
            If Writer.受信データ <> Increment Then
                Language.Info = "Communication error(06h - 06h)."
                Language.UpdateInfo()
                Return (False)
            End If

            '----------------------------------------------------
            '  06-06-LSB、MSBデータ
            temp = Routine.Dec2Hex(n, 4)
            ' Same split as CommandLoadConfig. For example, n = 300 gives "012C", Lsb &H2C and Msb
            ' &H01.
            Writer.Lsb = Val("&H" & Mid(temp, 3, 2))
            Writer.Msb = Val("&H" & Mid(temp, 1, 2))
            Writer.Send_W509(Writer.Lsb)
            Writer.受信()
            If Writer.受信データ <> Writer.Lsb Then
                Language.Info = "Communication error(06h - 06h - LSB)."
                Language.UpdateInfo()
                Return (False)
            End If
            '-------------------------------------
            Writer.Send_W509(Writer.Msb)
            Writer.受信()
            If Writer.受信データ <> Writer.Msb Then
                Language.Info = "Communication error(06h - 06h - MSB)."
                Language.UpdateInfo()
                Return (False)
            End If
        End If

        ' These interface blocks are independent Ifs. W509 matches none of the later ones and
        ' drops through to True.
        If Writer.ProgType = JDM Or Writer.ProgType = RCD Then    'P10F200/220, P12F510/519
            For i = 0 To (n - 1)
                Send_ICSP_Command(Increment)
            Next
        End If

        'CommandIncrementN BB
        If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            Dim CMD_Buf As Byte
            Dim j As Integer

            Writer.FT_Reset()
            ' Block j starts at offset j*12, so n*12 bytes must fit in FT_Out_Buffer.
            For j = 0 To (n - 1)
                CMD_Buf = Increment
                For i = 0 To 5
                    If (CMD_Buf And &H1) = &H1 Then
                        SerialPort.FT_Out_Buffer(i * 2 + j * 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 2 + 1 + j * 12) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                    Else
                        SerialPort.FT_Out_Buffer(i * 2 + j * 12) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 2 + 1 + j * 12) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                    CMD_Buf = CMD_Buf >> 1
                Next
            Next
            ' The write is followed by a read of the same number of bytes, which collects the
            ' samples taken during the increments. FT_Reset then runs before returning.
            SerialPort.Write_Data_Bytes(n * 12)
            SerialPort.Read_Data_Bytes(n * 12)
            Writer.FT_Reset()
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Sends Cmd as a self-timed command and waits CycleTime µs. On W509 it sends 03h, Cmd and the
    ''' wait in 100 µs units, each checked against its echo.
    ''' </summary>
    Public Function CommandInternalTiming(ByVal Cmd As Byte, ByVal CycleTime As Integer) As Boolean
        If Writer.ProgType = W509 Then
            Dim wait As Byte

            ' Integer division gives 100 µs units: 5000 µs becomes 50, 150 becomes 1 and anything
            ' under 100 becomes 0. Only results up to 255 fit the Byte.
            wait = CType(CycleTime \ 100, Byte)
            Writer.Send_W509(3)
            Writer.受信()
            If Writer.受信データ <> 3 Then
                Language.Info = "Communication error(03h)."
                Language.UpdateInfo()
                Return (False)
            End If

            Writer.Send_W509(Cmd)

            '----------------------------------------------------
            'call_W509_RS232CIN
            Writer.受信()
            If Writer.受信データ <> Cmd Then
                Language.Info = "Communication error(03h - command)."
                Language.UpdateInfo()
                Return (False)
            End If

            Writer.Send_W509(wait)
            '----------------------------------------------------
            'call_W509_RS232CIN
            Writer.受信()
            If Writer.受信データ <> wait Then
                Language.Info = "Communication error(03h - wait)."
                Language.UpdateInfo()
                Return (False)
            End If
        Else
            ' On the bit-banged path CycleTime is followed by a fixed 100 µs more before
            ' returning.
            Send_ICSP_Command(Cmd)

            '▽ BB
            Timing.us(CycleTime)
            Timing.us(100)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' A begin/end pair around a host wait. W509 sends 05h, Cmd1, Cmd2 and the wait byte, each
    ''' echoed. The other interfaces send Cmd1, wait CycleTime µs, send Cmd2, then wait 100 µs.
    ''' </summary>
    Public Function CommandExternalTiming(ByVal Cmd1 As Byte, ByVal Cmd2 As Byte, ByVal CycleTime As Integer) As Boolean
        If Writer.ProgType = W509 Then
            Dim wait As Byte

            ' Same 100 µs units and Byte limit as CommandInternalTiming. For example,
            ' ProgCycle14C's 10 µs becomes 0 here.
            wait = CType(CycleTime \ 100, Byte)
            Writer.Send_W509(5)
            Writer.受信()
            If Writer.受信データ <> 5 Then
                Language.Info = "Communication error(05h)."
                Language.UpdateInfo()
                Return (False)
            End If
            Writer.Send_W509(Cmd1)
            Writer.受信()
            If Writer.受信データ <> Cmd1 Then
                Language.Info = "Communication error(05h - command1)."
                Language.UpdateInfo()
                Return (False)
            End If

            Writer.Send_W509(Cmd2)
            Writer.受信()
            If Writer.受信データ <> Cmd2 Then
                Language.Info = "Communication error(05h - command2)."
                Language.UpdateInfo()
                Return (False)
            End If

            Writer.Send_W509(wait)
            Writer.受信()
            If Writer.受信データ <> wait Then
                Language.Info = "Communication error(05h - wait)."
                Language.UpdateInfo()
                Return (False)
            End If
        Else
            Send_ICSP_Command(Cmd1)

            '▽ BB
            Timing.us(CycleTime)
            ' A Cmd2 of 0 means no end command on the bit-banged path, while W509 still transmits
            ' the 0 byte.
            If Cmd2 <> 0 Then
                Send_ICSP_Command(Cmd2)
            End If

            Timing.us(100)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Clocks one data frame LSB first: a 0 start bit, the word, a 0 stop bit, 16 clocks in all. On
    ''' LVP/HVP the 32 bytes are written from offset 0 with no FT_Reset first.
    ''' </summary>
    Public Sub Output_ICSP_DATA(ByVal dword As Short)
        Dim i As Integer
        Dim word As Integer
        Dim kazu As Integer

        Select Case Device.Core
            Case &HC
                ' Core &HC keeps 12 bits (&H1FFE after the shift) and core &HE keeps 14 bits
                ' (&H7FFE). For example, dword &HFFF on core &HC gives &H1FFE. For any other core
                ' kazu stays 0 and the loops clock no bits.
                word = (dword << 1) And &H1FFE
                kazu = 16
            Case &HE
                word = (dword << 1) And &H7FFE
                kazu = 16
        End Select
        Select Case Writer.ProgType
            Case JDM, RCD  'P10F200/220, P12F510/519
                For i = 0 To (kazu - 1)                              'for 16F
                    If (word And &H1) = &H1 Then
                        Writer.Clock_High() : Writer.Data_High() : Writer.Clock_Low()
                    Else
                        Writer.Clock_High() : Writer.Data_Low() : Writer.Clock_Low()
                    End If
                    word = word >> 1
                Next
            Case LVP, HVP
                ' --------------------------------------
                ' FTDI Synchronous Bit-Bang 
                ' --------------------------------------
                For i = 0 To (kazu - 1)
                    If (word And &H1) = &H1 Then
                        SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                    Else
                        SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                    word = word >> 1
                Next
                ' The data frame goes out as its own 32-byte write, after the command's 12-byte
                ' write.
                SerialPort.Write_Data_Bytes(32)

        End Select
    End Sub

    ''' <summary>
    ''' Reads one 14-bit word into データビット, most significant bit first. One clock before and one
    ''' after the 14 sampled clocks cover the start and stop bits, 16 clocks in all. W509 leaves the
    ''' string empty.
    ''' </summary>
    Public Sub Input_ICSP_DATA(ByRef データビット As String)
        Dim i As Integer
        Dim data_temp As String = ""

        データビット = ""
        '--------------------------------------------------
        '   仕様書 2.1.4.1 Serial Execution　読み込み
        '--------------------------------------------------
        If Writer.ProgType = JDM Then  'TX/RX間接続(未使用)
            Writer.Clock_High() : Writer.Clock_Low()
            For i = 0 To 13
                Writer.Clock_High()
                ' JDM raises the data output before each sample, which the RCD path does not. Both
                ' sample Data_Input while the clock is high.
                Writer.Data_High()

                If Writer.Data_Input() = True Then
                    data_temp = "1"
                Else
                    data_temp = "0"
                End If
                Writer.Clock_Low()
                データビット = data_temp & データビット
            Next

            ' This trailing clock completes the 16-clock frame; the JDM branch then exits so the
            ' blocks below are not tested.
            Writer.Clock_High() : Writer.Clock_Low()
            Exit Sub
        End If

        If Writer.ProgType = RCD Then
            Writer.Clock_High() : Writer.Clock_Low()
            For i = 0 To 13
                Writer.Clock_High()
                If Writer.Data_Input() = True Then
                    data_temp = "1"
                Else
                    data_temp = "0"
                End If
                Writer.Clock_Low()
                データビット = data_temp & データビット
            Next
            Writer.Clock_High() : Writer.Clock_Low()
        End If

        If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            Dim CMD_Buf As Byte
            Dim pin_temp As Byte
            Dim j As Integer

            ' The same pin-mask choice as CommandReadFT245: with _Data_Out_Hi at 0, a sample with
            ' the _Data_Out_Lo bits clear reads as 1.
            If Writer._Data_Out_Hi = &H0 Then
                pin_temp = Writer._Data_Out_Lo
            Else
                pin_temp = Writer._Data_Out_Hi
            End If
            Writer.FT_Reset()
            For i = 0 To 15
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            Next
            ' In synchronous bit-bang each written byte yields one sampled byte, so reading 32
            ' back collects one sample per buffer byte.
            SerialPort.Write_Data_Bytes(32)
            SerialPort.Read_Data_Bytes(32)

            ' Indices 3 to 29 step 2 are the clock-low bytes of clocks 1 to 14, skipping clock 0
            ' (start) and clock 15 (stop). That gives 14 samples, the same count as the pin paths.
            For j = 3 To 29 Step 2
                CMD_Buf = SerialPort.FT_In_Buffer(j)
                If (CMD_Buf And pin_temp) = Writer._Data_Out_Hi Then
                    data_temp = "1"
                Else
                    data_temp = "0"
                End If
                データビット = data_temp & データビット
            Next
        End If
    End Sub

    ''' <summary>
    ''' Stages ReadTime+1 reads as 56-byte blocks, each holding CmdByte, 16 clocks with data low,
    ''' and Increment, then writes them all at once. For example, ReadTime 3 gives 4 words and 224
    ''' bytes. It never reads the input back, and other interfaces do nothing.
    ''' </summary>
    Public Sub Input_ICSP_DATA_BB(ByVal CmdByte As Byte, ByVal ReadTime As Integer)
        Dim CMD As Byte
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            ' Purging both directions first leaves only this batch in the USB device's queues.
            SerialPort.Purge_USB_Device_In()
            SerialPort.Purge_USB_Device_Out()

            For k = 0 To ReadTime
                CMD = CmdByte                                                'Low byte
                For i = 0 To 5
                    If (CMD And &H1) = &H1 Then
                        SerialPort.FT_Out_Buffer(i * 2 + k * 56) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 2 + 1 + k * 56) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                    Else
                        SerialPort.FT_Out_Buffer(i * 2 + k * 56) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 2 + 1 + k * 56) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                    CMD = CMD >> 1
                Next

                For j = 0 To 15
                    SerialPort.FT_Out_Buffer(j * 2 + 12 + k * 56) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(j * 2 + 13 + k * 56) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                Next

                ' &H6 is the Increment value, so each block moves the address past the word it
                ' read.
                CMD = &H6                                            'Increment
                For i = 0 To 5
                    If (CMD And &H1) = &H1 Then
                        SerialPort.FT_Out_Buffer(i * 2 + 44 + k * 56) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 2 + 45 + k * 56) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                    Else
                        SerialPort.FT_Out_Buffer(i * 2 + 44 + k * 56) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 2 + 45 + k * 56) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                    CMD = CMD >> 1
                Next
                ' DoEvents runs once per staged block, so the message loop keeps running while a
                ' large batch is built.
                Application.DoEvents()
            Next

            SerialPort.Write_Data_Bytes((ReadTime + 1) * 56)
        End If

    End Sub

    ''' <summary>
    ''' Up to 25 load-and-program attempts, each read back and compared on the low 14 bits. On the
    ''' first match it repeats load-and-program 3 more times and returns True. After 25 misses it
    ''' returns False. Only a failed timing step ends it early; load and read results are not
    ''' checked.
    ''' </summary>
    Public Function ProgCycle14C(ByVal データ As Short) As Boolean
        Dim i As Integer
        For i = 0 To 24
            CommandLoadProg(データ)
            If CommandExternalTiming(CommandPIC.BeginProg, CommandPIC.EndProg, 10) = False Then
                Return (False)
            End If

            ' The address is never incremented here, so every attempt and every extra pass targets
            ' the same location.
            CommandReadProg()
            If ((Writer.Msb * 256 + Writer.Lsb) And &H3FFF) = (データ And &H3FFF) Then
                For j As Integer = 0 To 2
                    CommandLoadProg(データ)
                    If CommandExternalTiming(CommandPIC.BeginProg, CommandPIC.EndProg, 10) = False Then
                        Return (False)
                    End If
                Next
                Return (True)
            End If
        Next
        Return (False)
    End Function

    ''' <summary>
    ''' Programs one word of MemType P, U, C or D and can verify it. TimeOut comes from Device.Tprog
    ''' (P), TprogC (U and C) or TprogD (D); any other MemType leaves it 0. With PayLoad False no
    ''' load is sent, and the cycle programs whatever was loaded before.
    ''' </summary>
    Public Function ProgCycle14(ByVal ワード As Short, ByVal MemType As String, ByVal PayLoad As Boolean) As Boolean
        Dim TimeOut As Integer
        If MemType = "P" Then
            TimeOut = Device.Tprog
        End If
        If MemType = "U" Then
            TimeOut = Device.TprogC             'User ID
        End If
        If MemType = "C" Then
            TimeOut = Device.TprogC
        End If

        If MemType = "D" Then
            TimeOut = Device.TprogD
        End If
        If PayLoad = True Then
            If MemType = "D" Then
                If CommandLoadData(ワード) = False Then
                    Return (False)
                End If
            Else
                If CommandLoadProg(ワード) = False Then
                    Return (False)
                End If
            End If
        End If

        ' ProgCycle BeginOnly uses internal timing, Begin_Wait_End uses external timing, and Begin_Both
        ' uses internal timing for user ID and config but external timing for everything else.
        Select Case Device.ProgCycle
            Case BeginOnly
                If CommandInternalTiming(BeginProg, TimeOut) = False Then
                    Return (False)
                End If
            Case Begin_Wait_End
                If CommandExternalTiming(BeginProgOnly, Device.ExtTimingEnd, TimeOut) = False Then
                    Return (False)
                End If
            Case Begin_Both
                If (MemType = "U") Or (MemType = "C") Then 'User ID or Configure =internal_timing
                    If CommandInternalTiming(BeginProg, TimeOut) = False Then
                        Return (False)
                    End If
                Else
                    If CommandExternalTiming(BeginProgOnly, Device.ExtTimingEnd, TimeOut) = False Then
                        Return (False)
                    End If
                End If
        End Select

        ' Read-back runs only when Device.Latch is 1 and VerifyDuringW is True. A mismatch returns
        ' False, but the success of the read call itself is not checked.
        If Device.Latch = 1 Then
            If VerifyDuringW = True Then
                If MemType = "P" Then
                    CommandReadProg()
                    If (((Writer.Msb * 256) + Writer.Lsb) And &H3FFF) <> (ワード And &H3FFF) Then
                        Return (False)
                    End If
                End If

                If MemType = "U" Then                    'User ID Memory
                    CommandReadProg()
                    If (((Writer.Msb * 256) + Writer.Lsb) And Device.UserIDmask) <> (ワード And Device.UserIDmask) Then
                        Return (False)
                    End If
                End If

                If MemType = "C" Then
                    CommandReadProg()
                    ' These four names compare only the low 9 bits (511) of a config word. Every
                    ' other device compares 14 bits.
                    If Device.DevName = "PIC12F629" Or Device.DevName = "PIC12F675" Or Device.DevName = "PIC16F630" Or Device.DevName = "PIC16F676" Then
                        If (((Writer.Msb * 256) + Writer.Lsb) And 511) <> (ワード And 511) Then
                            Return (False)
                        End If
                    Else
                        If (((Writer.Msb * 256) + Writer.Lsb) And &H3FFF) <> (ワード And &H3FFF) Then
                            Return (False)
                        End If
                    End If
                End If
                ' Data memory compares only the low 8 bits (255), read through CommandReadData.
                If MemType = "D" Then
                    CommandReadData()
                    If (((Writer.Msb * 256) + Writer.Lsb) And 255) <> (ワード And 255) Then
                        Return (False)
                    End If
                End If
            End If
        End If

        Return (True)
    End Function

    ''' <summary>
    ''' Data-memory program cycle with Device.TprogD as the wait. It uses the same timing choice and
    ''' the same Latch/VerifyDuringW condition as ProgCycle14, but compares the read-back on 14 bits
    ''' (&amp;H3FFF).
    ''' </summary>
    Public Function ProgCycleData14(ByVal ワード As Short, ByVal ExtTiming As Boolean) As Boolean
        Dim TimeOut As Integer
        TimeOut = Device.TprogD
        If CommandLoadData(ワード) = False Then
            Return (False)
        End If

        If Device.ProgCycle <> BeginOnly Then
            ' This matches the external/internal choice in ProgCycle14, except that every ProgCycle
            ' other than BeginOnly takes the external path.
            If CommandExternalTiming(BeginProgOnly, Device.ExtTimingEnd, TimeOut) = False Then
                Return (False)
            End If
        Else
            If CommandInternalTiming(BeginProg, TimeOut) = False Then
                Return (False)
            End If
        End If

        If Device.Latch = 1 Then
            If VerifyDuringW = True Then
                CommandReadData()
                If (((Writer.Msb * 256) + Writer.Lsb) And &H3FFF) <> (ワード And &H3FFF) Then
                    Return (False)
                End If
            End If
        End If

        Return (True)
    End Function

    ''' <summary>
    ''' Bit-banged step for one word: a 44-byte load without Increment, a program cycle waiting wait
    ''' µs, then a separate 12-byte Increment.
    ''' </summary>
    Public Sub ProgCycleBB14(ByVal cmd As Byte, ByVal data As Integer, ByVal wait As Integer) 'PIC18FTDI
        ' Because this is fixed at False, the load helpers never append Increment and the final If
        ' always sends CommandIncrementFT245.
        Const NeedIncrement As Boolean = False

        ' A cmd other than LoadProg or LoadData loads nothing, and the program cycle and Increment still
        ' run.
        If cmd = LoadProg Then
            CommandLoadProgFT245(data, NeedIncrement)
        End If

        If cmd = LoadData Then
            CommandLoadDataFT245(data, NeedIncrement)
        End If

        ' Both paths wait `wait`: Device.Tprog for program memory, Device.TprogD for data memory.
        If Device.ProgCycle <> BeginOnly Then
            CommandBeginProgOnlyFT245(wait)
        Else
            CommandBeginProgFT245(wait)
        End If
        If NeedIncrement = False Then
            CommandIncrementFT245() 'Increment
        End If
    End Sub

    ''' <summary>
    ''' Sends a 4-bit command LSB first. For example, TableRead_PostInc &amp;H9 (1001) goes out as
    ''' 1, 0, 0, 1. LVP/HVP write 8 bytes from offset 0, and W509 sends nothing.
    ''' </summary>
    Public Sub Send_ICSP_Command_16(ByVal Command As Byte)                         'PIC18FTDI     
        Dim i As Integer

        If Writer.ProgType = JDM Or Writer.ProgType = RCD Then    'P10F200/220, P12F510/519
            For i = 0 To 3
                If (Command And &H1) = &H1 Then
                    Writer.Clock_High() : Writer.Data_High() : Writer.Clock_Low()
                Else
                    Writer.Clock_High() : Writer.Data_Low() : Writer.Clock_Low()
                End If
                Command = Command >> 1
            Next
        End If

        If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            ' --------------------------------------
            ' FTDI Synchronous Bit Bang （32ch）
            ' --------------------------------------
            For i = 0 To 3
                If (Command And &H1) = &H1 Then
                    SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                    SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                Else
                    SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                End If
                Command = Command >> 1
            Next
            SerialPort.Write_Data_Bytes(8)
        End If
    End Sub

    ''' <summary>
    ''' Sends a 4-bit command and a 16-bit operand, Data first as the low byte and Instruction
    ''' second as the high byte, each LSB first. For example, Instruction &amp;HE with Data &amp;H12
    ''' puts operand &amp;H0E12 on the wire. On LVP/HVP, WriteCount picks a 40-byte slot in
    ''' FT_Out_Buffer.
    ''' </summary>
    Public Sub Send_Instruction(ByVal Command As Byte, ByVal Instruction As Byte, ByVal Data As Byte, ByVal ProgrammingTime As Integer, ByVal WriteCount As Integer)
        Dim i As Integer
        Dim k As Integer

        If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            ' --------------------------------------
            ' FTDI Synchronous Bit Bang （32ch）
            ' --------------------------------------
            If WriteCount > 0 Then
                ' Slot k = WriteCount - 1 starts at k*40, so counts 1 to 6 fill bytes 0 to 239.
                ' WriteCount 0 and any negative count both use slot 0.
                k = WriteCount - 1
            ElseIf WriteCount = 0 Then
                k = 0
            End If
            For i = 0 To 3
                If (Command And &H1) = &H1 Then
                    SerialPort.FT_Out_Buffer(i * 2 + k * 40) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                    SerialPort.FT_Out_Buffer(i * 2 + 1 + k * 40) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                Else
                    SerialPort.FT_Out_Buffer(i * 2 + k * 40) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 2 + 1 + k * 40) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                End If
                Command = Command >> 1
            Next

            For i = 0 To 7
                If (Data And &H1) = &H1 Then
                    SerialPort.FT_Out_Buffer(i * 2 + 8 + k * 40) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                    SerialPort.FT_Out_Buffer(i * 2 + 9 + k * 40) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                Else
                    SerialPort.FT_Out_Buffer(i * 2 + 8 + k * 40) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 2 + 9 + k * 40) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                End If
                Data = Data >> 1
            Next

            For i = 0 To 7
                If (Instruction And &H1) = &H1 Then
                    SerialPort.FT_Out_Buffer(i * 2 + 24 + k * 40) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi
                    SerialPort.FT_Out_Buffer(i * 2 + 25 + k * 40) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi
                Else
                    SerialPort.FT_Out_Buffer(i * 2 + 24 + k * 40) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 2 + 25 + k * 40) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
                End If
                Instruction = Instruction >> 1
            Next

            ' Only WriteCount 0 writes at once, 40 bytes. Any other count just stages its slot and
            ' leaves the write to the caller, as Set_Table_Pointer does with 240 bytes.
            If WriteCount = 0 Then
                SerialPort.Write_Data_Bytes(40)
            End If

        End If

        ' --------------------------------------
        '       旧製品用
        ' --------------------------------------
        If Writer.ProgType = JDM Or Writer.ProgType = RCD Then    'P10F200/220, P12F510/519
            For i = 0 To 3
                If (Command And &H1) = &H1 Then
                    Writer.Clock_High() : Writer.Data_High() : Writer.Clock_Low()
                Else
                    Writer.Clock_High() : Writer.Data_Low() : Writer.Clock_Low()
                End If
                Command = Command >> 1
            Next

            ' On the pin path the data line is driven low between the command and the operand.
            ' WriteCount is ignored there, and every call clocks out immediately.
            Writer.Data_Low()

            For i = 0 To 7
                If (Data And &H1) = &H1 Then
                    Writer.Clock_High() : Writer.Data_High() : Writer.Clock_Low()
                Else
                    Writer.Clock_High() : Writer.Data_Low() : Writer.Clock_Low()
                End If
                Data = Data >> 1
            Next

            For i = 0 To 7
                If (Instruction And &H1) = &H1 Then
                    Writer.Clock_High() : Writer.Data_High() : Writer.Clock_Low()
                Else
                    Writer.Clock_High() : Writer.Data_Low() : Writer.Clock_Low()
                End If
                Instruction = Instruction >> 1
            Next
        End If

        ' For staged LVP/HVP calls this wait passes before the staged bytes are ever written.
        If Not ProgrammingTime = 0 Then
            Timing.us(ProgrammingTime)
        End If
    End Sub

    ''' <summary>
    ''' Loads a 24-bit address. W509 takes it in one 0Bh exchange checked by a byte sum. Other
    ''' interfaces send six instructions, each address byte carried as the operand of one of them. A
    ''' W509 error shows a message and returns, and the caller gets no result.
    ''' </summary>
    Public Sub Set_Table_Pointer(ByVal Address As Integer, ByVal NeedWrite As Boolean)
        Dim Address_temp As String
        Dim Address_charUpper As Byte
        Dim Address_charHigher As Byte
        Dim Address_charLower As Byte
        Dim SUM As Integer

        ' The address is cut to 24 bits and split through six hex digits. For example, &H300000
        ' gives Upper &H30, Higher &H00 and Lower &H00.
        Address = Address And &HFFFFFF

        Address_temp = Routine.Dec2Hex(Address, 6)
        Address_charUpper = CByte("&H" & Mid(Address_temp, 1, 2))
        Address_charHigher = CByte("&H" & Mid(Address_temp, 3, 2))
        Address_charLower = CByte("&H" & Mid(Address_temp, 5, 2))

        SUM = 0                             'SUM=0;

        If Writer.ProgType = W509 Then

            ' SUM is the three bytes added modulo 256. For example, &H12 + &H34 + &H56 gives &H9C,
            ' and three &HFF bytes give 255, 254, then 253.
            SUM = SUM + Address_charLower
            If SUM > 255 Then
                SUM -= 256
            End If
            SUM = SUM + Address_charHigher
            If SUM > 255 Then
                SUM -= 256
            End If
            SUM = SUM + Address_charUpper
            If SUM > 255 Then
                SUM -= 256
            End If

            Writer.Send_W509(&HB)
            '▽ LSBを受信 ----------------------------------------------
            Writer.受信()
            If Writer.受信データ <> &HB Then
                Language.Info = "通信エラー！(Load Address Pointer)"
                Language.UpdateInfo()
                Language.UpdateMsg("C")
                Exit Sub
            End If

            ' The three bytes go low, high, upper with no per-byte echo. The programmer answers
            ' once, with the sum checked next.
            Writer.Send_W509(Address_charLower)
            Writer.Send_W509(Address_charHigher)
            Writer.Send_W509(Address_charUpper)

            '▽ LSBを受信 ----------------------------------------------
            Writer.受信()
            If Writer.受信データ <> SUM Then
                Language.Info = "通信エラー！(Load Address Pointer)"
                Language.UpdateInfo()
                Language.UpdateMsg("C")
                Exit Sub
            End If
        Else
            ' On LVP/HVP these calls stage slots 1 to 6, 240 bytes, without sending them. On
            ' JDM/RCD each call clocks out immediately.
            Send_Instruction(&H0, &HE, Address_charUpper, 0, 1)         'Instruction Command
            Send_Instruction(&H0, &H6E, &HF8, 0, 2)
            Send_Instruction(&H0, &HE, Address_charHigher, 0, 3)
            Send_Instruction(&H0, &H6E, &HF7, 0, 4)
            Send_Instruction(&H0, &HE, Address_charLower, 0, 5)
            Send_Instruction(&H0, &H6E, &HF6, 0, 6)

            If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
                ' With NeedWrite False the six slots stay unsent in the buffer, so a caller can
                ' stage more from slot 7 and flush everything in one write.
                If NeedWrite = True Then
                    SerialPort.Write_Data_Bytes(240)
                    Writer.FT_Reset()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stages eight instructions in slots 1 to 8, 320 bytes on LVP/HVP, carrying the low byte then
    ''' the high byte of a 16-bit address. It never writes them itself; JDM/RCD send each one
    ''' immediately. For example, &amp;H0123 puts &amp;H23 first and &amp;H01 third.
    ''' </summary>
    Public Sub Set_EEPROM_Table_Pointer(ByVal address As Integer)
        Dim address_char2 As Byte
        Dim address_char3 As Byte

        Dim address_temp As String
        address_temp = Routine.Dec2Hex(address, 4)

        address_char2 = CByte("&H" & Mid(address_temp, 1, 2))
        address_char3 = CByte("&H" & Mid(address_temp, 3, 2))

        Send_Instruction(&H0, &HE, address_char3, 0, 1)                    'MOV-W-lit8,0x00
        Send_Instruction(&H0, &H6E, &HA9, 0, 2)                            'MOV-W-EEADR
        Send_Instruction(&H0, &HE, address_char2, 0, 3)                    'MOV-W-lit8,0x00
        Send_Instruction(&H0, &H6E, &HAA, 0, 4)                              'EEADRH
        Send_Instruction(&H0, &H80, &HA6, 0, 5)                            'BSF-EECON1,EEPGD
        Send_Instruction(&H0, &H50, &HA8, 0, 6)                                'BSF-EECON1,CFGS
        Send_Instruction(&H0, &H6E, &HF5, 0, 7)                                'MOV-W-TABLAT
        Send_Instruction(&H0, &H0, &H0, 0, 8)                                               'NOP
    End Sub

    ''' <summary>
    ''' Gives a programming pulse: three clocks with data low, a fourth clock held high for Wait µs,
    ''' then 16 more clocks. The pin path adds 100 µs after lowering the long clock. The FTDI path
    ''' splits the sequence into two writes around the host wait.
    ''' </summary>
    Public Sub ProgrammingTime(ByVal Wait As Integer)
        Dim i As Integer
        '--------------------------------------------------
        '   仕様書 2.1.7 Internally Timed Write Cycle (Low-Voltage ICSP)
        '--------------------------------------------------
        If Writer.ProgType = JDM Or Writer.ProgType = RCD Then    'P10F200/220, P12F510/519
            Writer.Data_Low()
            For i = 0 To 2
                Writer.Clock_High() : Writer.Clock_Low()
            Next

            Writer.Clock_High()
            Timing.us(Wait)
            Writer.Clock_Low()
            Timing.us(100)
            For i = 0 To 15
                Writer.Clock_High() : Writer.Clock_Low()
            Next
        End If

        ' --------------------------------------
        ' FTDI Synchronous Bit Bang （32ch）
        ' --------------------------------------
        If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            For i = 0 To 2
                SerialPort.FT_Out_Buffer(i * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            Next

            ' Byte 6 raises the fourth clock and only bytes 0 to 6 are written, so the pins stay
            ' in that last state, clock high, through Timing.us(Wait).
            SerialPort.FT_Out_Buffer(3 * 2) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
            SerialPort.Write_Data_Bytes(7)
            Timing.us(Wait)
            ' The second write starts by lowering that clock at byte 0, then sends 16 high/low
            ' pairs in bytes 1 to 32, 33 bytes in all.
            SerialPort.FT_Out_Buffer(0 * 2) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            For i = 0 To 15
                SerialPort.FT_Out_Buffer(i * 2 + 1) = Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(i * 2 + 1 + 1) = Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo
            Next
            SerialPort.Write_Data_Bytes(33)

        End If

    End Sub

End Module
End Namespace
