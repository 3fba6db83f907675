' Fills the Device module's shared description of a 14-bit PIC16 part, so that later steps can
' read its memory ends, ID and configuration addresses, bit masks, timings and algorithm names
' from one place. Get16FInfo sends every name that starts with PIC16F5 to Get16F5XXInfo and
' handles all other names itself. It first sets the Writer pin masks from the programmer type,
' then writes family-wide defaults, and then lets a Select Case on the exact device name overwrite
' some of them. Because the per-device branch runs after the defaults, a value named in a branch
' wins, while a value that is neither defaulted nor set in the branch keeps whatever it held
' before the call. For five names, and only when ProgType is RCD, a warning text is passed to
' Language.
Option Explicit On

Namespace PICProg4U
Partial Module Device

#Region "16シリーズ"

    ''' <summary>
    ''' Reads DevName and Writer.ProgType, writes module and Writer fields, and returns nothing, so
    ''' both inputs must be set before the call. Device names are compared as whole strings:
    ''' "PIC16F628A" takes its own branch and never falls into "PIC16F628". A name that reaches the
    ''' inner Select but matches no Case, such as "PIC16F690A", gets only DevType, the Writer masks
    ''' and the defaults above the Select. CodeMem, DeviceID, CP, CPD, the timing values, Latch,
    ''' ProgCycle and EraseAlgo are not touched for such a name.
    ''' </summary>
    Public Sub Get16FInfo()

        ' Like with a trailing * matches any name that begins with PIC16F5, for example PIC16F505
        ' or PIC16F57, and also the bare text PIC16F5. Names such as PIC16F610 or PIC16HV540 do
        ' not begin with that prefix, so they go on to the Select below, where PIC16HV540 has its
        ' own Case.
        If DevName Like "PIC16F5*" Then

            ' None of the assignments in the Else branch run for these names, so DevType, Core,
            ' the Writer masks and every default below are not set by this method for them.
            Get16F5XXInfo()

        Else 'PIC16Fシリーズ

            ' Set ahead of the programmer-type switch, so it applies to every name in this branch,
            ' including names that match no Case.
            DevType = "PIC"

            ' Msg is built once. Only the cases that test Writer.ProgType = RCD show it.
            Dim Msg As String

            ' Only ProgType values LVP and HVP assign the masks. Any other value leaves ProgMode and
            ' All_Off as the last call set them, so a new programmer type needs its own Case here.
            Select Case Writer.ProgType
                ' LVP raises MCLR and PGM together for programming mode and drives all four lines
                ' low in All_Off, and neither mask carries a Vpp or Vdd switch bit. The constants
                ' are added, which gives the same result as Or only while each constant is a
                ' separate bit.
                Case LVP 'シリアルライタ（ICSPなど）
                    Writer.ProgMode = Writer._MCLR_Hi + Writer._PGM_Hi   'プログラミングモード設定ビット
                    Writer.All_Off = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo    'ロー・アクティブを確実に出力するためのビットマスク
                ' HVP puts the enable, Vpp and Vdd switch bits into ProgMode and their off
                ' counterparts into All_Off, so entering and leaving programming mode also
                ' switches the supplies. PGM stays low in both masks here, unlike the LVP case
                ' where ProgMode raises it.
                Case HVP 'RCDライタ
                    Writer.ProgMode = Writer._HVP_En + Writer._Vpp_On + Writer._Vdd_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo 'プログラミングモード設定ビット
                    Writer.All_Off = Writer._HVP_Dis + Writer._Vpp_Off + Writer._Vdd_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo 'ロー・アクティブを確実に出力するためのビットマスク
            End Select

            ' Fixed at 14 for every name handled in this branch, whether or not a Case below
            ' matches it.
            Core = 14 'ペアレントデバイスコア（この場合14bit）

            ' CfgFileName receives DevName as it is, with no suffix added and no change of case,
            ' so it is the same string that the Case labels below are compared with.
            CfgFileName = DevName

            ' No Case below assigns HW, so &H2D applies to every name handled in this branch.
            HW = &H2D   '各レジスタの初期値

            '     *****   メモリサイズを設定  *****     '

            UserIDadr = &H2000  'ユーザーIDのアドレスとサイズ
            ' Four user ID locations starting at &H2000, so they occupy &H2000 to &H2003. No Case
            ' changes UserIDadr or UserIDsize.
            UserIDsize = 4

            ' &H7F keeps the low seven bits of a user ID word, and UserIDUpper &H3F80 is exactly
            ' the other seven bits of a 14-bit word, since &H3F80 + &H7F = &H3FFF. Cases that
            ' narrow UserIDmask to &HF leave UserIDUpper at &H3F80, so for them bits 4 to 6 fall
            ' in neither value.
            UserIDmask = &H7F
            UserIDUpper = &H3F80

            ' The default ID location. PIC16F83 and PIC16F84 are the only Cases that change it,
            ' setting it to 0 together with DeviceID 0; PIC16HV540 sets DeviceID 0 but keeps this
            ' &H2006.
            DeviceIDadr = &H2006  'デバイスIDのアドレス
            ' &H3FE0 keeps bits 5 to 13 and clears bits 0 to 4. For example, &H1063 And &H3FE0
            ' gives &H1060, the value the PIC16F628A Case assigns. Every nonzero DeviceID in the
            ' Select below is a multiple of &H20, so a new entry should also have its low five
            ' bits clear to stay in line with this mask.
            DeviceIDmask = &H3FE0   'デバイスIDのマスク（除去するコンフィギュレーション・ビットのマスク）

            ' Config1Mem is &H2007 for every name here. Config2Mem stays 0 unless a Case places a
            ' second word at &H2008, which the 72X, PIC16F737, PIC16F747, PIC16F767, PIC16F777,
            ' PIC16F87, PIC16F88 and 88X Cases do.
            Config1Mem = &H2007 'コンフィギュレーションメモリのアドレス1
            Config2Mem = 0      'コンフィギュレーションメモリのアドレス2

            ' All three calibration addresses start at 0, so a Case that names no calibration word
            ' leaves the part with none. Cases with a single configuration word put CalMem at
            ' &H2008, and Cases that also set Config2Mem to &H2008 move CalMem up to &H2009, so
            ' the two addresses never coincide in this Select.
            CalMem = 0  'OSCCALのアドレス(0でない場合、校正用メモリが存在します）
            CalMem2 = 0
            ' No Case assigns CalMemBK, so it is 0 for every name handled here.
            CalMemBK = 0

            ' Only PIC16F630 and PIC16F676 set BGbit to True. Resetting it here keeps that True
            ' from carrying over to the next device chosen.
            BGbit = False

            '      *****   プログラミング・アルゴリズムを設定  ****     '
            Algo = "Vdd1st"

            ' CFG1 and CFG2 start at 0 so that a Case naming no such bits leaves none set. Set
            ' bits mark positions: &H3FF covers bits 0 to 9, and &H3F7F covers all 14 bits except
            ' bit 7. PIC16F627, PIC16F628, PIC16F873, PIC16F874, PIC16F876, PIC16F877, PIC16HV540
            ' and PIC16HV716 assign no CFG1 and keep this 0.
            CFG1 = 0    'トリミングコマンドで読み込まないコンフィギュレーションビットを1に設定

            ' Only Cases that also set Config2Mem give CFG2 a value: &H30 (bits 4 and 5) for the
            ' 72X names, &H43 (bits 0, 1 and 6) for PIC16F737, PIC16F747, PIC16F767 and PIC16F777,
            ' &H3 for PIC16F87 and PIC16F88, and &H700 (bits 8 to 10) for the 88X names.
            CFG2 = 0

            ' The text says the device cannot be read and written reliably with the RCD
            ' programmer. It is assigned for every name in this branch, even for names whose Case
            ' never shows it.
            Msg = "このデバイスはRCDライタでは安定した読み書きができません！"

            '     *****   メモリサイズを設定  *****     '
            Select Case DevName

                ' One configuration word at &H2007 and one calibration word at &H2008, with no
                ' data EEPROM, so DataMem is 0. CP &H40 is the single bit 6, which lies inside
                ' CFG1 &H3FF (bits 0 to 9).
                Case "PIC16F610"

                    CodeMem = &H3FF 'コードメモリの終端アドレス
                    DataMem = 0 'データメモリの終端アドレス
                    TestMem = &H3F
                    CalMem = &H2008    'OSCCALのアドレス
                    DeviceID = &H2260 'デバイスID

                    CP = &H40   '保護設定ビットの値を変更
                    CFG1 = &H3FF    'トリミングコマンドで読み込まないコンフィギュレーションビットを1に設定

                    Tprog = 2500

                    TprogC = 6000   'タイミングパラメータを設定
                    TprogD = 6000
                    Tera = 6000

                    ' Latch is 1 here but 4 for PIC16F616, whose code memory ends at &H7FF instead
                    ' of &H3FF and so is twice as large.
                    Latch = 1   'ロードコンフィギュレーションコマンドごとに書き込むデータの個数

                    TprogLv = 2500  'Vdd ファーストアルゴリズムの場合のタイミングパラメータ
                    TeraLv = 2500

                    ExtTimingEnd = 10   '書き込み時間延長機能の終端書き込み回数
                    ProgCycle = Begin_Wait_End   'サイクルあたりの書き込み回数に対するサイクル数

                    ' Replaces the Vdd1st default set before the Select. Cases that assign no
                    ' Algo, such as PIC16F630 or the 68X names, keep Vdd1st.
                    Algo = "Vpp1st"
                    EraseAlgo = "12F61X_16F61X"


                ' Every value equals PIC16F610's except DeviceID, &H22A0 against &H2260. The two
                ' IDs differ in bits 6 and 7, both above the five bits that DeviceIDmask clears.
                Case "PIC16HV610"

                    CodeMem = &H3FF
                    DataMem = 0
                    TestMem = &H3F
                    CalMem = &H2008
                    DeviceID = &H22A0

                    CP = &H40
                    CFG1 = &H3FF

                    Tprog = 2500

                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 1

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Wait_End

                    Algo = "Vpp1st"
                    EraseAlgo = "12F61X_16F61X"


                ' Code memory ends at &H7FF (2048 words) against &H3FF (1024 words) for PIC16F610.
                ' TestMem is &H6F instead of &H3F and Latch is 4 instead of 1; the other settings
                ' match PIC16F610.
                Case "PIC16F616"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H6F

                    CalMem = &H2008
                    DeviceID = &H1240

                    CP = &H40
                    CFG1 = &H3FF

                    Tprog = 2500

                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Wait_End

                    Algo = "Vpp1st"
                    EraseAlgo = "12F61X_16F61X"


                ' Matches PIC16F616 except DeviceID &H1260. The PIC16HV716 Case assigns the same
                ' &H1260, so DeviceID alone does not separate these two names.
                Case "PIC16HV616"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H6F
                    CalMem = &H2008
                    DeviceID = &H1260

                    CP = &H40
                    CFG1 = &H3FF

                    Tprog = 2500

                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Wait_End

                    Algo = "Vpp1st"
                    EraseAlgo = "12F61X_16F61X"


                ' CP &H3C00 covers bits 10 to 13 and CPD &H100 is bit 8. No CFG1 is assigned, so
                ' the default 0 stays, and TprogLv and TeraLv are set to 0.
                Case "PIC16F627"

                    CodeMem = &H3FF
                    DataMem = &H7F
                    TestMem = &HF
                    DeviceID = &H7A0

                    CP = &H3C00
                    CPD = &H100

                    Tprog = 8000    'タイミングパラメータを設定
                    TprogC = 8000
                    TprogD = 8000
                    Tera = 5000

                    Latch = 1 'ロードコンフィギュレーションコマンドごとに書き込むデータの個数

                    TprogLv = 0 'Vdd ファーストアルゴリズムの場合のタイミングパラメータ
                    TeraLv = 0

                    ExtTimingEnd = 0    '書き込み時間延長機能の終端書き込み回数
                    ' Every BeginOnly entry in this Select pairs it with ExtTimingEnd 0 and Latch
                    ' 1: PIC16F627, PIC16F627A, PIC16F628, PIC16F628A, PIC16F648A, PIC16F83,
                    ' PIC16F84 and PIC16F84A.
                    ProgCycle = BeginOnly   'サイクルあたりの書き込み回数に対するサイクル数

                    Algo = "Vpp1st"
                    ' Only PIC16F627 and PIC16F628 select the 16F62X erase routine; their A
                    ' versions below use 12F6XX_16F6XX.
                    EraseAlgo = "16F62X"


                ' CP narrows to the single bit 13 (&H2000), and CFG1 &H21FF covers bits 0 to 8
                ' plus bit 13, so both the CP bit and the CPD bit 8 lie inside it. Tera is 10000,
                ' twice the 5000 used by PIC16F627.
                Case "PIC16F627A"

                    CodeMem = &H3FF
                    DataMem = &H7F
                    TestMem = &HF
                    DeviceID = &H1040

                    CP = &H2000
                    CPD = &H100
                    CFG1 = &H21FF

                    Tprog = 4000

                    TprogC = 4000
                    TprogD = 6000
                    Tera = 10000

                    Latch = 1

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 0
                    ProgCycle = BeginOnly

                    Algo = "Vpp1st"
                    EraseAlgo = "12F6XX_16F6XX"


                ' Differs from PIC16F627 only in CodeMem &H7FF and DeviceID &H7C0. Each Case
                ' repeats all of its values instead of sharing them, so a change meant for one
                ' part has to be made in that part's own block.
                Case "PIC16F628"

                    CodeMem = &H7FF
                    DataMem = &H7F
                    TestMem = &HF
                    DeviceID = &H7C0

                    CP = &H3C00
                    CPD = &H100


                    Tprog = 8000
                    TprogC = 8000
                    TprogD = 8000
                    Tera = 5000

                    Latch = 1

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 0
                    ProgCycle = BeginOnly

                    Algo = "Vpp1st"
                    EraseAlgo = "16F62X"


                ' Same values as PIC16F627A apart from CodeMem &H7FF and DeviceID &H1060.
                Case "PIC16F628A"

                    CodeMem = &H7FF
                    DataMem = &H7F
                    TestMem = &HF
                    DeviceID = &H1060
                    CP = &H2000
                    CPD = &H100
                    CFG1 = &H21FF

                    Tprog = 4000

                    TprogC = 4000
                    TprogD = 6000
                    Tera = 10000

                    Latch = 1

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 0
                    ProgCycle = BeginOnly

                    Algo = "Vpp1st"
                    EraseAlgo = "12F6XX_16F6XX"


                ' CalMem &H3FF equals CodeMem, so the calibration word is the last code location
                ' rather than a word at &H2008. With no Algo assignment, the Vdd1st default
                ' applies.
                Case "PIC16F630"

                    CodeMem = &H3FF
                    CalMem = &H3FF
                    DataMem = &H7F
                    TestMem = &HFF
                    DeviceID = &H10C0
                    BGbit = True
                    CP = &H80
                    ' CPD &H100 is bit 8 and CP &H80 is bit 7. CFG1 &H1FF covers bits 0 to 8.
                    CPD = &H100
                    CFG1 = &H1FF

                    Tprog = 2000

                    TprogC = 2500
                    TprogD = 6000
                    Tera = 6000

                    Latch = 1

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    ' This erase routine name is chosen only by PIC16F630 and PIC16F676.
                    EraseAlgo = "12F629_675_16F630_676"


                ' CP and CPD sit one bit lower than for PIC16F630: CP &H40 is bit 6 and CPD &H80
                ' is bit 7, and both lie inside CFG1 &HFFF, which covers bits 0 to 11.
                Case "PIC16F631"

                    CodeMem = &H3FF
                    CalMem = &H2008
                    DataMem = &H7F
                    TestMem = &HFF
                    DeviceID = &H1420
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' Two calibration words, CalMem &H2008 and CalMem2 &H2009, follow the single
                ' configuration word. PIC16F639 below assigns the same values throughout,
                ' including DeviceID &H10A0.
                Case "PIC16F636"

                    CodeMem = &H7FF
                    CalMem = &H2008
                    CalMem2 = &H2009
                    DataMem = &HFF
                    TestMem = &H3F
                    DeviceID = &H10A0
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H1FFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' CFG1 &H1FFF covers bits 0 to 12, one bit more than the &HFFF used by PIC16F631
                ' and the 68X names.
                Case "PIC16F639"

                    CodeMem = &H7FF
                    CalMem = &H2008
                    CalMem2 = &H2009
                    DataMem = &HFF
                    TestMem = &H3F
                    DeviceID = &H10A0
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H1FFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' The largest of the 627A, 628A and 648A group: CodeMem &HFFF (4096 words) and
                ' DataMem &HFF (256 bytes), against &H7F for the other two.
                Case "PIC16F648A"

                    CodeMem = &HFFF
                    DataMem = &HFF
                    TestMem = &HF
                    DeviceID = &H1100
                    CP = &H2000
                    CPD = &H100
                    CFG1 = &H21FF

                    Tprog = 4000
                    TprogC = 4000
                    TprogD = 6000
                    Tera = 10000

                    Latch = 1

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 0
                    ProgCycle = BeginOnly

                    Algo = "Vpp1st"
                    EraseAlgo = "12F6XX_16F6XX"


                ' Same values as PIC16F630 except DeviceID &H10E0, including CalMem at the last
                ' code address &H3FF and BGbit True.
                Case "PIC16F676"

                    CodeMem = &H3FF
                    CalMem = &H3FF
                    DataMem = &H7F
                    TestMem = &HFF
                    DeviceID = &H10E0
                    BGbit = True

                    CP = &H80
                    CPD = &H100
                    CFG1 = &H1FF

                    Tprog = 2000
                    TprogC = 2500
                    TprogD = 6000
                    Tera = 6000

                    Latch = 1

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F629_675_16F630_676"


                ' From here to PIC16F690 the Cases share CalMem &H2008, DataMem &HFF, TestMem
                ' &HFF, CP &H40, CPD &H80, CFG1 &HFFF, Latch 4 and the 2500 and 6000 timings; only
                ' CodeMem and DeviceID vary.
                Case "PIC16F677"

                    CodeMem = &H7FF
                    CalMem = &H2008
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H1440
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' CodeMem &H7FF as for PIC16F677; only DeviceID &H1080 tells the two entries
                ' apart.
                Case "PIC16F684"

                    CodeMem = &H7FF
                    CalMem = &H2008
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H1080
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' CodeMem &HFFF, 4096 words, twice PIC16F684's &H7FF, while Latch stays 4.
                Case "PIC16F685"

                    CodeMem = &HFFF
                    CalMem = &H2008
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H4A0
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' CodeMem &H7FF with DeviceID &H1320; the PIC16F689 entry below has the larger
                ' &HFFF code memory.
                Case "PIC16F687"

                    CodeMem = &H7FF
                    CalMem = &H2008
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H1320
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' Shares the &HFFF code memory of PIC16F685, PIC16F689 and PIC16F690.
                Case "PIC16F688"

                    CodeMem = &HFFF
                    CalMem = &H2008
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H1180
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                Case "PIC16F689"

                    CodeMem = &HFFF
                    CalMem = &H2008
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H1340
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' DeviceID &H1400 lies next to PIC16F631's &H1420 and PIC16F677's &H1440, each a
                ' step of &H20.
                Case "PIC16F690"

                    CodeMem = &HFFF
                    CalMem = &H2008
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H1400
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 2500

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' No data EEPROM and no CPD assignment, so CPD keeps whatever value it held before
                ' the call. CFG1 &H20CF covers bits 0 to 3, 6, 7 and 13, and CP &H2000 is bit 13.
                Case "PIC16F716"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1140
                    CP = &H2000
                    CFG1 = &H20CF

                    Tprog = 2000
                    TprogC = 2000
                    TprogD = 2000

                    Tera = 6000
                    Latch = 4

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 14
                    ProgCycle = Begin_Wait_End

                    ' Only PIC16F716 selects the 16F716 erase routine.
                    EraseAlgo = "16F716"

                    ' The warning depends on ProgType RCD only, not on the LVP or HVP masks set above.
                    ' Execution goes on after the message, and the settings assigned in this case
                    ' stay in place.
                    If Writer.ProgType = RCD Then

                        Language.Info = Msg
                        Language.UpdateInfo()
                        Language.UpdateMsg("N")

                    End If


                ' UserIDmask narrows to &HF, and CFG1 &H5 covers only bits 0 and 2, while CP &H10
                ' is bit 4. TprogD and CPD are not assigned here and keep their earlier values.
                ' Tera 30000 is the largest erase time in this Select and is shared by the other
                ' 7X entries.
                Case "PIC16F72"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &HA0
                    UserIDmask = &HF
                    CP = &H10
                    CFG1 = &H5

                    Tprog = 1000

                    TprogC = 3000   'タイミングパラメータを設定
                    Tera = 30000

                    Latch = 2   'ロードコンフィギュレーションコマンドごとに書き込むデータの個数

                    TprogLv = 0 'Vdd ファーストアルゴリズムの場合のタイミングパラメータ
                    TeraLv = 0

                    ExtTimingEnd = 14   '書き込み時間延長機能の終端書き込み回数
                    ProgCycle = Begin_Wait_End   'サイクルあたりの書き込み回数に対するサイクル数

                    EraseAlgo = "16F7X"


                ' A second configuration word at &H2008 pushes the two calibration words to &H2009
                ' and &H200A. All 72X entries, including the LF names, assign identical values
                ' apart from DeviceID, with Latch 8.
                Case "PIC16F722"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1880
                    Config2Mem = &H2008
                    CalMem = &H2009
                    CalMem2 = &H200A
                    CP = &H10
                    CFG1 = &H3F7F
                    CFG2 = &H30

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    Algo = "Vpp1st"
                    EraseAlgo = "16F7X"


                ' DeviceID &H1980 is &H100 above PIC16F722's &H1880. The same &H100 gap holds
                ' between each LF name and its F partner in this block.
                Case "PIC16LF722"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1980
                    Config2Mem = &H2008
                    CalMem = &H2009
                    CalMem2 = &H200A
                    CP = &H10
                    CFG1 = &H3F7F
                    CFG2 = &H30

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    Algo = "Vpp1st"
                    EraseAlgo = "16F7X"


                ' DeviceID &H1860, &H20 below PIC16F722.
                Case "PIC16F723"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1860
                    Config2Mem = &H2008
                    CalMem = &H2009
                    CalMem2 = &H200A
                    CP = &H10
                    CFG1 = &H3F7F
                    CFG2 = &H30

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    Algo = "Vpp1st"
                    EraseAlgo = "16F7X"


                ' DeviceID &H1960 keeps the &H100 offset from PIC16F723.
                Case "PIC16LF723"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1960
                    Config2Mem = &H2008
                    CalMem = &H2009
                    CalMem2 = &H200A
                    CP = &H10
                    CFG1 = &H3F7F
                    CFG2 = &H30

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    Algo = "Vpp1st"
                    EraseAlgo = "16F7X"


                ' DeviceID &H1840; the F IDs of this block fall by &H20 from PIC16F722 down to
                ' PIC16F727.
                Case "PIC16F724"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1840
                    Config2Mem = &H2008
                    CalMem = &H2009
                    CalMem2 = &H200A
                    CP = &H10
                    CFG1 = &H3F7F
                    CFG2 = &H30

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    Algo = "Vpp1st"
                    EraseAlgo = "16F7X"


                ' DeviceID &H1940, &H100 above PIC16F724.
                Case "PIC16LF724"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1940
                    Config2Mem = &H2008
                    CalMem = &H2009
                    CalMem2 = &H200A
                    CP = &H10
                    CFG1 = &H3F7F
                    CFG2 = &H30

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    Algo = "Vpp1st"
                    EraseAlgo = "16F7X"


                ' DeviceID &H1820 continues the &H20 steps of the 72X F names.
                Case "PIC16F726"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1820
                    Config2Mem = &H2008
                    CalMem = &H2009
                    CalMem2 = &H200A
                    CP = &H10
                    CFG1 = &H3F7F
                    CFG2 = &H30

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    Algo = "Vpp1st"
                    EraseAlgo = "16F7X"


                ' DeviceID &H1920, &H100 above PIC16F726.
                Case "PIC16LF726"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1920
                    Config2Mem = &H2008
                    CalMem = &H2009
                    CalMem2 = &H200A
                    CP = &H10
                    CFG1 = &H3F7F
                    CFG2 = &H30

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    Algo = "Vpp1st"
                    EraseAlgo = "16F7X"


                ' DeviceID &H1800 is the lowest of the 72X group; the IDs step by &H20 from
                ' PIC16F727 (&H1800) to PIC16F722 (&H1880).
                Case "PIC16F727"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1800
                    Config2Mem = &H2008
                    CalMem = &H2009
                    CalMem2 = &H200A
                    CP = &H10
                    CFG1 = &H3F7F
                    CFG2 = &H30

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    Algo = "Vpp1st"
                    EraseAlgo = "16F7X"


                ' DeviceID &H1900, &H100 above PIC16F727, the last of the LF pairs.
                Case "PIC16LF727"

                    CodeMem = &H7FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H1900
                    Config2Mem = &H2008
                    CalMem = &H2009
                    CalMem2 = &H200A
                    CP = &H10
                    CFG1 = &H3F7F
                    CFG2 = &H30

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    Algo = "Vpp1st"
                    EraseAlgo = "16F7X"


                ' Like PIC16F72, but with CodeMem &HFFF, DeviceID &H600 and TprogC 1000 instead of
                ' 3000.
                Case "PIC16F73"

                    CodeMem = &HFFF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H600
                    UserIDmask = &HF
                    CP = &H10
                    CFG1 = &H5

                    Tprog = 1000
                    TprogC = 1000

                    Tera = 30000

                    Latch = 2

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 14
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F7X"


                ' A second configuration word at &H2008 with CFG2 &H43 and no calibration address.
                ' CFG1 &H39FF covers bits 0 to 8 and 11 to 13, which includes CP bit 13.
                Case "PIC16F737"

                    CodeMem = &HFFF
                    DataMem = 0
                    TestMem = &HFF
                    DeviceID = &HBA0
                    UserIDmask = &HF
                    Config2Mem = &H2008
                    CP = &H2000
                    CFG1 = &H39FF
                    CFG2 = &H43

                    Tprog = 1000
                    TprogC = 2000

                    Tera = 30000

                    Latch = 2

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 14
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F7X"

                    ' The same RCD test as in PIC16F716. In this Select only PIC16F716, PIC16F737,
                    ' PIC16F747, PIC16F767 and PIC16F777 show Msg.
                    If Writer.ProgType = RCD Then

                        Language.Info = Msg
                        Language.UpdateInfo()
                        Language.UpdateMsg("N")

                    End If


                ' Identical to PIC16F73 except DeviceID &H620.
                Case "PIC16F74"


                    CodeMem = &HFFF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H620
                    UserIDmask = &HF
                    CP = &H10
                    CFG1 = &H5

                    Tprog = 1000
                    TprogC = 1000

                    Tera = 30000

                    Latch = 2

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 14
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F7X"


                ' Same values as PIC16F737 except DeviceID &HBE0.
                Case "PIC16F747"

                    CodeMem = &HFFF
                    DataMem = 0
                    TestMem = &HFF
                    DeviceID = &HBE0
                    UserIDmask = &HF
                    Config2Mem = &H2008
                    CP = &H2000
                    CFG1 = &H39FF
                    CFG2 = &H43

                    Tprog = 1000
                    TprogC = 2000

                    Tera = 30000

                    Latch = 2

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 14
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F7X"

                    ' Shows the same Msg under RCD, after all of this part's values have been
                    ' assigned.
                    If Writer.ProgType = RCD Then

                        Language.Info = Msg
                        Language.UpdateInfo()
                        Language.UpdateMsg("N")

                    End If


                ' CodeMem &H1FFF (8192 words), twice PIC16F73; the other values match PIC16F73
                ' apart from DeviceID &H640.
                Case "PIC16F76"

                    CodeMem = &H1FFF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H640
                    UserIDmask = &HF
                    CP = &H10
                    CFG1 = &H5

                    Tprog = 1000
                    TprogC = 1000

                    Tera = 30000

                    Latch = 2

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 14
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F7X"


                ' Same as PIC16F737 with CodeMem &H1FFF and DeviceID &HEA0.
                Case "PIC16F767"

                    CodeMem = &H1FFF
                    DataMem = 0
                    TestMem = &HFF
                    DeviceID = &HEA0
                    UserIDmask = &HF
                    Config2Mem = &H2008
                    CP = &H2000
                    CFG1 = &H39FF
                    CFG2 = &H43

                    Tprog = 1000
                    TprogC = 2000

                    Tera = 30000

                    Latch = 2

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 14
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F7X"

                    ' The same RCD warning, shown once the PIC16F767 values are in place.
                    If Writer.ProgType = RCD Then

                        Language.Info = Msg
                        Language.UpdateInfo()
                        Language.UpdateMsg("N")

                    End If


                ' Same as PIC16F76 except DeviceID &H660.
                Case "PIC16F77"


                    CodeMem = &H1FFF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = &H660
                    UserIDmask = &HF
                    CP = &H10
                    CFG1 = &H5

                    Tprog = 1000
                    TprogC = 1000

                    Tera = 30000

                    Latch = 2

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 14
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F7X"


                ' Same as PIC16F767 except DeviceID &HDE0; the RCD warning below is the last one
                ' in this Select.
                Case "PIC16F777"

                    CodeMem = &H1FFF
                    DataMem = 0
                    TestMem = &HFF
                    DeviceID = &HDE0
                    UserIDmask = &HF
                    Config2Mem = &H2008
                    CP = &H2000
                    CFG1 = &H39FF
                    CFG2 = &H43

                    Tprog = 1000
                    TprogC = 2000

                    Tera = 30000

                    Latch = 2

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 14
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F7X"

                    If Writer.ProgType = RCD Then

                        Language.Info = Msg
                        Language.UpdateInfo()
                        Language.UpdateMsg("N")

                    End If


                ' Two calibration words as in PIC16F636, but TprogLv and TeraLv are 0, unlike the
                ' 2500 used by the 68X entries above.
                Case "PIC16F785"

                    CodeMem = &H7FF
                    CalMem = &H2008
                    CalMem2 = &H2009
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H1200
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' UserIDmask &HF with CFG1 &H3FFF covering all 14 bits. ExtTimingEnd 23 is the
                ' largest value in this Select, and the 16F87XA erase routine is used.
                Case "PIC16F818"

                    CodeMem = &H3FF
                    DataMem = &H7F
                    TestMem = &H3F
                    DeviceID = &H4C0
                    UserIDmask = &HF
                    CP = &H2000
                    CPD = &H100
                    CFG1 = &H3FFF

                    Tprog = 1000
                    TprogC = 2000
                    TprogD = 2000
                    Tera = 8000

                    Latch = 4

                    TprogLv = 2000
                    TeraLv = 8000

                    ExtTimingEnd = 23
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F87XA"


                ' Same as PIC16F818 except CodeMem &H7FF, DataMem &HFF and DeviceID &H4E0.
                Case "PIC16F819"

                    CodeMem = &H7FF
                    DataMem = &HFF
                    TestMem = &H3F
                    DeviceID = &H4E0
                    UserIDmask = &HF
                    CP = &H2000
                    CPD = &H100
                    CFG1 = &H3FFF

                    Tprog = 1000
                    TprogC = 2000
                    TprogD = 2000
                    Tera = 8000

                    Latch = 4

                    TprogLv = 2000
                    TeraLv = 8000

                    ExtTimingEnd = 23
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F87XA"


                ' DeviceIDadr and DeviceID are both set to 0, overriding the &H2006 default. CP
                ' &H3FF0 covers bits 4 to 13, and all four timing values are 10000.
                Case "PIC16F83"


                    CodeMem = &H1FF
                    DataMem = &H3F
                    TestMem = &H3F
                    DeviceIDadr = 0
                    DeviceID = 0
                    UserIDmask = &HF

                    CP = &H3FF0
                    CFG1 = &H3FFF

                    Tprog = 10000

                    TprogC = 10000
                    TprogD = 10000
                    Tera = 10000

                    Latch = 1

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 0
                    ProgCycle = BeginOnly

                    EraseAlgo = "16F8X"


                ' Same as PIC16F83 except CodeMem &H3FF, 1024 words against 512.
                Case "PIC16F84"

                    CodeMem = &H3FF
                    DataMem = &H3F
                    TestMem = &H3F
                    DeviceIDadr = 0
                    DeviceID = 0
                    UserIDmask = &HF

                    CP = &H3FF0
                    CFG1 = &H3FFF

                    Tprog = 10000

                    TprogC = 10000
                    TprogD = 10000
                    Tera = 10000

                    Latch = 1

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 0
                    ProgCycle = BeginOnly
                    EraseAlgo = "16F8X"


                ' Keeps DeviceIDadr at the &H2006 default with DeviceID &H560, and all four timing
                ' values drop from 10000 to 4000.
                Case "PIC16F84A"

                    CodeMem = &H3FF
                    DataMem = &H3F
                    TestMem = &H3F

                    DeviceID = &H560
                    UserIDmask = &HF

                    CP = &H3FF0
                    CFG1 = &H3FFF

                    Tprog = 4000

                    TprogC = 4000
                    TprogD = 4000
                    Tera = 4000

                    Latch = 1

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 0
                    ProgCycle = BeginOnly

                    EraseAlgo = "16F8X"


                ' A second configuration word at &H2008 with CFG2 &H3, bits 0 and 1. TprogLv and
                ' TeraLv are 2000, while Tprog, TprogC and TprogD are 1000.
                Case "PIC16F87"

                    CodeMem = &HFFF
                    DataMem = &HFF
                    TestMem = &H3F

                    DeviceID = &H720

                    UserIDmask = &HF
                    Config2Mem = &H2008

                    CP = &H2000
                    CPD = &H100

                    CFG1 = &H3FFF
                    CFG2 = &H3

                    Tprog = 1000

                    TprogC = 1000
                    TprogD = 1000
                    Tera = 8000

                    Latch = 4

                    TprogLv = 2000
                    TeraLv = 2000

                    ExtTimingEnd = 23
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F87XA"


                ' CP &H3030 sets bits 4, 5, 12 and 13, and CFG1 &H3BFF covers bits 0 to 9 and 11
                ' to 13, so all four CP bits lie inside it. TprogC and TprogLv are 8000, twice
                ' Tprog.
                Case "PIC16F870"

                    CodeMem = &H7FF
                    DataMem = &H3F
                    TestMem = &HFF
                    DeviceID = &HD00
                    UserIDmask = &HF
                    CP = &H3030
                    CPD = &H100

                    CFG1 = &H3BFF

                    Tprog = 4000
                    TprogC = 8000
                    TprogD = 4000
                    Tera = 4000

                    Latch = 1

                    TprogLv = 8000
                    TeraLv = 4000

                    ' The 87X parts pair ExtTimingEnd 0 with ProgCycle Begin_Both, unlike the older
                    ' parts, which set both to 0.
                    ExtTimingEnd = 0
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87X"


                ' Same values as PIC16F870 except DeviceID &HD20.
                Case "PIC16F871"

                    CodeMem = &H7FF
                    DataMem = &H3F
                    TestMem = &HFF

                    DeviceID = &HD20

                    UserIDmask = &HF
                    CP = &H3030
                    CPD = &H100

                    CFG1 = &H3BFF

                    Tprog = 4000

                    TprogC = 8000
                    TprogD = 4000
                    Tera = 4000

                    Latch = 1

                    TprogLv = 8000
                    TeraLv = 4000

                    ExtTimingEnd = 0
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87X"


                ' Same values as PIC16F870 except DeviceID &H8E0.
                Case "PIC16F872"

                    CodeMem = &H7FF
                    DataMem = &H3F
                    TestMem = &HFF
                    DeviceID = &H8E0
                    UserIDmask = &HF
                    CP = &H3030
                    CPD = &H100

                    CFG1 = &H3BFF

                    Tprog = 4000
                    TprogC = 8000
                    TprogD = 4000
                    Tera = 4000

                    Latch = 1

                    TprogLv = 8000
                    TeraLv = 4000

                    ExtTimingEnd = 0
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87X"


                ' The 87X values of PIC16F870 with CodeMem &HFFF and DataMem &H7F. No CFG1 is
                ' assigned, so it stays 0.
                Case "PIC16F873"

                    CodeMem = &HFFF
                    DataMem = &H7F
                    TestMem = &HFF
                    DeviceID = &H960
                    UserIDmask = &HF
                    CP = &H3030
                    CPD = &H100

                    Tprog = 4000
                    TprogC = 8000
                    TprogD = 4000
                    Tera = 4000

                    Latch = 1

                    TprogLv = 8000
                    TeraLv = 4000

                    ExtTimingEnd = 0
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87X"

                ' The A parts move CP to the single bit 13 (&H2000) and set CFG1 &H2FCF. They use
                ' Latch 8 and ExtTimingEnd 23 and erase with 16F87XA instead of 16F87X.
                Case "PIC16F873A"

                    CodeMem = &HFFF
                    DataMem = &H7F
                    TestMem = &HFF
                    DeviceID = &HE40
                    UserIDmask = &HF
                    CP = &H2000
                    CPD = &H100

                    CFG1 = &H2FCF
                    Tprog = 1000
                    TprogC = 8000
                    TprogD = 8000
                    Tera = 8000

                    Latch = 8

                    TprogLv = 8000
                    TeraLv = 8000

                    ExtTimingEnd = 23
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87XA"

                ' Same as PIC16F873 except DeviceID &H920, again with no CFG1 assignment.
                Case "PIC16F874"

                    CodeMem = &HFFF
                    DataMem = &H7F
                    TestMem = &HFF
                    DeviceID = &H920
                    UserIDmask = &HF
                    CP = &H3030
                    CPD = &H100

                    Tprog = 4000
                    TprogC = 8000
                    TprogD = 4000
                    Tera = 4000

                    Latch = 1

                    TprogLv = 8000
                    TeraLv = 4000

                    ExtTimingEnd = 0
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87X"


                ' Same as PIC16F873A except DeviceID &HE60.
                Case "PIC16F874A"

                    CodeMem = &HFFF
                    DataMem = &H7F
                    TestMem = &HFF

                    DeviceID = &HE60
                    UserIDmask = &HF
                    CP = &H2000
                    CPD = &H100

                    CFG1 = &H2FCF

                    Tprog = 1000
                    TprogC = 8000
                    TprogD = 8000
                    Tera = 8000

                    Latch = 8

                    TprogLv = 8000
                    TeraLv = 8000

                    ExtTimingEnd = 23
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87XA"


                ' CodeMem &H1FFF and DataMem &HFF are the largest 87X sizes; CFG1 is again left at
                ' 0.
                Case "PIC16F876"

                    CodeMem = &H1FFF
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H9E0
                    UserIDmask = &HF
                    CP = &H3030
                    CPD = &H100

                    Tprog = 4000
                    TprogC = 8000
                    TprogD = 4000

                    Tera = 4000

                    Latch = 1

                    TprogLv = 8000
                    TeraLv = 4000

                    ExtTimingEnd = 0
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87X"


                ' Same as PIC16F873A apart from CodeMem &H1FFF, DataMem &HFF and DeviceID &HE00.
                Case "PIC16F876A"

                    CodeMem = &H1FFF
                    DataMem = &HFF
                    TestMem = &HFF

                    DeviceID = &HE00
                    UserIDmask = &HF
                    CP = &H2000
                    CPD = &H100

                    CFG1 = &H2FCF
                    Tprog = 1000
                    TprogC = 8000
                    TprogD = 8000

                    Tera = 8000

                    Latch = 8

                    TprogLv = 8000
                    TeraLv = 8000

                    ExtTimingEnd = 23
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87XA"

                ' Same as PIC16F876 except DeviceID &H9A0.
                Case "PIC16F877"

                    CodeMem = &H1FFF
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H9A0
                    UserIDmask = &HF
                    CP = &H3030
                    CPD = &H100

                    Tprog = 4000
                    TprogC = 8000
                    TprogD = 4000
                    Tera = 4000

                    Latch = 1

                    TprogLv = 8000
                    TeraLv = 4000

                    ExtTimingEnd = 0
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87X"


                ' Same as PIC16F876A except DeviceID &HE20.
                Case "PIC16F877A"

                    CodeMem = &H1FFF
                    DataMem = &HFF
                    TestMem = &HFF

                    DeviceID = &HE20
                    UserIDmask = &HF
                    CP = &H2000
                    CPD = &H100

                    CFG1 = &H2FCF
                    Tprog = 1000
                    TprogC = 8000
                    TprogD = 8000
                    Tera = 8000

                    Latch = 8

                    TprogLv = 8000
                    TeraLv = 8000

                    ExtTimingEnd = 23
                    ProgCycle = Begin_Both

                    EraseAlgo = "16F87XA"


                ' Same values as PIC16F87 except DeviceID &H760.
                Case "PIC16F88"

                    CodeMem = &HFFF
                    DataMem = &HFF
                    TestMem = &H3F
                    DeviceID = &H760
                    UserIDmask = &HF
                    Config2Mem = &H2008
                    CP = &H2000
                    CPD = &H100

                    CFG1 = &H3FFF
                    CFG2 = &H3
                    Tprog = 1000
                    TprogC = 1000
                    TprogD = 1000
                    Tera = 8000

                    Latch = 4


                    TprogLv = 2000
                    TeraLv = 2000

                    ExtTimingEnd = 23
                    ProgCycle = Begin_Wait_End

                    EraseAlgo = "16F87XA"


                ' UserIDmask is set to &H7F, which equals the default. CFG2 &H700 covers bits 8 to
                ' 10, and CalMem sits at &H2009 after the second configuration word.
                Case "PIC16F882"

                    CodeMem = &H7FF
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H2000
                    UserIDmask = &H7F
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H3FFF
                    CFG2 = &H700
                    Config2Mem = &H2008
                    CalMem = &H2009

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000
                    Latch = 4


                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' Same as PIC16F882 except CodeMem &HFFF and DeviceID &H2020.
                Case "PIC16F883"

                    CodeMem = &HFFF
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H2020
                    UserIDmask = &H7F
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H3FFF
                    CFG2 = &H700
                    Config2Mem = &H2008
                    CalMem = &H2009

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 4


                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' Same as PIC16F883 except DeviceID &H2040.
                Case "PIC16F884"

                    CodeMem = &HFFF
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H2040
                    UserIDmask = &H7F
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H3FFF
                    CFG2 = &H700
                    Config2Mem = &H2008
                    CalMem = &H2009

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' Latch rises to 8 for the &H1FFF names PIC16F886 and PIC16F887, against 4 for
                ' PIC16F882, PIC16F883 and PIC16F884.
                Case "PIC16F886"

                    CodeMem = &H1FFF
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H2060
                    UserIDmask = &H7F
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H3FFF
                    CFG2 = &H700
                    Config2Mem = &H2008
                    CalMem = &H2009

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' Same as PIC16F886 except DeviceID &H2080.
                Case "PIC16F887"

                    CodeMem = &H1FFF
                    DataMem = &HFF
                    TestMem = &HFF
                    DeviceID = &H2080
                    UserIDmask = &H7F
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H3FFF
                    CFG2 = &H700
                    Config2Mem = &H2008
                    CalMem = &H2009

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000

                    Latch = 8

                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' TestMem &HFFF is larger than any other TestMem in this Select. PIC16F914 and
                ' PIC16F917 share it, while PIC16F916 and PIC16F946 use &H3F.
                Case "PIC16F913"

                    CodeMem = &HFFF
                    DataMem = &HFF
                    TestMem = &HFFF
                    DeviceID = &H13E0
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H1FFF

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000
                    Latch = 4


                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' Same as PIC16F913 except DeviceID &H13C0.
                Case "PIC16F914"

                    CodeMem = &HFFF
                    DataMem = &HFF
                    TestMem = &HFFF

                    DeviceID = &H13C0
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H1FFF

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000
                    Latch = 4


                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' Latch is 8 for the &H1FFF names PIC16F916, PIC16F917 and PIC16F946, and 4 for
                ' PIC16F913 and PIC16F914 at &HFFF.
                Case "PIC16F916"

                    CodeMem = &H1FFF
                    DataMem = &HFF
                    TestMem = &H3F
                    DeviceID = &H13A0
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H1FFF

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000
                    Latch = 8


                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"

                ' Same as PIC16F916 except TestMem &HFFF and DeviceID &H1380.
                Case "PIC16F917"

                    CodeMem = &H1FFF
                    DataMem = &HFF
                    TestMem = &HFFF
                    DeviceID = &H1380
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H1FFF

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000
                    Latch = 8


                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"

                ' Same as PIC16F916 except DeviceID &H1460.
                Case "PIC16F946"

                    CodeMem = &H1FFF
                    DataMem = &HFF
                    TestMem = &H3F
                    DeviceID = &H1460
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H1FFF

                    Tprog = 2500
                    TprogC = 2500
                    TprogD = 8000
                    Tera = 6000
                    Latch = 8


                    TprogLv = 2500
                    TeraLv = 6000

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"


                ' Assigns only the three memory ends and DeviceID 0, while DeviceIDadr stays
                ' &H2006. CP, CPD, the timing values, Latch, ExtTimingEnd, ProgCycle and EraseAlgo
                ' are not assigned and keep whatever values they held; Algo stays Vdd1st and CFG1
                ' stays 0.
                Case "PIC16HV540"

                    CodeMem = &H1FF
                    DataMem = 0
                    TestMem = &H3F
                    DeviceID = 0

                ' Assigns CalMem &H2008 and DeviceID &H1260, the same ID as PIC16HV616. Like
                ' PIC16HV540, it assigns no CP, timing, Latch, ProgCycle or EraseAlgo, so those
                ' keep their previous values and CFG1 stays 0.
                Case "PIC16HV716"

                    CodeMem = &H7FF
                    CalMem = &H2008
                    DataMem = &HFF
                    TestMem = &H3F
                    DeviceID = &H1260

                ' Matches PIC16F785 except DeviceID &H1220, TestMem &H3F instead of &HFF, and a
                ' single calibration word, since CalMem2 keeps its default 0.
                Case "PIC16HV785"

                    CodeMem = &H7FF
                    CalMem = &H2008
                    DataMem = &HFF
                    TestMem = &H3F
                    DeviceID = &H1220
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000

                    Latch = 4

                    TprogLv = 0
                    TeraLv = 0

                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both

                    EraseAlgo = "12F6XX_16F6XX"

            End Select

        End If

    End Sub

#End Region


End Module
End Namespace
