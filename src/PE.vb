' Drives a programming executive that runs on the target chip, through several programmer types.
' Enter_Enhanced_ICSP_Mode loads the family's opcode numbers into module fields and clocks an
' entry sequence. EX_COMMAND then sends 16-bit command and operand words, response words are
' clocked back, and Get_QE_CODE turns the status word into a string in which "PASS" means success.
' Most EX_* helpers open a session, send one command, check it and close it with
' Exit_Enhanced_ICSP_Mode, while the row writers keep one session open across many rows. On the FT
' types, words are staged 48 bytes each in SerialPort.FT_Out_Buffer and sent together, so the
' staging order matters.
Namespace PICProg4U
''' <summary>
''' All state lives in module-level fields that every operation shares, so each call overwrites the
''' opcode fields, the response buffers and QE_RESPONSE left by the previous one.
''' </summary>
Module PE
    'PE4U version
    Public PE_VERSION As String
    'Instruction Code
    Private SCHECK, READC, READD, READP, PROGC, PROGD, PROGP, PROGW, ERASEB, ERASED, ERASEP, QBLANK, QVER, CRCP As Byte
    ''' <summary>
    ''' Status string of the most recent command; the public wrappers store helper results here and
    ''' append it to their failure messages.
    ''' </summary>
    Private QE_RESPONSE As String
    ''' <summary>
    ''' Second response word, which Get_QE_CODE reads only after a clean pass; EX_READP uses
    ''' QE_LENGTH - 1 as the number of data words still to clock in.
    ''' </summary>
    Private QE_LENGTH As Integer

    'QE_CODE
    Private Const CODE_IN_GS As Integer = &H0
    ''' <summary>
    ''' Together with CODE_IN_GS above and the constants down to EEPROM_IN_SS, these are the
    ''' erase-mode values Bulk_Erase_EX hands to EX_ERASEB; only the &amp;H30F branch sends them,
    ''' cut to four bits, as the second ERASEB word.
    ''' </summary>
    Private Const EEPROM_IN_GS As Integer = &H1
    Private Const CODE_AND_EEPROM_IN_GS As Integer = &H2
    Private Const FULL_CHIP_ERASE As Integer = &H3
    Private Const CODE_AND_EEPROM_IN_BS_SS_GS As Integer = &H4
    Private Const CODE_AND_EEPROM_IN_SS_BS As Integer = &H5
    Private Const EEPROM_IN_BS As Integer = &H6
    Private Const EEPROM_IN_SS As Integer = &H7
    ''' <summary>
    ''' Status nibble values; Get_QE_CODE tests the same statuses as the literals &amp;H1000,
    ''' &amp;H2000 and &amp;H3000, which are these values shifted left by 12 into the top four bits
    ''' of the response word.
    ''' </summary>
    Private Const PASS As Integer = &H1
    Private Const FAIL As Integer = &H2
    Private Const NACK As Integer = &H3
    ''' <summary>
    ''' Memtype arguments for Get_QE_CODE; they only choose the wording of a QBLANK result, and
    ''' NON_QUERY is passed for every other command.
    ''' </summary>
    Private Const NON_QUERY As Integer = &H0
    Private Const QBLANK_CODE As Integer = &H1
    Private Const QBLANK_EEPROM As Integer = &H2
    Private Const QBLANK_BOTH As Integer = &H3
    ''' <summary>
    ''' Low-byte QE codes of a QBLANK response: &amp;H0F means not blank and &amp;HF0 means blank.
    ''' </summary>
    Private Const NOT_BLANK As Integer = &HF
    Private Const BLANK As Integer = &HF0
    ''' <summary>
    ''' Low-byte QE codes for the read, program and erase commands; for the program commands,
    ''' VERIFY_FAILED selects a verify-failure message instead of the generic error text.
    ''' </summary>
    Private Const NO_ERROR As Integer = &H0
    Private Const VERIFY_FAILED As Integer = &H1
    Private Const OTHER_ERROR As Integer = &H2

    'CRCテーブル(CRC-16-CCITT x^16+x^12+x^5+1)
    Private CRC_CCITT_TABLE(&HFF) As Integer
    ''' <summary>
    ''' Payload words for one PROGP row, filled by Write_Code_EX and Write_Page_EX; 96 entries match
    ''' the largest NB of &amp;H60 words, which is 64 instructions packed three words per two
    ''' instructions.
    ''' </summary>
    Private COMMAND_DATA(&H5F) As Integer   '96
    ''' <summary>
    ''' Response words clocked in by EX_Response or ResponseBB; &amp;HC000 entries is 3/2 of the
    ''' &amp;H8000-instruction limit in the read routines, because two 24-bit instructions come back
    ''' as three 16-bit words.
    ''' </summary>
    Private RESPONSE_DATA(&HBFFF) As Integer

    '*********************************************************************************************************
    'サブルーチン群(コマンドセット)
    '*********************************************************************************************************
    Private Sub dsPIC30F_CommandSet()
        ' Opcode numbers for family &H30F; READC, PROGW and CRCP are not set here and keep the
        ' value an earlier command set gave them, or the default 0.
        SCHECK = &H0
        READD = &H1
        READP = &H2
        PROGD = &H4
        PROGP = &H5
        PROGC = &H6
        ERASEB = &H7
        ERASED = &H8
        ERASEP = &H9
        QBLANK = &HA
        QVER = &HB
    End Sub
    Private Sub dsPIC33F_PIC24H_CommandSet()
        ' Opcode set for families &H33F and &H241; READD, PROGD and ERASED are left as they were.
        SCHECK = &H0
        READC = &H1
        READP = &H2
        PROGC = &H4
        PROGP = &H5
        PROGW = &H6
        ERASEB = &H7
        ERASEP = &H9
        QVER = &HB
        CRCP = &HC
        QBLANK = &HA
    End Sub

    Private Sub PIC24F_CommandSet()
        ' Shared by families &H24F and &H24D. PROGW is assigned twice, so it ends at &HD, and
        ' READD, PROGD, ERASED and CRCP are left untouched.
        SCHECK = &H0
        READC = &H1
        READP = &H2
        PROGC = &H4
        PROGP = &H5
        PROGW = &H6
        ERASEB = &H7
        ERASEP = &H9
        QBLANK = &HA
        QVER = &HB
        PROGW = &HD
    End Sub


    '*********************************************************************************************************
    '拡張ICSP機能モードの開始、終了
    '*********************************************************************************************************
    Public Function Enter_Enhanced_ICSP_Mode() As Boolean
        ' Picks the opcode set and the entry routine from Device.Family. The command set has to be
        ' loaded before any EX_COMMAND call, because each command word reads the opcode fields
        ' when it is built. &H33F and &H241 share one path, while &H24F and &H24D share opcodes
        ' but use different entry routines.
        Dim result As String = "拡張ICSPモードの開始に失敗しました。"
        Select Case Device.Family
            Case &H30F
                Call dsPIC30F_CommandSet() '制御変数の設定
                If Enter_Enhanced_ICSP_Mode_dsPIC30F() = False Then
                    ' Every failed entry shows the same message and returns False. Within this
                    ' module only EX_ERASEB and EX_READP test that result; the other helpers go on
                    ' to send commands either way.
                    Language.Info = result : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Return False
                End If
            Case &H33F, &H241
                Call dsPIC33F_PIC24H_CommandSet() '制御変数の設定
                If Enter_Enhanced_ICSP_Mode_24H() = False Then
                    Language.Info = result : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Return False
                End If
            Case &H24F
                Call PIC24F_CommandSet() '制御変数の設定
                If Enter_Enhanced_ICSP_Mode_24F() = False Then
                    Language.Info = result : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Return False
                End If
            Case &H24D
                Call PIC24F_CommandSet() '制御変数の設定
                If Enter_Enhanced_ICSP_Mode_24FK() = False Then
                    Language.Info = result : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Return False
                End If
        End Select
        ' A family outside these cases matches nothing and still returns True, with no opcodes
        ' loaded and nothing sent to the chip.
        Return True
    End Function

    Private Function Enter_Enhanced_ICSP_Mode_dsPIC30F() As Boolean

        ' Power-up sequence for family &H30F; the plain FT programmer type has no branch here, so
        ' it ends in Case Else with False.
        Select Case Writer.ProgType
            Case WriterM.LPT
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If
                ' LPT raises clock and data, holds them for 350 ms, then applies Vpp and drops
                ' clock and data 5 ms later, so both lines are low once Vpp is present.
                Writer.Clock_High()
                Writer.Data_High()
                Timing.ms(350)
                Writer.Vpp_High()
                Timing.ms(5)
                Writer.Clock_Low()
                Writer.Data_Low()

                ' Coral marks the programmer as being inside a programming session;
                ' Exit_Enhanced_ICSP_Mode sets the colour back to LightGreen.
                Main.StatusProgrammer.BackColor = Color.Coral

            Case WriterM.FT_GR_CNV
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                ' Three states are staged after the reset: high voltage enabled with Vdd and Vpp
                ' off; then, after 20 ms, Vdd on for two byte times; and finally Vpp on. They go
                ' out as one 3-byte write, so Vpp always follows Vdd.
                Writer.FT_Reset()
                SerialPort.FT_Out_Buffer(0) = (Writer._HVP_En + Writer._Vdd_Off + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo) 'HVPを許可、VDD、Vpp -> Off
                SerialPort.Write_Data_Bytes(1)
                Timing.ms(20)
                SerialPort.FT_Out_Buffer(0) = (Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo) ' VddをOn
                SerialPort.FT_Out_Buffer(1) = (Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo) ' VddをOn       
                SerialPort.FT_Out_Buffer(2) = (Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo) ' Vppを印加
                SerialPort.Write_Data_Bytes(3)

            Case Else
                Language.Info = "Enter_Enhanced_ICSP_Mode_dsPIC30F()中で未定義" : Language.UpdateInfo()
                Language.UpdateMsg("N")
                Return False
        End Select
        Return True
    End Function
    Private Function Enter_Enhanced_ICSP_Mode_24H() As Boolean

        ' Entry for families &H33F and &H241. Each branch pulses MCLR and shifts a 32-bit key on
        ' the data and clock lines; the branches differ in bytes per bit and in whether Vdd is
        ' driven.
        Select Case Writer.ProgType
            Case WriterM.LPT
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                ' LPT sends the integer key from bit 0 upward, one clock pulse per bit, with the
                ' data level set before the clock rises.
                Dim key As Integer = &H4D434850
                For i As Integer = 0 To 31
                    If (key And Math.Pow(2, i)) = Math.Pow(2, i) Then
                        Writer.Data_High()
                    Else
                        Writer.Data_Low()
                    End If
                    Writer.Clock_High()
                    Writer.Clock_Low()
                Next

            Case WriterM.FT
                ' The FT type opens at 921600 baud, while Exit_Enhanced_ICSP_Mode opens it at
                ' 115200 when the port is closed.
                If Writer.ポートオープン = False Then
                    If Writer.接続(921600) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                Dim key As String
                key = "01001101010000110100100001010000"

                ' Bytes 0-2 form an MCLR low-high-low pulse. Each key character, first character
                ' first, then takes three bytes at 3 + i * 3 (data with clock low, clock high,
                ' clock low), so i = 31 ends at byte 98. Bytes 99-100 bring MCLR back high, for
                ' 101 bytes in all.
                SerialPort.FT_Out_Buffer(0) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(1) = (Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(2) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)

                For i As Integer = 0 To 31
                    If Mid(key, i + 1, 1) = "1" Then '1桁目から1桁取出
                        SerialPort.FT_Out_Buffer((i * 3) + 3) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 3) + 4) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 3) + 5) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi)
                    Else
                        SerialPort.FT_Out_Buffer((i * 3) + 3) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 3) + 4) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 3) + 5) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                    End If
                Next
                SerialPort.FT_Out_Buffer(99) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(100) = (Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)

                ' One write sends the whole sequence; FT_Reset and a 25 ms wait follow before the
                ' caller sends its first command.
                SerialPort.Write_Data_Bytes(101)
                Writer.FT_Reset()
                Timing.ms(25)

            Case WriterM.FT_GR_CNV
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                Dim key As String
                key = "01001101010000110100100001010000"
                ' FT_GR_CNV keeps Vdd on in every byte and uses two bytes per key character, clock
                ' high with data and then clock low with data, at i * 2 + 1 and i * 2 + 2. So i =
                ' 1 fills bytes 3-4, i = 32 fills 65-66, and bytes 67-68 finish with MCLR high, 69
                ' bytes in all.
                SerialPort.FT_Out_Buffer(0) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(1) = (Writer._Vdd_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(2) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                For i As Integer = 1 To 32
                    If Mid(key, i, 1) = "1" Then '1桁目から1桁取出
                        SerialPort.FT_Out_Buffer((i * 2) + 1) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 2) + 2) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi)
                    Else
                        SerialPort.FT_Out_Buffer((i * 2) + 1) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 2) + 2) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                    End If
                Next
                SerialPort.FT_Out_Buffer(67) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(68) = (Writer._Vdd_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)

                SerialPort.Write_Data_Bytes(69)
                Writer.FT_Reset()
                Timing.ms(25)
            Case Else
                Language.Info = "Enter_Enhanced_ICSP_Mode_24H()中で未定義" : Language.UpdateInfo()
                Language.UpdateMsg("N")
                Return False
        End Select
        Return True
    End Function
    Private Function Enter_Enhanced_ICSP_Mode_24F() As Boolean

        ' Entry for family &H24F. The LPT and FT_GR_CNV branches match
        ' Enter_Enhanced_ICSP_Mode_24H, while the FT branch resets first and holds each clock-high
        ' level for two bytes.
        Select Case Writer.ProgType
            Case WriterM.LPT
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                Dim key As Integer = &H4D434850
                For i As Integer = 0 To 31
                    If (key And Math.Pow(2, i)) = Math.Pow(2, i) Then
                        Writer.Data_High()
                    Else
                        Writer.Data_Low()
                    End If
                    Writer.Clock_High()
                    Writer.Clock_Low()
                Next

            Case WriterM.FT
                If Writer.ポートオープン = False Then
                    If Writer.接続(921600) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                Dim key As String
                key = "01001101010000110100100001010000"
                Writer.FT_Reset()
                SerialPort.FT_Out_Buffer(0) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(1) = (Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(2) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)

                ' Each key character takes four bytes from i * 4 + 3 to i * 4 + 6: data set with
                ' clock low, two bytes of clock high, then clock and data low. For i = 32 these
                ' are bytes 131-134, leaving 135-136 for the MCLR return and 137 bytes to send.
                For i As Integer = 1 To 32
                    If Mid(key, i, 1) = "1" Then '1桁目から1桁取出
                        SerialPort.FT_Out_Buffer((i * 4) + 3) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 4) + 4) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 4) + 5) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 4) + 6) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                    Else
                        SerialPort.FT_Out_Buffer((i * 4) + 3) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 4) + 4) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 4) + 5) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 4) + 6) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                    End If
                Next
                SerialPort.FT_Out_Buffer(135) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(136) = (Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.Write_Data_Bytes(137)
                ' Waits 30 ms after the write; in this branch FT_Reset is called before the buffer
                ' is built, not after the send.
                Timing.ms(30)
            Case WriterM.FT_GR_CNV
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                Dim key As String
                key = "01001101010000110100100001010000"
                SerialPort.FT_Out_Buffer(0) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(1) = (Writer._Vdd_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(2) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                For i As Integer = 1 To 32
                    If Mid(key, i, 1) = "1" Then '1桁目から1桁取出
                        SerialPort.FT_Out_Buffer((i * 2) + 1) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 2) + 2) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi)
                    Else
                        SerialPort.FT_Out_Buffer((i * 2) + 1) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 2) + 2) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                    End If
                Next
                SerialPort.FT_Out_Buffer(67) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(68) = (Writer._Vdd_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.Write_Data_Bytes(69)
                Writer.FT_Reset()
                Timing.ms(25)


            Case Else
                Language.Info = "Enter_Enhanced_ICSP_Mode_24F()中で未定義" : Language.UpdateInfo()
                Language.UpdateMsg("N")
                Return False
        End Select
        Return True
    End Function
    Private Function Enter_Enhanced_ICSP_Mode_24FK() As Boolean

        ' Entry for family &H24D; it matches the &H24F routine except that its FT branch calls
        ' FT_Reset again after the 30 ms wait.
        Select Case Writer.ProgType
            Case WriterM.LPT
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                Dim key As Integer = &H4D434850
                For i As Integer = 0 To 31
                    If (key And Math.Pow(2, i)) = Math.Pow(2, i) Then
                        Writer.Data_High()
                    Else
                        Writer.Data_Low()
                    End If
                    Writer.Clock_High()
                    Writer.Clock_Low()
                Next

            Case WriterM.FT
                If Writer.ポートオープン = False Then
                    If Writer.接続(921600) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                Dim key As String
                key = "01001101010000110100100001010000"
                Writer.FT_Reset()
                SerialPort.FT_Out_Buffer(0) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(1) = (Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(2) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)

                For i As Integer = 1 To 32
                    If Mid(key, i, 1) = "1" Then '1桁目から1桁取出
                        SerialPort.FT_Out_Buffer((i * 4) + 3) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 4) + 4) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 4) + 5) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 4) + 6) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                    Else
                        SerialPort.FT_Out_Buffer((i * 4) + 3) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 4) + 4) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 4) + 5) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 4) + 6) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                    End If
                Next
                SerialPort.FT_Out_Buffer(135) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(136) = (Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.Write_Data_Bytes(137)
                Timing.ms(30)
                Writer.FT_Reset()
            Case WriterM.FT_GR_CNV
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                Dim key As String
                key = "01001101010000110100100001010000"
                SerialPort.FT_Out_Buffer(0) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(1) = (Writer._Vdd_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(2) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                For i As Integer = 1 To 32
                    If Mid(key, i, 1) = "1" Then '1桁目から1桁取出
                        SerialPort.FT_Out_Buffer((i * 2) + 1) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer((i * 2) + 2) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi)
                    Else
                        SerialPort.FT_Out_Buffer((i * 2) + 1) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer((i * 2) + 2) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                    End If
                Next
                SerialPort.FT_Out_Buffer(67) = (Writer._Vdd_On + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(68) = (Writer._Vdd_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.Write_Data_Bytes(69)
                Writer.FT_Reset()
                Timing.ms(25)

            Case Else
                Language.Info = "Enter_Enhanced_ICSP_Mode_24F()中で未定義" : Language.UpdateInfo()
                Language.UpdateMsg("N")
                Return False
        End Select
        Return True
    End Function
    Public Function Exit_Enhanced_ICSP_Mode() As Boolean
        ' Ends the session for every programmer type, reopening the port first if it is closed so
        ' the exit levels can still be sent. The FT types then close the device and clear ポートオープン,
        ' so the next Enter_Enhanced_ICSP_Mode reconnects.
        Select Case Writer.ProgType
            Case WriterM.LPT
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.LightGreen
                ' LPT drops clock and data before removing Vpp.
                Writer.Clock_Low()
                Writer.Data_Low()
                Writer.Vpp_Low()

            Case WriterM.FT
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.LightGreen

                ' MCLR is driven high and then held low for two bytes, sent as one 3-byte write;
                ' the device is closed and the 100 ms wait comes after the close.
                SerialPort.FT_Out_Buffer(0) = (Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(1) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(2) = (Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.Write_Data_Bytes(3)
                Writer.FT_Device_Close() '通信を閉じる
                Timing.ms(100)
                Writer.ポートオープン = False

            Case WriterM.FT_GR_CNV
                If Writer.ポートオープン = False Then
                    If Writer.接続(115200) = False Then
                        Return False
                    End If
                End If

                Main.StatusProgrammer.BackColor = Color.LightGreen
                ' Disables high voltage, takes MCLR from high to low with Vdd still on, and only
                ' in the last byte turns Vdd off.
                SerialPort.FT_Out_Buffer(0) = (Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(1) = (Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer(2) = (Writer._HVP_Dis + Writer._Vdd_Off + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.Write_Data_Bytes(3)

                Writer.FT_Device_Close() '通信を閉じる
                Writer.ポートオープン = False
            Case Else
                Language.Info = "Exit_Enhanced_ICSP_Mode()中で未定義" : Language.UpdateInfo()
                Language.UpdateMsg("N")
                Return False
        End Select
        Return True
    End Function
    '*********************************************************************************************************
    '拡張command
    '*********************************************************************************************************
    Private Function EX_COMMAND(ByVal Opcode As Integer, ByVal CommandLength As Integer, ByVal WriteCount As Integer, ByVal TimeOut As Integer) As Boolean
        ' Sends one 16-bit word. On LPT the word goes out at once. On the FT types it is written
        ' into FT_Out_Buffer at byte offset (WriteCount - 1) * 48, and the buffer is transmitted
        ' only by a word whose TimeOut is 1000 or at least 2000. So a multi-word command stages
        ' words 1, 2, ... with TimeOut 0 and puts the wait on its last word.
        Dim Command As Integer

        ' With CommandLength > 0 the opcode fills the top nibble and the length the low 12 bits,
        ' so READP = 2 with length 4 gives &H2004. With 0 the value is sent as a raw operand word,
        ' cut to 16 bits.
        If CommandLength > 0 Then
            Command = ((Opcode << 12) And &HF000) + (CommandLength And &HFFF)
        Else
            Command = (Opcode And &HFFFF)
        End If

        Dim maxCount As Integer
        ' maxCount picks the 48-byte slot; WriteCount 0 and 1 both use slot 0, and a negative
        ' WriteCount leaves it at 0 too.
        If WriteCount > 0 Then
            maxCount = WriteCount - 1
        ElseIf WriteCount = 0 Then
            maxCount = 0
        End If
        Dim bit As Integer
        Dim maskBit As Integer

        Select Case Writer.ProgType
            Case WriterM.LPT
                ' Bits go out from bit 15 down; each bit sets data, pulses the clock and returns
                ' data low.
                For bit = 15 To 0 Step -1
                    maskBit = 2 ^ (bit)
                    If (Command And maskBit) = maskBit Then
                        Writer.Data_High()
                        Writer.Clock_High()
                        Writer.Clock_Low()
                        Writer.Data_Low()
                    Else
                        Writer.Data_Low()
                        Writer.Clock_High()
                        Writer.Clock_Low()
                        Writer.Data_Low()
                    End If
                Next

                ' The data line is sampled once after the 16 bits and only reported as text; it
                ' does not change the result.
                If Writer.Data_Input() = True Then
                    Language.Info = "Bit = 1" : Language.UpdateInfo()
                End If
                ' Wait rules: a lone word (WriteCount 0) waits 1000 us when TimeOut is below 2000,
                ' and TimeOut us from 2000 up. A word of a multi-word command waits only when
                ' TimeOut is exactly 1000 or at least 2000, so TimeOut 0 sends without waiting.
                If WriteCount = 0 Then
                    If TimeOut < 2000 Then Timing.us(1000) 'コマンドタイムアウト
                    If TimeOut >= 2000 Then Timing.us(TimeOut) '消去処理時間
                End If
                If WriteCount > 0 Then
                    If TimeOut = 1000 Then Timing.us(1000) 'コマンドタイムアウト
                    If TimeOut >= 2000 Then Timing.us(TimeOut) '書き込み待ち時間(PG3.2ms+Wr10ms)
                End If

                Return True
            ' FT and FT_GR_CNV share the buffered path; any other type, FT_01b included, falls to
            ' Case Else and returns False.
            Case WriterM.FT, WriterM.FT_GR_CNV
                For bit = 15 To 0 Step -1
                    maskBit = 2 ^ (bit)
                    If (Command And maskBit) = maskBit Then
                        ' Three bytes per bit: data with clock low, clock high with data, then
                        ' both low. Bit 15 fills offsets 0-2 of its slot and bit 0 fills 45-47,
                        ' and Writer.ProgMode is added into every byte.
                        SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 0 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 1 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi)
                        SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 2 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
                    Else
                        'マーク
                        SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 0 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 1 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo)
                        SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 2 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
                    End If
                Next

                ' A lone word writes 48 bytes. From TimeOut 2000 up the wait after the write is
                ' TimeOut - 1000 us, so EX_ERASEB's 330000 gives 329000 us; FT_Reset follows in
                ' both cases.
                If WriteCount = 0 Then
                    If TimeOut < 2000 Then
                        SerialPort.Write_Data_Bytes(48)
                        Writer.FT_Reset()
                    End If
                    If TimeOut >= 2000 Then
                        SerialPort.Write_Data_Bytes(48) 'コマンドタイムアウト
                        Timing.us(TimeOut - 1000)
                        Writer.FT_Reset()
                    End If
                End If
                ' The last word of a multi-word command writes all WriteCount slots at once, e.g.
                ' the third word of EX_READC sends 3 * 48 = 144 bytes. A TimeOut of 0, or one from
                ' 1001 to 1999, writes nothing and leaves the words staged.
                If WriteCount > 0 Then
                    If TimeOut = 1000 Then
                        SerialPort.Write_Data_Bytes(WriteCount * 48) 'コマンドタイムアウト
                        Writer.FT_Reset()
                    End If
                    If TimeOut >= 2000 Then
                        SerialPort.Write_Data_Bytes(WriteCount * 48) 'コマンドタイムアウト
                        Timing.us(TimeOut - 1000)
                        Writer.FT_Reset()
                    End If
                End If
                Return True
            Case Else
                Language.Info = "executive command error; undefined programmer." : Language.UpdateInfo()
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Stages one word of a PROGP row without sending it on the FT types: word number WriteCount
    ''' goes to bytes (WriteCount - 1) * 48 onward, and EX_NTime writes them all later. A WriteCount
    ''' below 1 returns False with nothing staged, and LPT clocks the word out at once.
    ''' </summary>
    Private Function EX_COMMAND_N(ByVal Opcode As Integer, ByVal CommandLength As Integer, ByVal WriteCount As Integer) As Boolean
        Dim Command As Integer

        If CommandLength > 0 Then
            Command = ((Opcode << 12) And &HF000) + (CommandLength And &HFFF)
        Else
            Command = (Opcode And &HFFFF)
        End If
        If WriteCount < 1 Then Return False
        Dim maxCount As Integer = WriteCount - 1
        Dim bit As Integer
        Dim maskBit As Integer
        Dim i As Integer
        Select Case Writer.ProgType
            Case WriterM.LPT
                For bit = 15 To 0 Step -1
                    maskBit = 2 ^ (bit)
                    If (Command And maskBit) = maskBit Then
                        Writer.Data_High()
                        Writer.Clock_High()
                        Writer.Clock_Low()
                    Else
                        Writer.Data_Low()
                        Writer.Clock_High()
                        Writer.Clock_Low()
                    End If
                Next
                If WriteCount = 0 Then
                    Timing.us(60) 'コマンドタイムアウト
                End If
                Return True
            Case WriterM.FT, WriterM.FT_GR_CNV
                For i = 0 To maxCount
                    For bit = 15 To 0 Step -1
                        maskBit = 2 ^ (bit)
                        If (Command And maskBit) = maskBit Then
                            SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 0 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Hi)
                            SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 1 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Hi)
                            SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 2 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
                        Else
                            'マーク
                            SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 0 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
                            SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 1 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo)
                            SerialPort.FT_Out_Buffer(((15 - bit) * 3) + 2 + maxCount * 48) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
                        End If
                    Next
                Next
                Return True
            Case Else
                Language.Info = "executive command error; undefined programmer." : Language.UpdateInfo()
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Sends the words staged by EX_COMMAND_N, 48 bytes each, then resets the FT buffer; EX_PROGP
    ''' passes NB + 3, so NB = &amp;H60 gives 99 words, 4752 bytes. LPT does nothing here because
    ''' its words went out when staged.
    ''' </summary>
    Private Sub EX_NTime(ByVal Times As Integer)

        If Writer.ProgType = WriterM.FT Or Writer.ProgType = WriterM.FT_GR_CNV Then
            SerialPort.Write_Data_Bytes(48 * Times) 'コマンドタイムアウト
            Writer.FT_Reset()
        End If
    End Sub
    ''' <summary>
    ''' Clocks two bytes, each from bit 7 down, on the LPT and FT_01b types; each step pulses the
    ''' clock and then sets data to the current bit. Other types send nothing.
    ''' </summary>
    Private Sub EXECUTIVE_COMMAND_2Bytes(ByVal Command1 As Integer, ByVal Command2 As Integer)
        Dim bit As Integer

        If Writer.ProgType = WriterM.LPT Or Writer.ProgType = WriterM.FT_01b Then
            For bit = 0 To 7 Step 1
                If (Command1 << bit And &H80) = &H80 Then
                    Writer.Clock_High()
                    Writer.Clock_Low()
                    Writer.Data_High()
                Else
                    Writer.Clock_High()
                    Writer.Clock_Low()
                    Writer.Data_Low()
                End If
            Next
            For bit = 0 To 7 Step 1
                If (Command2 << bit And &H80) = &H80 Then
                    Writer.Clock_High()
                    Writer.Clock_Low()
                    Writer.Data_High()
                Else
                    Writer.Clock_High()
                    Writer.Clock_Low()
                    Writer.Data_Low()
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same as EXECUTIVE_COMMAND_2Bytes for a single 16-bit word, bit 15 first, each bit found by
    ''' shifting left and masking &amp;H8000.
    ''' </summary>
    Private Sub EXECUTIVE_COMMAND_1Word(ByVal Command As Integer)
        Dim bit As Integer

        If Writer.ProgType = WriterM.LPT Or Writer.ProgType = WriterM.FT_01b Then
            For bit = 0 To 15 Step 1
                If (Command << bit And &H8000) = &H8000 Then
                    Writer.Clock_High()
                    Writer.Clock_Low()
                    Writer.Data_High()
                Else
                    Writer.Clock_High()
                    Writer.Clock_Low()
                    Writer.Data_Low()
                End If
            Next
        End If
    End Sub
    '*********************************************************************************************************
    'executive response
    '*********************************************************************************************************
    Private Function EX_Response() As Integer
        ' Reads one 16-bit response word, most significant bit first. mark is the input bit to
        ' test (_Data_Out_Hi when that is non-zero), and a sample counts as 1 only when the masked
        ' byte equals _Data_Out_Hi.
        Dim response As String
        Dim Data As Integer
        Dim Buf As String = ""
        Dim mark As Byte

        If Writer._Data_Out_Hi > 0 Then
            mark = Writer._Data_Out_Hi
        Else
            mark = Writer._Data_Out_Lo
        End If

        Select Case Writer.ProgType
            Case WriterM.LPT
                ' LPT pulses the clock and then samples the input, building a 16-character bit
                ' string that Convert.ToInt32 with base 2 turns into the value.
                For i As Integer = 0 To 15
                    Writer.Clock_High()
                    Writer.Clock_Low()
                    If Writer.Data_Input() = True Then
                        response = "1"
                    Else
                        response = "0"
                    End If
                    Buf = Buf & response
                Next
                Data = Convert.ToInt32(Buf, 2)
                Return Data  '16bit整数型で返す
            Case WriterM.FT, WriterM.FT_GR_CNV
                ' FT writes 16 clock-high/clock-low pairs (32 bytes) and reads 32 back; the odd
                ' indices 1, 3, ..., 31, taken at the clock-low bytes, hold the bits. A string
                ' "0001000000000000" gives &H1000.
                For i As Integer = 0 To 15
                    SerialPort.FT_Out_Buffer((i * 2) + 0) = (Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo)
                    SerialPort.FT_Out_Buffer((i * 2) + 1) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
                Next
                SerialPort.Write_Data_Bytes(32)
                SerialPort.Read_Data_Bytes(32)
                Buf = ""
                Dim D As Integer
                For i As Integer = 1 To 31 Step 2
                    D = SerialPort.FT_In_Buffer(i)
                    If (D And mark) = Writer._Data_Out_Hi Then
                        response = "1"
                    Else
                        response = "0"
                    End If
                    Buf = Buf & response
                Next
                Data = Convert.ToInt32(Buf, 2)
                Writer.FT_Reset()
                Return Data  '16bit整数型で返す
            ' Any other programmer type assigns no return value, so the function returns 0, which
            ' Get_QE_CODE reports as a bad response.
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' Reads WriteCount words in one exchange with three bytes per clock, the layout EX_COMMAND
    ''' uses. It samples the clock-high byte of each triple (indices 1, 4, ..., 46 of each 48-byte
    ''' block) into RESPONSE_DATA from index 0.
    ''' </summary>
    Private Function ResponseBB_org(ByVal WriteCount As Integer) As Integer
        Dim response As String
        Dim Data As Integer
        Dim Buf As String = ""

        Dim bit As Integer
        Dim index As Integer

        Dim mark As Byte
        If Writer._Data_Out_Hi > 0 Then
            mark = Writer._Data_Out_Hi
        Else
            mark = Writer._Data_Out_Lo
        End If

        For index = 0 To WriteCount - 1
            For bit = 0 To 15
                SerialPort.FT_Out_Buffer((bit * 3) + 0 + index * 48) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer((bit * 3) + 1 + index * 48) = (Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer((bit * 3) + 2 + index * 48) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
            Next
        Next
        SerialPort.Write_Data_Bytes(48 * WriteCount)
        SerialPort.Read_Data_Bytes(48 * WriteCount)
        Dim D As Integer
        For index = 0 To WriteCount - 1
            Buf = ""
            For bit = 1 To 47 Step 3
                D = SerialPort.FT_In_Buffer(bit + (48 * index))
                If (D And mark) = Writer._Data_Out_Hi Then
                    response = "1"
                Else
                    response = "0"
                End If
                Buf = Buf & response
            Next
            Data = Convert.ToInt32(Buf, 2)
            RESPONSE_DATA(index) = Data  '16bit整数型で返す
        Next

        Writer.FT_Reset()
    End Function
    ''' <summary>
    ''' Bulk read used by EX_READP_BB. Each word takes a 52-byte block: 16 clock pairs followed by
    ''' 20 idle clock-low bytes, with the bits sampled from odd indices 1 to 31 of the block. Words
    ''' land in RESPONSE_DATA from index 0, so each call overwrites the previous one; &amp;H300
    ''' words move 39936 bytes each way.
    ''' </summary>
    Private Function ResponseBB(ByVal WriteCount As Integer) As Integer
        Dim response As String
        Dim Data As Integer
        Dim Buf As String = ""

        Dim bit As Integer
        Dim index As Integer

        Dim mark As Byte
        If Writer._Data_Out_Hi > 0 Then
            mark = Writer._Data_Out_Hi
        Else
            mark = Writer._Data_Out_Lo
        End If
        Writer.FT_Reset()
        'LPREAD
        For index = 0 To WriteCount - 1
            For bit = 0 To 15
                SerialPort.FT_Out_Buffer((bit * 2) + 0 + index * 52) = (Writer.ProgMode + Writer._Clock_Hi + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer((bit * 2) + 1 + index * 52) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
            Next
            For bit = 0 To 9
                SerialPort.FT_Out_Buffer((bit * 2) + 32 + index * 52) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
                SerialPort.FT_Out_Buffer((bit * 2) + 33 + index * 52) = (Writer.ProgMode + Writer._Clock_Lo + Writer._Data_Lo)
            Next
        Next
        SerialPort.Write_Data_Bytes(52 * WriteCount)
        SerialPort.Read_Data_Bytes(52 * WriteCount)

        Dim mousi As String = ""
        Dim D As Integer
        For index = 0 To WriteCount - 1
            Buf = ""
            For bit = 1 To 31 Step 2
                D = SerialPort.FT_In_Buffer(bit + (52 * index))
                If (D And mark) = Writer._Data_Out_Hi Then
                    response = "1"
                Else
                    response = "0"
                End If
                Buf = Buf & response
            Next
            Data = Convert.ToInt32(Buf, 2)
            RESPONSE_DATA(index) = Data
        Next
        Writer.FT_Reset()
    End Function
    ''' <summary>
    ''' Runs the sanity check in its own session: SCHECK with length 1 is a single word, &amp;H0001
    ''' when SCHECK is 0, sent with TimeOut 1000, and then the status is checked. A failure returns
    ''' an empty string without an extra exit, because Get_QE_CODE has already called
    ''' Exit_Enhanced_ICSP_Mode.
    ''' </summary>
    Private Function EX_SCHECK() As String
        Dim Result As String = ""
        Enter_Enhanced_ICSP_Mode()
        EX_COMMAND(SCHECK, 1, 0, &H3E8)
        QE_RESPONSE = Get_QE_CODE(SCHECK, NON_QUERY)
        If QE_RESPONSE <> "PASS" Then
            Language.Info = "サニティチェック不良" & QE_RESPONSE : Language.UpdateInfo()
            Return Result
        End If
        Exit_Enhanced_ICSP_Mode()
        Language.Info = "サニティチェックOK。" : Language.UpdateInfo()
        Return QE_RESPONSE
    End Function
    ''' <summary>
    ''' True only when EX_SCHECK returned exactly "PASS"; the empty string of a failure gives False.
    ''' </summary>
    Public Function Sanity_Check() As Boolean
        Dim R As String = EX_SCHECK()
        If R <> "PASS" Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Same pattern as EX_SCHECK but with QVER; a passing QVER makes Get_QE_CODE store the version
    ''' in PE_VERSION before the session closes.
    ''' </summary>
    Private Function EX_QVER() As String
        Dim Result As String = ""
        Enter_Enhanced_ICSP_Mode()
        EX_COMMAND(QVER, 1, 0, &H3E8)
        QE_RESPONSE = Get_QE_CODE(QVER, NON_QUERY)
        If QE_RESPONSE <> "PASS" Then
            Language.Info = "PEのバージョン取得に失敗しました" & QE_RESPONSE : Language.UpdateInfo()
            Return Result
        End If
        Exit_Enhanced_ICSP_Mode()
        Return QE_RESPONSE
    End Function
    ''' <summary>
    ''' AppID picks the report: True shows Device.ApplicationID as two hex digits plus PE_VERSION,
    ''' False shows the version alone. Both read PE_VERSION as just set by the QVER call above.
    ''' </summary>
    Public Function Get_PE_Version(ByVal AppID As Boolean) As Boolean
        Dim R As String = EX_QVER()
        If R <> "PASS" Then Return False
        If AppID Then
            Language.Info = "PE Application ID = " & Dec2Hex(Device.ApplicationID, 2) & " ( Ver. " & PE_VERSION & " )"
            Language.UpdateInfo()
        Else
            Language.Info = "PE Version " & PE_VERSION : Language.UpdateInfo()
        End If
        Return True
    End Function
    ''' <summary>
    ''' Row erase for &amp;H30F and &amp;H24F, limited to 128 rows. The second word holds NumRows in
    ''' its high byte and the upper address byte in its low byte. TimeOut is 5000 microseconds per
    ''' row, so 4 rows give 20000.
    ''' </summary>
    Private Function EX_ERASED(ByVal NumRows As Integer, ByVal Addr As Integer) As String
        Dim TU As Integer
        Dim TL As Integer
        Dim AH As Integer
        Dim AL As Integer
        Dim NumberOfRows As Integer
        Dim Comment As String = ""

        If NumRows > 128 Then
            Comment = "行数の指定が128を超えています。"
            Return Comment
        End If

        ' For Addr &H8005C0 and 2 rows, TU is &H80 and TL is &H05C0, so the words after the ERASED
        ' header are &H0280 and &H05C0.
        TU = ((Addr >> 16) And &HFF)
        TL = (Addr And &HFFFF)
        NumberOfRows = ((NumRows << 8) And &HFF00)
        Dim TimeOut As Integer = &H1388 * NumRows
        Enter_Enhanced_ICSP_Mode()
        Select Case Device.Family
            Case &H30F  'dsPIC30F
                ' On FT the first two words only stage (TimeOut 0); the third sends all 144 bytes
                ' and then waits TimeOut - 1000 us. Families other than &H30F and &H24F send
                ' nothing and return the empty Comment.
                EX_COMMAND(ERASED, 3, 1, 0)
                EX_COMMAND(NumberOfRows + TU, 0, 2, 0)
                EX_COMMAND(TL, 0, 3, TimeOut)
                Comment = Get_QE_CODE(ERASED, NON_QUERY)
                If Comment <> "PASS" Then
                    Language.Info = "行消去に失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Return Comment
                End If

                Language.Info = NumRows.ToString & "行を消去しました。" : Language.UpdateInfo()
                Language.UpdateMsg("OK")
            Case &H24F
                EX_COMMAND(ERASED, 3, 1, 0)
                EX_COMMAND(NumberOfRows + TU, 0, 2, 0)
                EX_COMMAND(TL, 0, 3, TimeOut)
                Comment = Get_QE_CODE(ERASED, NON_QUERY)
                If Comment <> "PASS" Then
                    Language.Info = "行消去に失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Return Comment
                End If
                Language.Info = NumRows.ToString & "行を消去しました。" : Language.UpdateInfo()
                Language.UpdateMsg("OK")
        End Select
        Return Comment
    End Function
    '[拡張 Configw30F]
    Public Function Erase_Config_24H_EX() As Boolean

        ' Writes each config register's default value, DefL masked by MaskL, at &HF80000 + i * 2
        ' (i = 3 gives &HF80006), skipping names that are empty or one of the three placeholder
        ' names. Each EX_PROGC opens and closes its own session, and the first failure stops the
        ' loop with the later registers untouched.
        For i As Integer = 0 To 7
            If Device.ConfigName(i) <> "" And _
                Device.ConfigName(i) <> "RESERVED" And _
                Device.ConfigName(i) <> "未実装" And _
                Device.ConfigName(i) <> "保留" Then
                QE_RESPONSE = EX_PROGC(&HF80000 + (i * 2), Device.DefL(i) And Device.MaskL(i)) 'コンフィギュレーションワードを消去
                If QE_RESPONSE <> "PASS" Then
                    Language.Info = Device.ConfigName(i).ToString & "の消去に失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Return False
                End If
            End If
        Next
        Language.Info = "コンフィギュレーションワードの値を規定値に戻しました。" : Language.UpdateInfo()
        Language.UpdateMsg("OK")
        Return True
    End Function

    Public Function Erase_EEDATA_EX() As Boolean
        Dim result As String = ""
        ' Erases one unit at &H8005C0 through EX_ERASEP; any result other than "PASS", the
        ' over-limit text included, returns False.
        result = EX_ERASEP(1, &H8005C0, "EEPROM")
        If result <> "PASS" Then Return False
        Return True
    End Function
    '[拡張 ERASEP]
    Public Function EX_ERASEP(ByVal NumRows As Integer, ByVal Addr As Integer, ByVal SegName As String) As String
        ' Erases NumRows rows or pages from Addr in one session, with the same three-word layout
        ' as EX_ERASED but the ERASEP opcode. The wait is &H1388 (5000 us) per unit for &H30F and
        ' &H24F and &H4E20 (20000 us) per page for &H33F and &H241, so one page waits 19000 us
        ' after the FT write. Unlisted families send nothing, still exit, and return an empty
        ' string.
        Dim TU As Integer
        Dim TL As Integer
        Dim AH As Integer
        Dim AL As Integer
        Dim NumberOfRows As Integer
        Dim Comment As String = ""

        ' 255 is the most the high byte of the second word can hold; 256 would shift to &H10000
        ' and be masked to 0.
        If NumRows > 255 Then
            Comment = "行数またはページ数の指定が255を超えています。"
            Return Comment
        End If
        TU = ((Addr >> 16) And &HFF)
        TL = (Addr And &HFFFF)
        NumberOfRows = ((NumRows << 8) And &HFF00)
        Dim TimeOut As Integer = &H1388 * NumRows
        Enter_Enhanced_ICSP_Mode()
        Select Case Device.Family
            Case &H30F
                EX_COMMAND(ERASEP, 3, 1, 0)
                EX_COMMAND(NumberOfRows + TU, 0, 2, 0)
                EX_COMMAND(TL, 0, 3, TimeOut) '各行の消去終了待ち
                Comment = Get_QE_CODE(ERASEP, NON_QUERY)
                If Comment <> "PASS" Then
                    Language.Info = "行消去に失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Return Comment
                End If

                Language.Info = NumRows.ToString & "行を消去しました。" : Language.UpdateInfo()
                Language.UpdateMsg("OK")
            Case &H33F, &H241
                EX_COMMAND(ERASEP, 3, 1, 0)
                EX_COMMAND(NumberOfRows + TU, 0, 2, 0)
                EX_COMMAND(TL, 0, 3, NumRows * &H4E20) '各行の消去終了待ち
                Comment = Get_QE_CODE(ERASEP, NON_QUERY)
                If Comment <> "PASS" Then
                    Language.Info = "ページ消去に失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Return Comment
                End If

                ' These two lines report the raw second and third words in decimal; one page at
                ' &H8005C0 prints 384 (&H0180) and 1472 (&H05C0).
                Language.Info = (NumberOfRows + TU).ToString() : Language.UpdateInfo()
                Language.Info = (TL).ToString() : Language.UpdateInfo()
                Language.Info = SegName & "の" & NumRows.ToString & "ページ分を消去しました。" : Language.UpdateInfo()
                Language.UpdateMsg("OK")

            Case &H24F
                EX_COMMAND(ERASEP, 3, 1, 0)
                EX_COMMAND(NumberOfRows + TU, 0, 2, 0)
                EX_COMMAND(TL, 0, 3, TimeOut) '各行の消去終了待ち
                Comment = Get_QE_CODE(ERASEP, NON_QUERY)
                If Comment <> "PASS" Then
                    Language.Info = "行消去に失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Return Comment
                End If

                Language.Info = NumRows.ToString & "行を消去しました。" : Language.UpdateInfo()
                Language.UpdateMsg("OK")
        End Select
        ' The success paths close the session here; the failure paths were already closed inside
        ' Get_QE_CODE.
        Exit_Enhanced_ICSP_Mode()
        Return Comment
    End Function
    '*********************************************************************************************************
    'Bulk erase
    '*********************************************************************************************************
    Private Function EX_ERASEB(ByVal MS As Integer) As String
        ' Bulk erase in its own session. MS is used only by the &H30F branch, which sends it as a
        ' second word cut to four bits; the other families send one header word with length 1.
        ' Each branch waits 330000 us, which is 329000 us after the FT write. If entry fails,
        ' nothing is sent and an empty string is returned.
        Dim Comment As String

        If Enter_Enhanced_ICSP_Mode() = False Then
            Language.Info = "デバイスの消去に失敗しました。" : Language.UpdateInfo()
            Language.UpdateMsg("N")
            Return ""
        End If
        Select Case Device.Family
            Case &H30F
                EX_COMMAND(ERASEB, 2, 1, 0)
                EX_COMMAND((MS And &HF), 0, 2, 330000)
            Case &H33F, &H241
                EX_COMMAND(ERASEB, 1, 0, 330000)
            Case &H24F
                EX_COMMAND(ERASEB, 1, 0, 330000)
        End Select
        ' A family outside these cases sends no command, but the status word is still read and
        ' checked.
        Comment = Get_QE_CODE(ERASEB, NON_QUERY)
        If Comment <> "PASS" Then
            Language.Info = "デバイスの消去に失敗しました" & Comment : Language.UpdateInfo()
            Language.UpdateMsg("N")
            Return Comment
        End If
        Exit_Enhanced_ICSP_Mode()
        Return Comment
    End Function
    Public Function Bulk_Erase_EX() As Boolean
        Dim Result As String = ""
        ' A family other than &H30F, &H33F, &H241 and &H24F matches no case, and the function
        ' returns its default False.
        Select Case Device.Family
            Case &H30F  ' PIC30F
                Language.Info = "デバイスを消去中(PE)……" : Language.UpdateInfo()
                Language.UpdateMsg("I")
                ' Each selected flag runs its own bulk erase, in this order, and the first one
                ' that fails ends the erase.
                If CommandPIC.EGS Then Result = EX_ERASEB(CODE_IN_GS) : If Result <> "PASS" Then Return False
                If CommandPIC.EEGS Then Result = EX_ERASEB(EEPROM_IN_GS) : If Result <> "PASS" Then Return False
                If CommandPIC.EFGS Then Result = EX_ERASEB(CODE_AND_EEPROM_IN_GS) : If Result <> "PASS" Then Return False
                If CommandPIC.ECHIP24 Then Result = EX_ERASEB(FULL_CHIP_ERASE) : If Result <> "PASS" Then Return False
                If CommandPIC.EFBS Then Result = EX_ERASEB(CODE_AND_EEPROM_IN_BS_SS_GS) : If Result <> "PASS" Then Return False
                If CommandPIC.EFSS Then Result = EX_ERASEB(CODE_AND_EEPROM_IN_SS_BS) : If Result <> "PASS" Then Return False
                If CommandPIC.EEBS Then Result = EX_ERASEB(EEPROM_IN_BS) : If Result <> "PASS" Then Return False
                If CommandPIC.EESS Then Result = EX_ERASEB(EEPROM_IN_SS) : If Result <> "PASS" Then Return False
                ' If no CommandPIC flag is set Result is still empty, so the &H30F path returns
                ' False without erasing anything.
                If Result <> "PASS" Then Return False
                Language.Info = "デバイスを消去しました。" : Language.UpdateInfo()
                Language.UpdateMsg("OK")
                Return True
            Case &H33F, &H241
                Language.Info = "コードメモリを消去中(PE)……" : Language.UpdateInfo()
                Language.UpdateMsg("I")
                ' 255 passes through EX_ERASEB unused for this family; the 5 ms wait runs before
                ' the result is checked, even after a failure.
                Result = EX_ERASEB(255)
                Timing.us(5000) '5msec
                If Result <> "PASS" Then Return False
                Language.Info = "コードメモリを消去しました。コードプロテクトも解除されました。" : Language.UpdateInfo()
                Language.UpdateMsg("OK")
                Return True

            Case &H24F
                Language.Info = "デバイスを消去中(PE)……" : Language.UpdateInfo()
                Language.UpdateMsg("I")
                Result = EX_ERASEB(255)
                Timing.us(5000) '5msec
                If Result <> "PASS" Then Return False
                Language.Info = "デバイスを消去しました。" : Language.UpdateInfo()
                Language.UpdateMsg("OK")
                Return True
        End Select
    End Function
    Public Function Erase_UnitID_EX() As Boolean
        Dim result As String = ""
        ' Same call as Erase_EEDATA_EX, one unit at &H8005C0, with only the label in the success
        ' message differing.
        result = EX_ERASEP(1, &H8005C0, "UNIT ID")
        If result <> "PASS" Then Return False
        Return True
    End Function
    '*********************************************************************************************************
    'Read data (eeprom)
    '*********************************************************************************************************
    Private Function EX_READC(ByVal Addr As Integer, ByVal NumberOfRegisters As Integer) As String
        ' Reads NumberOfRegisters words starting at Addr into RESPONSE_DATA in one session. The
        ' READC header with length 3 is followed by the count in the high byte with TU in the low
        ' byte, then TL; for 12 registers at &HF80000 those are &H0CF8 and &H0000. After a passing
        ' status the data words are read one at a time.
        Dim TU As Integer
        Dim TL As Integer
        Dim NumberOfRegs As Integer
        Dim i As Integer
        Dim Data As String = ""

        ' A count over 256 returns a message instead of "PASS", which every caller treats as
        ' failure.
        If NumberOfRegisters > 256 Then Return "(レジスタ数が256を超えました)。"
        TU = ((Addr >> 16) And &HFF)
        TL = (Addr And &HFFFF)
        NumberOfRegs = ((NumberOfRegisters << 8) And &HFF00)

        Dim d As Integer
        d = (NumberOfRegs + TU) And &HFFFF
        Enter_Enhanced_ICSP_Mode()
        EX_COMMAND(READC, 3, 1, 0)
        EX_COMMAND(d, 0, 2, 0)
        EX_COMMAND(TL, 0, 3, &H3E8)
        QE_RESPONSE = Get_QE_CODE(READC, NON_QUERY)
        ' A failed status returns at once; Get_QE_CODE has already closed the session.
        If QE_RESPONSE <> "PASS" Then Return QE_RESPONSE
        For i = 0 To NumberOfRegisters - 1
            ' Each EX_Response call is a separate 32-byte FT exchange, so 12 registers take 12
            ' round trips.
            RESPONSE_DATA(i) = EX_Response()
        Next
        Exit_Enhanced_ICSP_Mode()
        Return QE_RESPONSE
    End Function

    ''' <summary>
    ''' Reads 12 words at &amp;HF80000. Words 0-7 are config values, also split into high and low
    ''' bytes in Device.BufH and BufL; words 8-11 are the four user IDs. A read that does not pass
    ''' returns False with a message.
    ''' </summary>
    Public Function Read_Config_24H_EX() As Boolean

        Dim addr As Integer = &HF80000
        Dim NumberOfRegisters As Integer = 12
        Dim Data As String = ""

        Data = EX_READC(addr, NumberOfRegisters)
        If Data <> "PASS" Then
            Language.Info = "コンフィギュレーションワードの読み取りに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
            Language.UpdateMsg("N") : Return False
        End If
        Dim i As Integer
        For i = 0 To 11
            If i < 8 Then
                Device.bufConfig(i) = RESPONSE_DATA(i)
                Device.BufH(i) = Device.bufConfig(i) >> 8 And &HFF
                Device.BufL(i) = Device.bufConfig(i) And &HFF
            Else
                Select Case i
                    Case 8
                        Device.UserID1 = (RESPONSE_DATA(i) And &HFFFF)
                    Case 9
                        Device.UserID2 = (RESPONSE_DATA(i) And &HFFFF)
                    Case 10
                        Device.UserID3 = (RESPONSE_DATA(i) And &HFFFF)
                    Case 11
                        Device.UserID4 = (RESPONSE_DATA(i) And &HFFFF)
                End Select
            End If
        Next
        Return True
    End Function
    Public Function Read_Device_ID_EX() As Boolean
        Dim activity As String = ""
        Dim result As String = ""

        result = EX_READC(&HFF0000, 2)

        If result <> "PASS" Then
            Language.Info = "デバイスIDの読み取りに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
            Language.UpdateMsg("N") : Return False
        End If

        ' The ID puts the low 12 bits of word 0 above word 1 and then applies Device.DeviceIDmask,
        ' so words &H0F12 and &H3003 give &HF123003 before the mask. Word 1 alone also becomes the
        ' four-digit revision text.
        Device.DeviceIDTemp = ((((RESPONSE_DATA(0) And &HFFF) << 16) + RESPONSE_DATA(1)) And Device.DeviceIDmask)
        Device.DevIDrev = Dec2Hex(RESPONSE_DATA(1), 4)
        ' The ID comparison runs only when CommandPIC.CheckDeviceID24 is set; otherwise a
        ' successful read counts as success.
        If CommandPIC.CheckDeviceID24 Then
            If Device.デバイスＩＤ確認() = False Then Return False
        End If
        Return True
    End Function
    '*********************************************************************************************************
    'Read data(Program Mem)
    '*********************************************************************************************************
    Private Function EX_READP(ByVal addr As Integer, ByVal NumberOfInstructions As Integer) As String
        ' Reads NumberOfInstructions instructions from addr with READP in one session: a header
        ' with length 4, then the count, TU, and TL carrying the wait. The wait is 1000 us per 32
        ' instructions on &H30F and per 64 elsewhere, never below 1000, so &H8000 instructions on
        ' another family wait 512000 us.
        Dim TU As Integer
        Dim TL As Integer
        Dim i As Integer
        Dim Data As String = ""
        Dim NumberOfBytes As Integer
        Dim TimeOut As Integer
        Dim Temp As Integer

        TU = ((addr >> 16) And &HFF)
        TL = (addr And &HFFFF)

        If NumberOfInstructions > &H8000 Then Return "(インストラクション数が32768を超えました)。"
        If Device.Family = &H30F Then
            TimeOut = (NumberOfInstructions \ &H20) * &H3E8
        Else
            TimeOut = (NumberOfInstructions \ &H40) * &H3E8
        End If
        If TimeOut < &H3E8 Then TimeOut = &H3E8
        ' Two 24-bit instructions pack into three 16-bit words, so 4 instructions make 6 words and
        ' 5 make 4 * 3 / 2 + 2 = 8. EX_READP replaces this count with QE_LENGTH - 1 below.
        If NumberOfInstructions Mod 2 = 0 Then
            NumberOfBytes = NumberOfInstructions * 3 / 2
        Else
            NumberOfBytes = ((NumberOfInstructions - 1) * 3 / 2) + 2
        End If

        ' The count operand is sent as 16 bits, and the &H8000 check above keeps it within that
        ' range.
        Temp = NumberOfInstructions And &HFFFF

        ' Unlike most helpers, this one tests the entry result and returns a message that names
        ' the failed step.
        If Enter_Enhanced_ICSP_Mode() = False Then Return ("Enter_Enhanced_ICSP_Mode")
        EX_COMMAND(READP, 4, 1, 0)
        EX_COMMAND(Temp, 0, 2, 0)
        EX_COMMAND(TU, 0, 3, 0)
        EX_COMMAND(TL, 0, 4, TimeOut)

        Data = Get_QE_CODE(READP, NON_QUERY)
        If Data <> "PASS" Then Return Data
        ' The number of words clocked in comes from the second status word minus one, so a
        ' QE_LENGTH of 5 fills RESPONSE_DATA(0) to (3).
        NumberOfBytes = QE_LENGTH - 1
        For i = 0 To NumberOfBytes - 1
            RESPONSE_DATA(i) = EX_Response()
        Next
        Exit_Enhanced_ICSP_Mode()
        Return Data
    End Function
    ''' <summary>
    ''' Bulk form of EX_READP for whole code memory. After the same four command words and status
    ''' check, it pulls data in blocks of &amp;H300 words through ResponseBB and unpacks each block
    ''' straight into FileOpenSave.CodeInDevice.
    ''' </summary>
    Private Function EX_READP_BB(ByVal addr As Integer, ByVal NumberOfInstructions As Integer) As String
        Dim TU As Integer
        Dim TL As Integer
        Dim i As Integer, i2 As Integer, i3 As Integer
        Dim Data As String = ""
        Dim NumberOfBytes As Integer
        Dim TimeOut As Integer
        Dim Temp As Integer


        TU = ((addr >> 16) And &HFF)
        TL = (addr And &HFFFF)

        If NumberOfInstructions > &H8000 Then Return "(インストラクション数が32768を超えました)。"

        If Device.Family = &H30F Then
            TimeOut = (NumberOfInstructions \ 32) * &H3E8  '0x20
        Else
            TimeOut = (NumberOfInstructions \ 64) * &H3E8  '0x40
        End If
        If TimeOut < &H3E8 Then TimeOut = &H3E8

        If NumberOfInstructions Mod 2 = 0 Then
            NumberOfBytes = NumberOfInstructions * 3 / 2
        Else
            NumberOfBytes = ((NumberOfInstructions - 1) * 3 / 2) + 2
        End If

        Temp = NumberOfInstructions And &HFFFF

        Enter_Enhanced_ICSP_Mode()
        EX_COMMAND(READP, 4, 1, 0)
        EX_COMMAND(Temp, 0, 2, 0)
        EX_COMMAND(TU, 0, 3, 0)
        EX_COMMAND(TL, 0, 4, TimeOut)

        Data = Get_QE_CODE(READP, NON_QUERY)
        If Data <> "PASS" Then Return Data
        ' MemP is the byte index in CodeInDevice, two bytes per program address, so addr &H10000
        ' starts at byte &H20000.
        Dim MemP As Integer = addr * 2
        ' The progress bar is scaled in response words, the same unit as the loop variable i.
        Main.ProgBarSet(0, 3 * NumberOfInstructions / 2 - 1, 0, 2)
        ' The loop runs over the response-word count, 3 * NumberOfInstructions / 2; &H8000
        ' instructions give &HC000 words, exactly 64 blocks.
        For i = 0 To 3 * NumberOfInstructions / 2 - 1 Step &H300
            ' i steps by &H300 words, one block, so the progress text updates on every block.
            Language.Info = "コードメモリを読み取り中(PE)…… " & ((addr / 2) + ((i * 2) \ 3)).ToString & _
            " / " & ((addr / 2) + NumberOfInstructions).ToString & _
            " / " & ((Device.CodeMem + 2) / 2).ToString & _
            " インストラクションワード"
            Language.UpdateMsg("I")
            Main.ProgBarStart(i)
            ' DoEvents lets the progress bar and text repaint between blocks, and it lets other UI
            ' events run while the session is open.
            Application.DoEvents()
            ' Each pass asks ResponseBB for &H300 words, which it places in RESPONSE_DATA from
            ' index 0 before they are unpacked here.
            ResponseBB(&H300)
            i2 = 0
            i3 = 0
            Do
                ' Each group of three words rebuilds two instructions as eight bytes: word 0 fills
                ' bytes 0-1, word 1 fills byte 2 with its low byte and byte 6 with its high byte,
                ' and word 2 fills bytes 4-5. Bytes 3 and 7 are not written.
                FileOpenSave.CodeInDevice(i2 + 0 + MemP) = RESPONSE_DATA(i3 + 0) And &HFF
                FileOpenSave.CodeInDevice(i2 + 1 + MemP) = (RESPONSE_DATA(i3 + 0) >> 8) And &HFF
                FileOpenSave.CodeInDevice(i2 + 2 + MemP) = RESPONSE_DATA(i3 + 1) And &HFF
                FileOpenSave.CodeInDevice(i2 + 6 + MemP) = (RESPONSE_DATA(i3 + 1) >> 8) And &HFF
                FileOpenSave.CodeInDevice(i2 + 4 + MemP) = RESPONSE_DATA(i3 + 2) And &HFF
                FileOpenSave.CodeInDevice(i2 + 5 + MemP) = (RESPONSE_DATA(i3 + 2) >> 8) And &HFF
                i2 = i2 + 8
                i3 = i3 + 3
            Loop Until i3 >= &H300
            ' 256 groups of 8 bytes make &H800 bytes per block, so MemP moves to where the next
            ' block's first instruction belongs.
            MemP = MemP + &H800
        Next
        Main.ProgBarStop()

        Exit_Enhanced_ICSP_Mode()
        Return Data
    End Function
    Public Function Read_Code_EX() As Boolean
        Dim InstructionAmount As Integer
        ' Reads are split so that no call passes EX_READP_BB's &H8000-instruction limit. Below
        ' &HFFFF there is one read of (CodeMem + 2) / 2 instructions. Up to &H1FFFF a full &H8000
        ' read at 0 is followed by the rest at &H10000, so CodeMem &H157FE gives &HAC00
        ' instructions and a second read of &H2C00. Up to &H2FFFF two full reads come before the
        ' rest at &H20000.
        If Device.CodeMem < &HFFFF Then
            InstructionAmount = CInt((Device.CodeMem + 2) / 2)
            QE_RESPONSE = EX_READP_BB(0, InstructionAmount)
            If QE_RESPONSE <> "PASS" Then
                Language.Info = "コードメモリの読み取りに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
        End If
        If Device.CodeMem >= &H10000 And Device.CodeMem < &H1FFFF Then
            InstructionAmount = CInt((Device.CodeMem + 2) / 2)
            QE_RESPONSE = EX_READP_BB(0, &H8000)
            If QE_RESPONSE <> "PASS" Then
                Language.Info = "コードメモリの読み取りに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
            QE_RESPONSE = EX_READP_BB(&H10000, InstructionAmount - &H8000)
            If QE_RESPONSE <> "PASS" Then
                Language.Info = "コードメモリの読み取りに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
        End If
        If Device.CodeMem >= &H20000 And Device.CodeMem < &H2FFFF Then
            InstructionAmount = CInt((Device.CodeMem + 2) / 2)
            QE_RESPONSE = EX_READP_BB(0, &H8000)
            If QE_RESPONSE <> "PASS" Then
                Language.Info = "コードメモリの読み取りに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
            QE_RESPONSE = EX_READP_BB(&H10000, &H8000)
            If QE_RESPONSE <> "PASS" Then
                Language.Info = "コードメモリの読み取りに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
            QE_RESPONSE = EX_READP_BB(&H20000, InstructionAmount - &H10000)
            If QE_RESPONSE <> "PASS" Then
                Language.Info = "コードメモリの読み取りに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
        End If

        ' For the family constant PIC24FJ, the config word locations in the read image are
        ' overwritten with fixed bytes, the same values Write_Code_EX and Write_Page_EX place in
        ' FileOpenSave.Code before writing. Config3Mem > 0 selects the three-word layout;
        ' otherwise only Config2 and Config1 are set.
        If Device.Family = PIC24FJ Then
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

        Return True
    End Function
    '[拡張 Configw30F]
    Public Function Read_Config_24F_EX() As Boolean
        Dim addr As Integer
        Dim NumberOfInstructions As Integer
        ' Reads the config words as ordinary program memory: three instructions from Config3Mem
        ' when it exists, else two from Config2Mem. With three words per two instructions, the low
        ' 16 bits of instructions 0, 1 and 2 sit in RESPONSE_DATA 0, 2 and 3. So Config3, Config2
        ' and Config1 must lie at consecutive instruction addresses in that order.
        If Device.Config3Mem > 0 Then
            addr = Device.Config3Mem : NumberOfInstructions = 3
        Else
            addr = Device.Config2Mem : NumberOfInstructions = 2
        End If

        QE_RESPONSE = EX_READP(addr, NumberOfInstructions)
        If QE_RESPONSE <> "PASS" Then
            Language.Info = "コンフィギュレーションワードの読み取りに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
            Language.UpdateMsg("N") : Return False
        End If
        If Device.Config3Mem > 0 Then
            Device.bufConfig3 = RESPONSE_DATA(0)
            Device.bufConfig2 = RESPONSE_DATA(2)
            Device.bufConfig1 = RESPONSE_DATA(3)
        Else
            Device.bufConfig2 = RESPONSE_DATA(0)
            Device.bufConfig1 = RESPONSE_DATA(2)
        End If
        Return True
    End Function
    '*********************************************************************************************************
    'Write data(EEPROM)
    '*********************************************************************************************************
    Private Sub EX_READD()
    End Sub
    Private Sub EX_PROGD()
    End Sub
    '*********************************************************************************************************
    'Write data(config)
    '*********************************************************************************************************
    Private Function EX_PROGC(ByVal addr As Integer, ByVal Data As Integer) As String
        ' Writes one 16-bit config value in its own session: a PROGC header with length 4, then
        ' TU, TL and the value cut to 16 bits. The last word carries a 5000 us wait, so FT writes
        ' 192 bytes and then waits 4000 us.
        Dim TU As Integer
        Dim TL As Integer
        Dim Comment As String = ""

        TU = ((addr >> 16) And &HFF)
        TL = (addr And &HFFFF)

        Data = (Data And &HFFFF)
        Enter_Enhanced_ICSP_Mode()
        EX_COMMAND(PROGC, 4, 1, 0)
        EX_COMMAND(TU, 0, 2, 0)
        EX_COMMAND(TL, 0, 3, 0)
        EX_COMMAND(Data, 0, 4, &H1388)

        Comment = Get_QE_CODE(PROGC, NON_QUERY)
        If Comment <> "PASS" Then Return Comment
        Exit_Enhanced_ICSP_Mode()
        Return Comment
    End Function
    Private Function EX_PROGW(ByVal addr As Integer, ByVal Data As Integer) As String
        ' Writes one 24-bit program word with PROGW. The second word packs data bits 16-23 into
        ' its high byte and TU into its low byte, so addr &H00ABFC with Data &H12F7FF sends
        ' &H1200, &HABFC and &HF7FF after the header.
        Dim TU As Integer
        Dim TL As Integer
        Dim cTu As Integer
        Dim dataL As Integer
        Dim Comment As String = ""

        '  PROGW  dddd dddd dddd dddd 0000 0000 0000 1101  (7bytes)
        'Writes one program memory word to specified Program Memory address.
        'The next 4 bytes following the Command opcode is data to be written.
        'There is also a 0.7 ms delay before the final two SCLK clocks to complete the
        'programming cycle. The PC holds the target programming memory address. After the
        'program operation is complete, the PC is automatically incremented by 2.
        TU = ((addr >> 16) And &HFF)
        TL = (addr And &HFFFF)

        cTu = Data >> 8 And &HFF00
        dataL = Data And &HFFFF

        Enter_Enhanced_ICSP_Mode()
        EX_COMMAND(PROGW, 4, 1, 0)
        EX_COMMAND(cTu + TU, 0, 2, 0)            'dddd dddd (U/H)
        EX_COMMAND(TL, 0, 3, 0)                  'dddd dddd (L) series
        EX_COMMAND(dataL, 0, 4, &H1388)          'dddd dddd dddd dddd

        Comment = Get_QE_CODE(PROGW, NON_QUERY)
        If Comment <> "PASS" Then Return Comment
        Exit_Enhanced_ICSP_Mode()
        Return Comment
    End Function
    Public Function Write_Config_24H_EX() As Boolean
        ' Writes Device.Config(i) for each named register, in the same order and with the same
        ' skip rules as Erase_Config_24H_EX; the first failure stops the loop.
        For i As Integer = 0 To 7
            If Device.ConfigName(i) <> "" And _
                Device.ConfigName(i) <> "RESERVED" And _
                Device.ConfigName(i) <> "未実装" And _
                Device.ConfigName(i) <> "保留" Then
                QE_RESPONSE = EX_PROGC(&HF80000 + (i * 2), Device.Config(i))
                If QE_RESPONSE <> "PASS" Then
                    Language.Info = Device.ConfigName(i).ToString & "の書き込みに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                    Language.UpdateMsg("N") : Return False
                End If
            End If
        Next
        Return True
    End Function
    Public Function Write_Config_24F_EX() As Boolean
        ' Writes Config3 (only when Config3Mem is set), then Config2, then Config1, each in its
        ' own PROGW session; a failure stops before the later words.
        If Device.Config3Mem > 0 Then
            QE_RESPONSE = EX_PROGW(Device.Config3Mem, Device.Config3)
            If QE_RESPONSE <> "PASS" Then
                Language.Info = "CW3の書き込みに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
        End If
        QE_RESPONSE = EX_PROGW(Device.Config2Mem, Device.Config2)
        If QE_RESPONSE <> "PASS" Then
            Language.Info = "CW2の書き込みに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
            Language.UpdateMsg("N") : Return False
        End If
        QE_RESPONSE = EX_PROGW(Device.Config1Mem, Device.Config1)
        If QE_RESPONSE <> "PASS" Then
            Language.Info = "CW1の書き込みに失敗しました" & QE_RESPONSE : Language.UpdateInfo()
            Language.UpdateMsg("N") : Return False
        End If
        Return True
    End Function
    '*********************************************************************************************************
    'Write data(Program Mem)
    '*********************************************************************************************************
    '拡張Command(PROGP)
    Private Function EX_PROGP(ByVal addr As Integer) As String
        ' Writes one row of COMMAND_DATA at addr inside a session the caller has already opened.
        ' The header length NC counts every word, the NB payload words plus three header words:
        ' &H33 = &H30 + 3 for &H30F and &H63 = &H60 + 3 otherwise. On FT all words are staged,
        ' sent in one EX_NTime write, and followed by 5 ms before the status is read.
        Dim TU As Integer
        Dim TL As Integer
        Dim i As Integer
        Dim C As Integer
        Dim NC, NB As Integer

        TU = ((addr >> 16) And &HFF)
        TL = (addr And &HFFFF)

        'NB:必要な命令数(word単位)
        'NC:必要な送信数(byte単位)
        Select Case Device.Family
            ' A family outside these cases leaves NC and NB at 0, so only the header and address
            ' are staged and EX_NTime sends three words.
            Case &H30F
                NC = &H33 : NB = &H30
            Case &H33F, &H241, &H24F
                NC = &H63 : NB = &H60
        End Select

        ' Words are numbered 1, 2 and 3 for the header, TU and TL, and i + 4 for payload word i,
        ' so payload word 0 starts at byte 144.
        EX_COMMAND_N(PROGP, NC, 1)
        EX_COMMAND_N(TU, 0, 2)
        EX_COMMAND_N(TL, 0, 3)
        For i = 0 To NB - 1
            EX_COMMAND_N(COMMAND_DATA(i), 0, i + 4)
        Next
        'Command_Time(W)
        EX_NTime(NB + 3)

        ' The 5 ms pause sits between the send, which EX_NTime has already followed with a buffer
        ' reset, and the status read.
        Timing.us(5000)

        Language.Info = "コードメモリに書き込み中(PE)…… " & (addr / 2) & _
            " / " & ((Device.CodeMem + 2) / 2) & " インストラクションワード"
        Language.UpdateMsg("I")
        Dim Result As String = Get_QE_CODE(PROGP, NON_QUERY)
        ' A failed row closes the session before returning; a passing row leaves it open for the
        ' next one.
        If Result <> "PASS" Then
            Exit_Enhanced_ICSP_Mode()
            Return Result
        End If
        Return Result
    End Function
    '[拡張 ProgP]
    Public Function Write_Code_EX() As Boolean
        ' Programs all of code memory row by row from FileOpenSave.Code. DL is the address step
        ' per row and NB / 2 the number of instruction pairs, so &H33F gives 32 pairs: 64
        ' instructions, 128 addresses and &H60 payload words.
        Dim GetAddress As Integer
        Dim i As Integer, i2 As Integer, i3 As Integer
        Dim DL As Integer
        Dim Bytes As Integer, NB As Integer
        Dim DataCheck As Boolean
        Dim CheckSum As Integer
        Dim progresscount As Integer

        Select Case Device.Family
            Case &H30F : DL = 64 : NB = &H20
            Case &H33F, &H241 : DL = 128 : NB = &H40
            Case &H24F : DL = 128 : NB = &H40
        End Select

        ' The config slots in the source image are forced to fixed byte values before packing,
        ' matching what Read_Code_EX writes into the read image.
        If Device.Family = PIC24FJ Then
            If Device.Config3Mem > 0 Then
                FileOpenSave.Code(Device.Config3Mem * 2 + 0) = &HFF
                FileOpenSave.Code(Device.Config3Mem * 2 + 1) = &HFF
                FileOpenSave.Code(Device.Config3Mem * 2 + 2) = &H0
                FileOpenSave.Code(Device.Config3Mem * 2 + 3) = &H0

                FileOpenSave.Code(Device.Config2Mem * 2 + 0) = &HFF
                FileOpenSave.Code(Device.Config2Mem * 2 + 1) = &HF7
                FileOpenSave.Code(Device.Config2Mem * 2 + 2) = &H0
                FileOpenSave.Code(Device.Config2Mem * 2 + 3) = &H0

                FileOpenSave.Code(Device.Config1Mem * 2 + 0) = &HFF
                FileOpenSave.Code(Device.Config1Mem * 2 + 1) = &H7F
                FileOpenSave.Code(Device.Config1Mem * 2 + 2) = &H0
                FileOpenSave.Code(Device.Config1Mem * 2 + 3) = &H0
            Else
                FileOpenSave.Code(Device.Config2Mem * 2 + 0) = &HFF
                FileOpenSave.Code(Device.Config2Mem * 2 + 1) = &HFF
                FileOpenSave.Code(Device.Config2Mem * 2 + 2) = &H0
                FileOpenSave.Code(Device.Config2Mem * 2 + 3) = &H0

                FileOpenSave.Code(Device.Config1Mem * 2 + 0) = &HFF
                FileOpenSave.Code(Device.Config1Mem * 2 + 1) = &H7F
                FileOpenSave.Code(Device.Config1Mem * 2 + 2) = &H0
                FileOpenSave.Code(Device.Config1Mem * 2 + 3) = &H0
            End If
        End If


        If CommandPIC.WSKIP24 Then
            Language.Info = "コードメモリに書き込み中(PE)、'NOPR'の行は書き飛ばします…… " : Language.UpdateInfo()
            Language.UpdateMsg("I")
        Else
            Language.Info = "コードメモリに書き込み中(PE)……" : Language.UpdateInfo()
            Language.UpdateMsg("I")
        End If
        ' Bytes is the read position in FileOpenSave.Code; it advances 8 per pair, so it equals 2
        ' * GetAddress at the start of each row.
        Bytes = &H0

        Enter_Enhanced_ICSP_Mode()
        ' The progress bar runs over addresses 0 to Device.CodeMem and advances once per row.
        Main.ProgBarSet(0, Device.CodeMem, 0, 2)
        For GetAddress = 0 To Device.CodeMem Step DL
            ' At addresses &H10000 and &H20000 the session is closed and reopened before that row
            ' is sent.
            If GetAddress = &H10000 Or GetAddress = &H20000 Then
                Exit_Enhanced_ICSP_Mode()
                Enter_Enhanced_ICSP_Mode()
            End If
            Main.ProgBarStart(GetAddress)
            DataCheck = False
            ' NB / 2 pairs per row, 16 for &H30F and 32 for the others; each pair fills three
            ' COMMAND_DATA entries starting at i * 3.
            For i = 0 To (NB / 2) - 1
                CheckSum = &H0
                ' Packing is the reverse of EX_READP_BB's unpacking: bytes 0-1 form word 0, bytes
                ' 2 and 6 word 1, and bytes 4-5 word 2; bytes 3 and 7 are not sent.
                COMMAND_DATA(((i * 3) + 0)) = FileOpenSave.Code(Bytes + 1) * 256 + FileOpenSave.Code(Bytes + 0)
                COMMAND_DATA(((i * 3) + 1)) = FileOpenSave.Code(Bytes + 6) * 256 + FileOpenSave.Code(Bytes + 2)
                COMMAND_DATA(((i * 3) + 2)) = FileOpenSave.Code(Bytes + 5) * 256 + FileOpenSave.Code(Bytes + 4)
                Bytes = Bytes + 8
                ' Three words of &HFFFF sum to &H2FFFD; any pair whose words sum to something else
                ' marks the row as holding data, and any other mix with the same sum also counts
                ' as empty.
                CheckSum = (COMMAND_DATA(((i * 3) + 0)) + COMMAND_DATA(((i * 3) + 1)) + COMMAND_DATA(((i * 3) + 2)))
                If CheckSum <> &H2FFFD Then DataCheck = True ' &FF,&FF,0,0,0,0,0,0
            Next
            ' Without WSKIP24 every row is written, whether or not it holds data.
            If CommandPIC.WSKIP24 = False Then DataCheck = True
            If DataCheck Then
                QE_RESPONSE = EX_PROGP(GetAddress)
                If QE_RESPONSE <> "PASS" Then
                    Main.ProgBarStop()
                    Language.Info = "コードメモリの書き込みに失敗しました。" & QE_RESPONSE : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    ' The reported range is one row wide, from GetAddress to GetAddress + DL.
                    Language.Info = "書き込みに失敗した番地: " & Dec2Hex(GetAddress, 6) & "h -- " & Dec2Hex(GetAddress + DL, 6) & "h." : Language.UpdateInfo()
                    Return False
                End If
            End If
        Next
        Main.ProgBarStop()
        Exit_Enhanced_ICSP_Mode()
        Language.Info = "コードメモリに書き込みました(照合OK)。" : Language.UpdateInfo()
        Language.UpdateMsg("OK")
        Return True
    End Function
    '[拡張 ProgP]
    Private Function EX_PROGPAGE(ByVal addr As Integer, ByVal MemName As String) As String
        ' Same transfer as EX_PROGP without the progress text. The result is held in the function
        ' name, so a passing row returns "PASS" and a failed one closes the session first.
        Dim TU As Integer
        Dim TL As Integer
        Dim i As Integer
        Dim C As Integer
        Dim NC, NB As Integer

        TU = ((addr >> 16) And &HFF)
        TL = (addr And &HFFFF)

        'NB:必要な命令数(word単位)
        'NC:必要な送信数(byte単位)
        Select Case Device.Family
            Case &H30F
                NC = &H33 : NB = &H30
            Case &H33F, &H241 : NC = &H63 : NB = &H60
            Case &H24F : NC = &H63 : NB = &H60
        End Select

        EX_COMMAND_N(PROGP, NC, 1)
        EX_COMMAND_N(TU, 0, 2)
        EX_COMMAND_N(TL, 0, 3)
        For i = 0 To NB - 1
            EX_COMMAND_N(COMMAND_DATA(i), 0, i + 4)
        Next
        'Command_Time(W)
        EX_NTime(NB + 3)

        Timing.us(5000)

        EX_PROGPAGE = Get_QE_CODE(PROGP, NON_QUERY)
        If EX_PROGPAGE <> "PASS" Then
            Exit_Enhanced_ICSP_Mode()
            Return EX_PROGPAGE
        End If
    End Function
    ''' <summary>
    ''' Writes rows from StartAddr to EndAddr with the same packing, skip check and session rules as
    ''' Write_Code_EX; progress is shown relative to StartAddr.
    ''' </summary>
    Public Function Write_Page_EX(ByVal StartAddr As Integer, ByVal EndAddr As Integer, ByVal MemName As String) As Boolean
        Dim GetAddress As Integer
        Dim i As Integer, i2 As Integer, i3 As Integer
        Dim DL As Integer
        Dim Bytes As Integer, NB As Integer
        Dim DataCheck As Boolean
        Dim CheckSum As Integer
        Dim progresscount As Integer
        Dim RetryCount As Integer

        Select Case Device.Family
            Case &H30F : DL = 64 : NB = &H20
            Case &H33F, &H241 : DL = 128 : NB = &H40
            Case &H24F : DL = 128 : NB = &H40
        End Select

        If Device.Family = PIC24FJ Then
            If Device.Config3Mem > 0 Then
                FileOpenSave.Code(Device.Config3Mem * 2 + 0) = &HFF
                FileOpenSave.Code(Device.Config3Mem * 2 + 1) = &HFF
                FileOpenSave.Code(Device.Config3Mem * 2 + 2) = &H0
                FileOpenSave.Code(Device.Config3Mem * 2 + 3) = &H0

                FileOpenSave.Code(Device.Config2Mem * 2 + 0) = &HFF
                FileOpenSave.Code(Device.Config2Mem * 2 + 1) = &HF7
                FileOpenSave.Code(Device.Config2Mem * 2 + 2) = &H0
                FileOpenSave.Code(Device.Config2Mem * 2 + 3) = &H0

                FileOpenSave.Code(Device.Config1Mem * 2 + 0) = &HFF
                FileOpenSave.Code(Device.Config1Mem * 2 + 1) = &H7F
                FileOpenSave.Code(Device.Config1Mem * 2 + 2) = &H0
                FileOpenSave.Code(Device.Config1Mem * 2 + 3) = &H0
            Else
                FileOpenSave.Code(Device.Config2Mem * 2 + 0) = &HFF
                FileOpenSave.Code(Device.Config2Mem * 2 + 1) = &HFF
                FileOpenSave.Code(Device.Config2Mem * 2 + 2) = &H0
                FileOpenSave.Code(Device.Config2Mem * 2 + 3) = &H0

                FileOpenSave.Code(Device.Config1Mem * 2 + 0) = &HFF
                FileOpenSave.Code(Device.Config1Mem * 2 + 1) = &H7F
                FileOpenSave.Code(Device.Config1Mem * 2 + 2) = &H0
                FileOpenSave.Code(Device.Config1Mem * 2 + 3) = &H0
            End If
        End If


        If CommandPIC.WSKIP24 Then
            Language.Info = MemName & "に書き込み中(PE)、'NOPR'の行は書き飛ばします…… "
            Language.UpdateInfo()
            Language.UpdateMsg("I")
        Else
            Language.Info = MemName & "に書き込み中(PE)……"
            Language.UpdateInfo()
            Language.UpdateMsg("I")
        End If
        Bytes = &H0

        Enter_Enhanced_ICSP_Mode()
        Main.ProgBarSet(0, EndAddr - StartAddr, 0, 2)
        ' GetAddress steps by DL from StartAddr and EndAddr is inclusive, so a row that starts
        ' exactly at EndAddr is still written.
        For GetAddress = StartAddr To EndAddr Step DL
            If GetAddress = &H10000 Or GetAddress = &H20000 Then
                Exit_Enhanced_ICSP_Mode()
                Enter_Enhanced_ICSP_Mode()
            End If

            ' The counter is in instruction words: (GetAddress - StartAddr) / 2 out of (EndAddr -
            ' StartAddr + 2) / 2.
            Language.Info = MemName & "に書き込み中(PE)…… " & _
                ((GetAddress - StartAddr) / 2) & " / " & ((EndAddr - StartAddr + 2) / 2) & " インストラクションワード"
            Language.UpdateMsg("I")
            Main.ProgBarStart(GetAddress - StartAddr)
            DataCheck = False
            For i = 0 To (NB / 2) - 1
                CheckSum = &H0
                COMMAND_DATA(((i * 3) + 0)) = FileOpenSave.Code(Bytes + 1) * 256 + FileOpenSave.Code(Bytes + 0)
                COMMAND_DATA(((i * 3) + 1)) = FileOpenSave.Code(Bytes + 6) * 256 + FileOpenSave.Code(Bytes + 2)
                COMMAND_DATA(((i * 3) + 2)) = FileOpenSave.Code(Bytes + 5) * 256 + FileOpenSave.Code(Bytes + 4)
                Bytes = Bytes + 8
                CheckSum = (COMMAND_DATA(((i * 3) + 0)) + COMMAND_DATA(((i * 3) + 1)) + COMMAND_DATA(((i * 3) + 2)))
                If CheckSum <> &H2FFFD Then DataCheck = True ' &FF,&FF,0,0,0,0,0,0
            Next
            If CommandPIC.WSKIP24 = False Then DataCheck = True
            If DataCheck Then
                QE_RESPONSE = EX_PROGPAGE(GetAddress, MemName)
                If QE_RESPONSE <> "PASS" Then
                    Main.ProgBarStop()
                    Language.Info = MemName & "の書き込みに失敗しました。" & QE_RESPONSE : Language.UpdateInfo()
                    Language.UpdateMsg("N")
                    Language.Info = "書き込みに失敗した番地: " & Dec2Hex(GetAddress, 6) & "h -- " & Dec2Hex(GetAddress + DL, 6) & "h." : Language.UpdateInfo()
                    Return False
                End If
            End If
        Next
        Main.ProgBarStop()
        Exit_Enhanced_ICSP_Mode()
        Language.Info = MemName & "に書き込みました(照合OK)。" : Language.UpdateInfo()
        Language.UpdateMsg("OK")
        Return True
    End Function
    '*********************************************************************************************************
    'QBLANK
    '*********************************************************************************************************
    Private Function EX_QBLANK(ByVal addr As Integer, ByVal PSize As Integer) As String
        'QBLANK  UUUU UUUU UUUU UUUU 0000 0000 NNNN NNNN NNNN NNNN 0000 0000 0000 1010 (same)

        Dim TU As Integer
        ' Asks whether PSize instructions from addr are blank. Five words go out: a header with
        ' length 5, the size's high byte, its low 16 bits, TU, then TL with a wait of
        ' Device.NumRows * 1000 us. For &H2C00 instructions at &H10000 the words after the header
        ' are 0, &H2C00, 1 and 0.
        Dim TL As Integer
        Dim NU As Integer
        Dim NL As Integer
        Dim Comment As String = ""

        TU = ((addr >> 16) And &HFF)
        TL = (addr And &HFFFF)

        ' A size over &HC000 returns an empty string, which every caller reads as not blank.
        If PSize > &HC000 Then Return ""
        NU = ((PSize >> 16) And &HFF)
        NL = (PSize And &HFFFF)

        Enter_Enhanced_ICSP_Mode()
        Select Case Device.Family
            Case &H30F 'dsPIC30F
            Case &H33F, &H241, &H24F
                EX_COMMAND(QBLANK, 5, 1, 0)
                EX_COMMAND(NU, 0, 2, 0)
                EX_COMMAND(NL, 0, 3, 0)
                EX_COMMAND(TU, 0, 4, 0)
                EX_COMMAND(TL, 0, 5, Device.NumRows * &H3E8)
        End Select

        ' Success is judged with Contains because a blank result comes back as a sentence
        ' containing "(PASS)", not the bare word. Get_QE_CODE has already run
        ' Exit_Enhanced_ICSP_Mode on every result other than the bare "PASS", blank or not.
        Comment = Get_QE_CODE(QBLANK, QBLANK_CODE)
        If Comment.Contains("PASS") Then
            Exit_Enhanced_ICSP_Mode()
            Return Comment
        End If
        Return Comment
    End Function
    ''' <summary>
    ''' Uses the same split as Read_Code_EX, one EX_QBLANK per 64K-address segment, and stops at the
    ''' first segment that is not blank.
    ''' </summary>
    Public Function BlankCheck_Code_Ex() As Boolean
        Dim InstructionAmount As Integer

        Language.Info = "コードメモリをブランクチェック中(PE)……" : Language.UpdateInfo()
        Language.UpdateMsg("I")
        If Device.CodeMem < &HFFFF Then
            InstructionAmount = CInt((Device.CodeMem + 2) / 2)
            QE_RESPONSE = EX_QBLANK(0, InstructionAmount)
            If QE_RESPONSE.Contains("PASS") Then
                Language.Info = "コードメモリのブランクチェックOK。 " & InstructionAmount.ToString & "インストラクションワード" : Language.UpdateInfo()
                Language.UpdateMsg("I")
            Else
                Language.Info = "コードメモリはブランクではありません。" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
        End If
        ' The second segment starts at address &H10000 and covers the instructions beyond the
        ' first &H8000.
        If Device.CodeMem >= &H10000 And Device.CodeMem < &H1FFFF Then
            InstructionAmount = CInt((Device.CodeMem + 2) / 2)
            QE_RESPONSE = EX_QBLANK(0, &H8000)
            If QE_RESPONSE.Contains("PASS") Then
                Language.Info = "コードメモリのブランクチェックOK。 " & (&H8000).ToString & " / " & InstructionAmount.ToString & " インストラクションワード" : Language.UpdateInfo()
                Language.UpdateMsg("I")
            Else
                Language.Info = "コードメモリはブランクではありません。" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
            QE_RESPONSE = EX_QBLANK(&H10000, InstructionAmount - &H8000)
            If QE_RESPONSE.Contains("PASS") Then
                Language.Info = "コードメモリのブランクチェックOK。 " & InstructionAmount.ToString & " / " & InstructionAmount.ToString & " インストラクションワード" : Language.UpdateInfo()
                Language.UpdateMsg("I")
            Else
                Language.Info = "コードメモリはブランクではありません。" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
        End If
        If Device.CodeMem >= &H20000 And Device.CodeMem < &H2FFFF Then
            InstructionAmount = CInt((Device.CodeMem + 2) / 2)
            QE_RESPONSE = EX_QBLANK(0, &H8000)
            If QE_RESPONSE.Contains("PASS") Then
                Language.Info = "コードメモリのブランクチェックOK。 " & (&H8000).ToString & " / " & InstructionAmount.ToString & " インストラクションワード" : Language.UpdateInfo()
                Language.UpdateMsg("I")
            Else
                Language.Info = "コードメモリはブランクではありません。" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
            QE_RESPONSE = EX_QBLANK(&H10000, &H8000)
            If QE_RESPONSE.Contains("PASS") Then
                Language.Info = "コードメモリのブランクチェックOK。 " & (&H10000).ToString & " / " & InstructionAmount.ToString & " インストラクションワード" : Language.UpdateInfo()
                Language.UpdateMsg("I")
            Else
                Language.Info = "コードメモリはブランクではありません。" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
            ' The third segment covers what is left after two &H8000-instruction segments,
            ' InstructionAmount - &H10000.
            QE_RESPONSE = EX_QBLANK(&H20000, InstructionAmount - &H10000)
            If QE_RESPONSE.Contains("PASS") Then
                Language.Info = "コードメモリのブランクチェックOK。 " & InstructionAmount.ToString & " / " & InstructionAmount.ToString & " インストラクションワード" : Language.UpdateInfo()
                Language.UpdateMsg("I")
            Else
                Language.Info = "コードメモリはブランクではありません。" & QE_RESPONSE : Language.UpdateInfo()
                Language.UpdateMsg("N") : Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Checks Device.DataMem / 2 units from address 0 and shows Get_QE_CODE's text unchanged,
    ''' marked OK or N by whether it contains "PASS".
    ''' </summary>
    Public Sub BlankCheck_EE_Ex()
        Language.Info = "データEEPROMをブランクチェック中(PE)……" : Language.UpdateInfo()
        Language.UpdateMsg("I")
        QE_RESPONSE = EX_QBLANK(0, CInt(Device.DataMem / 2))
        If QE_RESPONSE.Contains("PASS") Then
            Language.Info = QE_RESPONSE : Language.UpdateInfo()
            Language.UpdateMsg("OK")
        Else
            Language.Info = QE_RESPONSE : Language.UpdateInfo()
            Language.UpdateMsg("N")
        End If
    End Sub
    '*********************************************************************************************************
    'QE CODE query
    '*********************************************************************************************************
    Private Function Get_QE_CODE(ByVal OpCode As Integer, ByVal Memtype As Integer) As String
        ' Reads the status word after a command and turns it into a result string, where "PASS" is
        ' the only plain success. The word splits into status in bits 12-15 (&H1000 pass, &H2000
        ' fail, &H3000 NACK), an echoed opcode in bits 8-11, and the QE code in the low byte.
        ' Every non-"PASS" outcome calls Exit_Enhanced_ICSP_Mode before returning, and only a full
        ' pass reads a second word into QE_LENGTH.
        Dim MyCMD As Integer
        Dim R As Integer
        Dim QE_Value As Integer
        Dim QE_Code As Integer
        Dim LastCmd As Integer
        Dim Comment As String = ""

        ' Only the low four bits of OpCode are compared, so with PROGW = &HD the expected echo is
        ' &HD00.
        MyCMD = ((OpCode << 8) And &HF00)

        R = EX_Response() 'QE CODE
        QE_Value = R And &HF000
        QE_Code = R And &HFF
        Select Case QE_Value
            Case &H1000
                Comment = "PASS"
            Case &H2000
                Exit_Enhanced_ICSP_Mode()
                Comment = "(FAILED; コマンドの実行に失敗)。"
            Case &H3000
                Exit_Enhanced_ICSP_Mode()
                Comment = "(NACK; 不明なコマンド)。"
            ' An unknown status nibble, including the 0 returned when no response can be read,
            ' ends here with the raw word in hex.
            Case Else
                Exit_Enhanced_ICSP_Mode()
                Return "(コマンド応答不良--Opcode)。" & Dec2Hex(R, 4)
        End Select

        ' Example: READC = 1 passing with code 0 returns &H1100, whose status &H1000 and echo
        ' &H100 both match, and code 0 then maps to "PASS".
        LastCmd = R And &HF00
        If LastCmd <> MyCMD Then
            Exit_Enhanced_ICSP_Mode()
            Return "(コマンド応答不良--Last_Cmd)。" & Dec2Hex(R, 4)
        End If
        'main
        If Comment <> "PASS" Then
            ' Fail and NACK are mapped to a per-command message here; only the program commands
            ' look at the QE code, to tell a verify failure apart.
            Exit_Enhanced_ICSP_Mode()
            ' Cases are compared in order against the current opcode fields, so when two fields
            ' hold the same number, as READC and READD can, the first listed case supplies the
            ' text.
            Select Case OpCode
                Case SCHECK
                    Comment = "サニティチェックエラー：" & Dec2Hex(R, 4)
                Case READC
                    Comment = "READC コマンドエラー：" & Dec2Hex(R, 4)
                Case READD
                    Comment = "READD コマンドエラー：" & Dec2Hex(R, 4)
                Case READP
                    Comment = "READP コマンドエラー：" & Dec2Hex(R, 4)
                Case PROGC
                    Select Case QE_Code
                        Case VERIFY_FAILED
                            Comment = "照合に失敗しました(PROGC)。"
                        Case Else
                            Comment = "何らかのエラーが発生しました：" & Dec2Hex(R, 4)
                    End Select
                Case PROGD
                    Select Case QE_Code
                        Case VERIFY_FAILED
                            Comment = "照合に失敗しました(PROGD)。"
                        Case Else
                            Comment = "何らかのエラーが発生しました：" & Dec2Hex(R, 4)
                    End Select
                Case PROGP
                    Select Case QE_Code
                        Case VERIFY_FAILED
                            Comment = "照合に失敗しました(PROGP)。"
                        Case Else
                            Comment = "何らかのエラーが発生しました：" & Dec2Hex(R, 4)
                    End Select
                Case PROGW
                    Select Case QE_Code
                        Case VERIFY_FAILED
                            Comment = "照合に失敗しました(PROGW)。"
                        Case Else
                            Comment = "何らかのエラーが発生しました：" & Dec2Hex(R, 4)
                    End Select
                Case ERASEB
                    Comment = "(ERASEB FAILED)：" & Dec2Hex(R, 4)
                Case ERASED
                    Comment = "(ERASED FAILED)：" & Dec2Hex(R, 4)
                Case ERASEP
                    Comment = "(ERASEP FAILED)：" & Dec2Hex(R, 4)
                Case CRCP
                    Comment = "CRCP コマンドエラー：" & Dec2Hex(R, 4)
                Case QBLANK
                    Comment = "QBLANK コマンドエラー：" & Dec2Hex(R, 4)
                Case QVER
                    Comment = "QVER コマンドエラー：" & Dec2Hex(R, 4)
                Case Else
                    Comment = "未定義のコマンドあるいはQEコードです。" & Dec2Hex(R, 4)
            End Select
            Return Comment
        End If
        Select Case OpCode
            Case SCHECK
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case Else
                        Comment = "サニティチェックエラー：" & Dec2Hex(R, 4)
                End Select
            Case READC
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case Else
                        Comment = "READC コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            Case READD
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case Else
                        Comment = "READD コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            Case READP
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case Else
                        Comment = "READP コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            ' For the program commands, a QE code other than 0, 1 or 2 matches no case and leaves
            ' Comment as "PASS", so the command is accepted.
            Case PROGC
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case VERIFY_FAILED
                        Comment = "照合に失敗しました。"
                    Case OTHER_ERROR
                        Comment = "PROGC コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            Case PROGD
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case VERIFY_FAILED
                        Comment = "照合に失敗しました。"
                    Case OTHER_ERROR
                        Comment = "PROGD コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            Case PROGP
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case VERIFY_FAILED
                        Comment = "照合に失敗しました。"
                    Case OTHER_ERROR
                        Comment = "PROGP コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            Case PROGW
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case VERIFY_FAILED
                        Comment = "照合に失敗しました。"
                    Case OTHER_ERROR
                        Comment = "PROGW コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            Case ERASEB
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case Else
                        Comment = "ERASEB コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            Case ERASED
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case Else
                        Comment = "ERASED コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            Case ERASEP
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case Else
                        Comment = "ERASEP コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            Case CRCP
                Select Case QE_Code
                    Case NO_ERROR
                        Comment = "PASS"
                    Case Else
                        Comment = "ERASEP コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            ' QBLANK never yields the bare "PASS": blank and not blank both become sentences
            ' chosen by Memtype, and the blank ones contain "(PASS)", which is what EX_QBLANK
            ' tests for.
            Case QBLANK
                Select Case QE_Code
                    Case NOT_BLANK
                        If Memtype = QBLANK_CODE Then Comment = "(QE_CODE = 0x0F)"
                        If Memtype = QBLANK_EEPROM Then Comment = "データEEPROMはブランクではありません。"
                        If Memtype = QBLANK_BOTH Then Comment = "コードメモリとデータEEPROMはブランクではありません。"
                    Case BLANK
                        If Memtype = QBLANK_CODE Then Comment = "コードメモリはブランクです(PASS)。"
                        If Memtype = QBLANK_EEPROM Then Comment = "データEEPROMはブランクです(PASS)。"
                        If Memtype = QBLANK_BOTH Then Comment = "コードメモリとデータEEPROMはブランクです(PASS)。"
                    Case Else
                        Comment = "QBLANK コマンドエラー：" & Dec2Hex(R, 4)
                End Select
            Case QVER
                Comment = "PASS"
                ' The version is the two low nibbles of the word in hex, so R = &H1B23 gives
                ' "2.3".
                PE_VERSION = Dec2Hex((R >> 4) And &HF, 1) & "." & Dec2Hex(R And &HF, 1)
            Case Else
                Comment = "未定義のコマンドあるいはQEコードです。"
        End Select
        If Comment <> "PASS" Then
            Exit_Enhanced_ICSP_Mode()
            Return Comment
        End If
        ' The second word is read only after a clean pass and kept in QE_LENGTH; EX_READP takes it
        ' as its word count plus one.
        R = EX_Response() '追加クロックを受け取ると考えれば良い
        QE_LENGTH = R
        Return Comment
    End Function
    '*********************************************************************************************************
    'CRC機能(PIC24H用：CRCPコマンドの動作は未検証)
    '*********************************************************************************************************
    Private Function CalcCRCProgMem() As Integer
        ' Runs the table CRC from &HFFFF over Code, feeding six byte values per step of 2 up to
        ' Device.CodeMem, and returns the low 16 bits; GenCRCTable must have filled the table
        ' first.
        Dim CRC_Value As Integer = &HFFFF
        Dim i As Integer
        Dim i2 As UInt32

        For i = 0 To Device.CodeMem Step 2
            i2 = Code(i)
            CRC_Calculate(Code(i) And &HFF, CRC_Value)  'byte0
            CRC_Calculate(Code(i + 1) And &HFF, CRC_Value) 'byte1
            CRC_Calculate(Code(i + 2) And &HFF, CRC_Value) 'byte2

            i2 = Code(i + 1)
            CRC_Calculate((i2 >> 16) And &HFF, CRC_Value) 'byte5
            CRC_Calculate(i2 And &HFF, CRC_Value)         'byte4  
            CRC_Calculate((i2 >> 8) And &HFF, CRC_Value)  'byte3
        Next
        Return (CRC_Value And &HFFFF)
    End Function
    ''' <summary>
    ''' Folds one byte into a running CRC that the caller holds through ByRef; CalcCRCProgMem seeds
    ''' it with &amp;HFFFF.
    ''' </summary>
    Public Sub CRC_Calculate(ByVal ByteValue As Byte, ByRef CRC_Value As Integer)

        Dim TempCRC As Byte

        'CCITT
        CRC_Value = CRC_Value And &HFFFF
        ' CRC_Value is cut to 16 bits first so that its high byte fits the Byte index. The left
        ' shift is not masked, and the next call's mask drops the overflow. From &HFFFF with byte
        ' &H00 the index is &HFF.
        TempCRC = ((CRC_Value >> 8) Xor ByteValue)
        CRC_Value = (CRC_CCITT_TABLE(TempCRC) Xor (CRC_Value << 8))
    End Sub

    ''' <summary>
    ''' CRC over the Asc codes of a string's characters, seeded with &amp;HFFFF and masked to 16
    ''' bits after every step; an empty string returns &amp;HFFFF.
    ''' </summary>
    Public Function CRC16_Calculate(ByVal str As String) As Integer
        Dim i As Integer
        Dim CRC_Value As Integer = &HFFFF
        Dim TempCRC As Integer

        For i = 1 To str.Length
            TempCRC = ((CRC_Value >> 8) Xor Asc(Mid(str, i, 1)))
            CRC_Value = ((CRC_Value << 8) And &HFFFF) Xor CRC_CCITT_TABLE(TempCRC)
        Next
        Return CRC_Value
    End Function

    ''' <summary>
    ''' Fills the 256 entries of CRC_CCITT_TABLE, every one of which stays 0 until this runs. Entry
    ''' i - 1 starts from seed i * &amp;HFF and goes through eight shift steps with polynomial
    ''' &amp;H1021, where bit 15 of crc Xor c decides each step.
    ''' </summary>
    Public Sub GenCRCTable()  'CRCテーブル

        Dim i As Integer
        Dim j As Integer
        Dim crc As Integer
        Dim c As Integer

        For i = 1 To &H100
            c = i * &HFF
            crc = 0
            For j = 0 To 7
                If ((crc Xor c) And &H8000) = &H8000 Then
                    crc = ((crc * 2) Xor &H1021) And &HFFFF
                Else
                    crc = (crc * 2) And &HFFFF
                End If
                c = (c * 2)
            Next
            CRC_CCITT_TABLE(i - 1) = crc
        Next
    End Sub
    Public Function Import_PE() As Boolean
        ' Loads executive code from the first hex file that exists in a fixed, family-specific
        ' list of paths under the Program Files folder, through FileOpenSave.PE読み込み, then
        ' refreshes the executive-memory view. It returns False when no listed file exists or the
        ' load fails. A family not listed loads nothing but still refreshes and returns True.
        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

        Select Case Device.Family
            Case &H30F 'dsPIC30F
                If My.Computer.FileSystem.FileExists(path & "\Microchip\MPLAB IDE\ICD2\pe.hex") Then
                    If FileOpenSave.PE読み込み(path & "\Microchip\MPLAB IDE\ICD2\pe.hex") = False Then Return False
                Else
                    Return False
                End If
            Case &H33F, &H241, &H24F
                If My.Computer.FileSystem.FileExists(path & "\Microchip\MPLAB IDE\REAL ICE\RIPE_01b_000028.hex") Then
                    If FileOpenSave.PE読み込み(path & "\Microchip\MPLAB IDE\REAL ICE\RIPE_01b_000028.hex") = False Then Return False
                ElseIf My.Computer.FileSystem.FileExists(path & "\Microchip\MPLAB IDE\REAL ICE\RIPE_01b_000026.hex") Then
                    If FileOpenSave.PE読み込み(path & "\Microchip\MPLAB IDE\REAL ICE\RIPE_01b_000026.hex") = False Then Return False
                ElseIf My.Computer.FileSystem.FileExists(path & "\Microchip\MPLAB IDE\ICD3\RIPE_01a_000028.hex") Then
                    If FileOpenSave.PE読み込み(path & "\Microchip\MPLAB IDE\ICD3\RIPE_01a_000028.hex") = False Then Return False
                ElseIf My.Computer.FileSystem.FileExists(path & "\Microchip\MPLAB IDE\ICD3\RIPE_01a_000026.hex") Then
                    If FileOpenSave.PE読み込み(path & "\Microchip\MPLAB IDE\ICD3\RIPE_01a_000026.hex") = False Then Return False
                ElseIf My.Computer.FileSystem.FileExists(path & "\Microchip\MPLAB IDE\ICD2\pe33f.hex") Then
                    If FileOpenSave.PE読み込み(path & "\Microchip\MPLAB IDE\ICD2\pe33f.hex") = False Then Return False
                Else
                    Return False
                End If
            Case &H24D
                If My.Computer.FileSystem.FileExists(path & "\Microchip\MPLAB IDE\REAL ICE\RIPE_01a_000028.hex") Then
                    If FileOpenSave.PE読み込み(path & "\Microchip\MPLAB IDE\REAL ICE\RIPE_01a_000028.hex") = False Then Return False
                ElseIf My.Computer.FileSystem.FileExists(path & "\Microchip\MPLAB IDE\REAL ICE\RIPE_01a_000026.hex") Then
                    If FileOpenSave.PE読み込み(path & "\Microchip\MPLAB IDE\REAL ICE\RIPE_01a_000026.hex") = False Then Return False
                ElseIf My.Computer.FileSystem.FileExists(path & "\Microchip\MPLAB IDE\ICD3\RIPE_01b_000028.hex") Then
                    If FileOpenSave.PE読み込み(path & "\Microchip\MPLAB IDE\ICD3\RIPE_01a_000028.hex") = False Then Return False
                ElseIf My.Computer.FileSystem.FileExists(path & "\Microchip\MPLAB IDE\ICD3\RIPE_01b_000026.hex") Then
                    If FileOpenSave.PE読み込み(path & "\Microchip\MPLAB IDE\ICD3\RIPE_01a_000026.hex") = False Then Return False
                Else
                    Return False
                End If
        End Select
        Main.エグゼクティブメモリ表示更新()
        Return True
    End Function
End Module
End Namespace
