' Fills the module's shared device settings for the PIC24FJ and PIC24FK parts, and re-selects the
' device from its read ID. Get24FJInfo and Get24FKInfo read DevName and Writer.ProgType, which
' must be set first. They then write the pin-state masks, memory sizes and addresses, timings,
' CommandPIC protection fields and, for FK parts, the ConfigName labels, all as module-level or
' Writer state that later steps read. デバイス再選択 calls デバイスＩＤ検索, which supplies DevNameTmp and
' FamilyTmp, and asks the user to confirm. On OK it sets DevName and that family's menu selection,
' and may reload the open file.
Option Strict Off
Option Explicit On
Namespace PICProg4U
Partial Module Device
    '==============================================================================
    'ファミリコード

    '==============================================================================
    '                     Device and Programming Information
    '==============================================================================
    'Device Information
    '   Programming Algorithm Information
#Region "PIC24FJ"
    ''' <summary>
    ''' Loads PIC24FJ settings for the part named in DevName; values set before the part Select are
    ''' shared by every FJ entry, and Config1Mem and Config2Mem are derived from CodeMem only after
    ''' the Select.
    ''' </summary>
    Sub Get24FJInfo()
        DevType = "PIC"
        Dim ProgMode0 As Byte
        ' If ProgType is neither LVP nor HVP, ProgMode and All_Off are left unchanged.
        Select Case Writer.ProgType
            Case LVP
                ' In LVP mode the programming state holds MCLR high and PGM low, and All_Off takes
                ' MCLR, PGM, data and clock all low; each mask is the sum of Writer's line-state
                ' constants.
                ProgMode0 = Writer._MCLR_Hi + Writer._PGM_Lo
                Writer.ProgMode = ProgMode0
                Writer.All_Off = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo
            Case HVP
                ' In HVP mode the mask also enables HVP and turns Vpp and Vdd on, and All_Off
                ' pairs these with HVP disabled and both supplies off.
                ProgMode0 = Writer._HVP_En + Writer._Vpp_On + Writer._Vdd_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo
                Writer.ProgMode = ProgMode0
                Writer.All_Off = Writer._HVP_Dis + Writer._Vpp_Off + Writer._Vdd_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo
        End Select

        Core = 24

        ' CfgFileName starts as DevName, but every listed FJ part replaces it with a shared file
        ' name, so the default survives only for an unlisted DevName.
        CfgFileName = DevName
        ' Every FJ part keeps DataMemAdr and DataMem at 0, because no case below sets them.
        DataMemAdr = 0
        DataMem = 0
        CalMem = 0
        CalMem2 = 0
        CalMemBK = 0
        BGbit = False
        DeviceIDadr = &HFF0000
        DeviceIDmask = &H3FFF0000    'revision is not checked
        UserIDadr = 0
        UserIDsize = 0
        UserIDmask = 255    'legal range 0 -> 256
        Algo = "Vdd1st"
        Tprog = 2000
        ' Written as 2 * 5000, so Tera is 10000, five times Tprog, in whatever unit Tprog uses.
        Tera = 2 * 5000
        TprogLv = 2000
        TeraLv = 2000
        ' Latch is &H80 = 128, the same figure each FJ entry keeps as (CodeMem + 2) / NumRows.
        Latch = &H80
        ' Config3Mem is reset to 0 here, so parts whose case does not set it (the GA002 to GA010
        ' entries) never keep a value left by an earlier device.
        Config3Mem = 0
        ' GCP_GWRP_OFF (&H3000) is the sum of GWRP_OFF (&H1000) and GCP_OFF (&H2000). CP_ERROR =
        ' -1 lies outside all the other values.
        CommandPIC.GCP_GWRP_OFF = &H3000
        CommandPIC.GWRP_ON = &H2000
        CommandPIC.GWRP_OFF = &H1000
        CommandPIC.GCP_ON = &H1000
        CommandPIC.GCP_OFF = &H2000
        CommandPIC.GCP_GWRP_ON = 0
        CommandPIC.CP_ERROR = -1
        TestMem = &H7FE
        ' Each entry sets CodeMem, DeviceID and NumRows so that (CodeMem + 2) = NumRows × 128. For
        ' PIC24FJ16GA002, &H2BFE + 2 = 11264 = 88 × 128. If DevName matches no case, these fields
        ' keep the previous device's values.
        Select Case DevName
            Case "PIC24FJ16GA002"
                CodeMem = &H2BFE
                DeviceID = &H4440000
                NumRows = 88
                ' The GA002 and GA004 parts of every size share one configuration file name,
                ' PIC24FJ64GA004.
                CfgFileName = "PIC24FJ64GA004"
            Case "PIC24FJ16GA004"
                CodeMem = &H2BFE
                DeviceID = &H44C0000
                NumRows = 88
                CfgFileName = "PIC24FJ64GA004"
            Case "PIC24FJ32GA002"
                CodeMem = &H57FE
                DeviceID = &H4450000
                NumRows = 176
                CfgFileName = "PIC24FJ64GA004"
            Case "PIC24FJ32GA004"
                CodeMem = &H57FE
                DeviceID = &H44D0000
                NumRows = 176
                CfgFileName = "PIC24FJ64GA004"
            Case "PIC24FJ48GA002"
                CodeMem = &H83FE
                DeviceID = &H4460000
                NumRows = 264
                CfgFileName = "PIC24FJ64GA004"
            Case "PIC24FJ48GA004"
                CodeMem = &H83FE
                DeviceID = &H44E0000
                NumRows = 264
                CfgFileName = "PIC24FJ64GA004"
            Case "PIC24FJ64GA002"
                CodeMem = &HABFE
                DeviceID = &H4470000
                NumRows = 344
                CfgFileName = "PIC24FJ64GA004"
            Case "PIC24FJ64GA004"
                CodeMem = &HABFE
                DeviceID = &H44F0000
                NumRows = 344
                CfgFileName = "PIC24FJ64GA004"
            Case "PIC24FJ64GA006"
                CodeMem = &HABFE
                DeviceID = &H4050000
                NumRows = 344
                ' The GA006, GA008 and GA010 parts share PIC24FJ128GA010.
                CfgFileName = "PIC24FJ128GA010"
            Case "PIC24FJ64GA008"
                CodeMem = &HABFE
                DeviceID = &H4080000
                NumRows = 344
                CfgFileName = "PIC24FJ128GA010"
            Case "PIC24FJ64GA010"
                CodeMem = &HABFE
                DeviceID = &H40B0000
                NumRows = 344
                CfgFileName = "PIC24FJ128GA010"
            Case "PIC24FJ64GB106"
                CodeMem = &HABFE
                DeviceID = &H10010000
                NumRows = 344
                ' Config3Mem sits four addresses below CodeMem, for example &HABFE - 4 = &HABFA
                ' here. It is set only for the GB1xx and GA1xx entries.
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ64GB108"
                CodeMem = &HABFE
                DeviceID = &H10030000
                NumRows = 344
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ64GB110"
                CodeMem = &HABFE
                DeviceID = &H10070000
                NumRows = 344
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ96GA006"
                CodeMem = &HFFFE
                DeviceID = &H4060000
                NumRows = 512
                CfgFileName = "PIC24FJ128GA010"
            Case "PIC24FJ96GA008"
                CodeMem = &HFFFE
                DeviceID = &H4090000
                NumRows = 512
                CfgFileName = "PIC24FJ128GA010"
            Case "PIC24FJ96GA010"
                CodeMem = &HFFFE
                DeviceID = &H40C0000
                NumRows = 512
                CfgFileName = "PIC24FJ128GA010"
            Case "PIC24FJ128GA006"
                CodeMem = &H157FE
                DeviceID = &H4070000
                NumRows = 688
                CfgFileName = "PIC24FJ128GA010"
            Case "PIC24FJ128GA008"
                CodeMem = &H157FE
                DeviceID = &H40A0000
                NumRows = 688
                CfgFileName = "PIC24FJ128GA010"
            Case "PIC24FJ128GA010"
                CodeMem = &H157FE
                DeviceID = &H40D0000
                NumRows = 688
                CfgFileName = "PIC24FJ128GA010"
            Case "PIC24FJ128GA106"
                CodeMem = &H157FE
                DeviceID = &H10080000
                NumRows = 688
                Config3Mem = CodeMem - 4
                ' GA106 and GA108 parts use PIC24FJ256GA108, while GA110 parts use
                ' PIC24FJ256GA110; every GB part uses PIC24FJ256GB110.
                CfgFileName = "PIC24FJ256GA108"
            Case "PIC24FJ128GA108"
                CodeMem = &H157FE
                DeviceID = &H100A0000
                NumRows = 688
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GA108"
            Case "PIC24FJ128GA110"
                CodeMem = &H157FE
                DeviceID = &H100E0000
                NumRows = 688
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GA110"
            Case "PIC24FJ128GB106"
                CodeMem = &H157FE
                DeviceID = &H10090000
                NumRows = 688
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ128GB108"
                CodeMem = &H157FE
                DeviceID = &H100B0000
                NumRows = 688
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ128GB110"
                CodeMem = &H157FE
                DeviceID = &H100F0000
                NumRows = 688
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ192GA106"
                CodeMem = &H20BFE
                DeviceID = &H10100000
                NumRows = 1048
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GA108"
            Case "PIC24FJ192GA108"
                CodeMem = &H20BFE
                DeviceID = &H10120000
                NumRows = 1048
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GA108"
            Case "PIC24FJ192GA110"
                CodeMem = &H20BFE
                DeviceID = &H10160000
                NumRows = 1048
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GA110"
            Case "PIC24FJ192GB106"
                CodeMem = &H20BFE
                DeviceID = &H10110000
                NumRows = 1048
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ192GB108"
                CodeMem = &H20BFE
                DeviceID = &H10130000
                NumRows = 1048
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ192GB110"
                CodeMem = &H20BFE
                DeviceID = &H10170000
                NumRows = 1048
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ256GA106"
                CodeMem = &H2ABFE
                DeviceID = &H10180000
                NumRows = 1368
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GA108"
            Case "PIC24FJ256GA108"
                CodeMem = &H2ABFE
                DeviceID = &H101A0000
                NumRows = 1368
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GA108"
            Case "PIC24FJ256GA110"
                CodeMem = &H2ABFE
                DeviceID = &H101E0000
                NumRows = 1368
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GA110"
            Case "PIC24FJ256GB106"
                CodeMem = &H2ABFE
                DeviceID = &H10190000
                NumRows = 1368
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ256GB108"
                CodeMem = &H2ABFE
                DeviceID = &H101B0000
                NumRows = 1368
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
            Case "PIC24FJ256GB110"
                CodeMem = &H2ABFE
                DeviceID = &H101F0000
                NumRows = 1368
                Config3Mem = CodeMem - 4
                CfgFileName = "PIC24FJ256GB110"
        End Select
        ' These segment-protection values apply to every FJ part, whatever case matched; only
        ' GSS_BIT is non-zero.
        CommandPIC.BSS_BIT = 0  '保護ビット BS2 - BS0
        CommandPIC.SSS_BIT = 0  '保護ビット SS2 - SS0
        CommandPIC.GSS_BIT = 1  '保護ビット GS1 - GS0
        CommandPIC.EBS_BIT = 0  '保護ビット EBS2 - EBS0
        CommandPIC.ESS_BIT = 0  '保護ビット ESS2 - ESS0
        ' The configuration words sit at the top of code memory. For CodeMem &HABFE, Config1Mem is
        ' &HABFE and Config2Mem is &HABFC, and on parts that set Config3Mem it is &HABFA.
        Config1Mem = CodeMem
        Config2Mem = CodeMem - 2
    End Sub
#End Region
#Region "PIC24FK"
    ''' <summary>
    ''' Loads PIC24FK settings. Unlike the FJ routine it resets no Config1Mem, Config2Mem,
    ''' Config3Mem or GCP command values, and it picks the protection layout from the ProtectType
    ''' that the part case sets.
    ''' </summary>
    Sub Get24FKInfo()
        DevType = "PIC"
        Dim ProgMode0 As Byte
        Select Case Writer.ProgType
            Case LVP
                ProgMode0 = Writer._MCLR_Hi + Writer._PGM_Lo
                Writer.ProgMode = ProgMode0
                Writer.All_Off = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo
            Case HVP
                ProgMode0 = Writer._HVP_En + Writer._Vpp_On + Writer._Vdd_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo
                Writer.ProgMode = ProgMode0
                Writer.All_Off = Writer._HVP_Dis + Writer._Vpp_Off + Writer._Vdd_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo
        End Select

        Core = 24

        ' Every listed FK part keeps CfgFileName equal to DevName, because no case below changes
        ' it.
        CfgFileName = DevName
        CalMem = 0
        CalMem2 = 0
        CalMemBK = 0
        BGbit = False
        DeviceIDadr = &HFF0000
        DeviceIDmask = &H3FFF0000    'revision is not checked
        UserIDadr = 0
        UserIDsize = 0
        UserIDmask = 255    'legal range 0 -> 256
        Algo = "Vdd1st"
        Tprog = 2000
        Tera = 2 * 5000
        TprogLv = 2000
        TeraLv = 2000
        Latch = &H80
        TestMem = &H7FE
        Select Case DevName
            ' The KA200 and KA201 entries set DataMem to 0 but leave DataMemAdr at whatever value
            ' it already held.
            Case "PIC24F04KA200"
                ' FK entries keep (CodeMem + 2) = NumRows × 64. Here &HAFE + 2 = 2816 = 44 × 64,
                ' unlike the 128 ratio of the FJ table, although Latch is still &H80.
                CodeMem = &HAFE
                DeviceID = &HD020000
                DataMem = 0
                NumRows = 44
                CommandPIC.ProtectType = "TABLE 3-7A"     'ブートセグメントなし、セキュリティセグメントあり
            Case "PIC24F04KA201"
                CodeMem = &HAFE
                DeviceID = &HD000000
                DataMem = 0
                NumRows = 44
                CommandPIC.ProtectType = "TABLE 3-7A"     'ブートセグメントなし、セキュリティセグメントあり
            Case "PIC24F08KA101"
                CodeMem = &H15FE
                DeviceID = &HD080000
                ' For each part with data memory, DataMemAdr + DataMem = &H7FFE00 + &H200 =
                ' &H800000.
                DataMemAdr = &H7FFE00
                DataMem = &H200
                NumRows = 88
                CommandPIC.ProtectType = "TABLE 3-7B"     'ブートセグメント、セキュリティセグメントあり
            Case "PIC24F08KA102"
                CodeMem = &H15FE
                DeviceID = &HD0A0000
                DataMemAdr = &H7FFE00
                DataMem = &H200
                NumRows = 88
                CommandPIC.ProtectType = "TABLE 3-7B"     'ブートセグメント、セキュリティセグメントあり
            Case "PIC24F16KA101"
                CodeMem = &H2BFE
                DeviceID = &HD010000
                DataMemAdr = &H7FFE00
                DataMem = &H200
                NumRows = 176
                CommandPIC.ProtectType = "TABLE 3-7B"     'ブートセグメント、セキュリティセグメントあり
            Case "PIC24F16KA102"
                CodeMem = &H2BFE
                DeviceID = &HD030000
                DataMemAdr = &H7FFE00
                DataMem = &H200
                NumRows = 176
                CommandPIC.ProtectType = "TABLE 3-7B"     'ブートセグメント、セキュリティセグメントあり
            Case "PIC24F32KA101"
                CodeMem = &H57FE
                DeviceID = &HB090000
                DataMemAdr = &H7FFE00
                DataMem = &H200
                NumRows = 352
                CommandPIC.ProtectType = "TABLE 3-7B"     'ブートセグメント、セキュリティセグメントあり
            Case "PIC24F32KA102"
                CodeMem = &H57FE
                DeviceID = &HB0B0000
                DataMemAdr = &H7FFE00
                DataMem = &H200
                NumRows = 352
                CommandPIC.ProtectType = "TABLE 3-7B"     'ブートセグメント、セキュリティセグメントあり
        End Select
        ' All protection bits start at 0. Both tables below then set GSS_BIT to 2, and the 3-7B
        ' table also sets BSS_BIT to 14 (&HE).
        CommandPIC.BSS_BIT = 0  '保護ビット FBS1 - FBS0
        CommandPIC.SSS_BIT = 0  '保護ビット FSS1 - FSS0
        CommandPIC.GSS_BIT = 0  '保護ビット BFFS1 - FSS0
        CommandPIC.EBS_BIT = 0  '保護ビット FBS3 - FBS2
        CommandPIC.ESS_BIT = 0  '保護ビット FSS3 - FSS2
        CommandPIC.EGS_BIT = 0  '保護ビット BFFS3 - BFSS2
        ' ProtectType is set only by the part cases above, so an unlisted DevName reuses the
        ' previous device's ProtectType and layout.
        Select Case CommandPIC.ProtectType
            Case "TABLE 3-7A"     'ブートセグメントなし、セキュリティセグメントあり
                ' In this table -1 marks a configuration register that the comments call
                ' unimplemented. The non-negative numbers are positions that match the ConfigName
                ' indexes below, for example FGS = 2 and ConfigName(2) = "FGS".
                CommandPIC.FBS = -1           'コンフィグレーションFBSは未実装
                CommandPIC.FSS = -1           'コンフィグレーションFSSは未実装
                CommandPIC.FGS = 2            'FGS  2バイト目の下位
                CommandPIC.FOSCSEL = 3
                CommandPIC.FOSC = 4           'FOSC 3バイト目全て
                CommandPIC.FWDT = 5           'FWDT 4バイト目全て
                CommandPIC.FPOR = 6           'FPOR 5バイト目下位
                CommandPIC.FICD = -1          'FICDは未実装
                CommandPIC.FDS = -1           'FDSは未実装
                CommandPIC.GWRP_ON = 0        'FGS  2バイト目の下位の"00b6"は書き込み保護
                CommandPIC.GWRP_OFF = 1       'FGS  2バイト目の下位の"01b6"は書き込み保護解除
                CommandPIC.GSS_BIT = 2        '(&H2)FGS  2バイト目の下位の"000(X0)b6"はユーザーコードスレーブへの書き込み保護
                ' Slots 0 to 8 label the configuration positions in the same order as the
                ' CommandPIC indexes. Slots 0 and 7 are reserved and slots 1 and 8 are
                ' unimplemented.
                ConfigName(0) = "保留"       '予約. 0にする
                ConfigName(1) = "未実装"     'FBSは未実装
                ConfigName(2) = "FGS"        'コードスレーブ保護   GWRP
                ConfigName(3) = "FOSCS.."    'システムクロック   FOSCSEL
                ConfigName(4) = "FOSC"       'システムクロック   FOSC
                ConfigName(5) = "FWDT"       'ウォッチドッグタイマー
                ConfigName(6) = "FPOR"       'パワーオンリセット
                ConfigName(7) = "保留"       '予約. 0にする
                ConfigName(8) = "未実装"     'FDSは未実装
            Case "TABLE 3-7B"     'ブートセグメント、セキュリティセグメントあり
                ' The 3-7B layout uses every position except FSS, so FBS, FICD and FDS take slots
                ' 0, 7 and 8.
                CommandPIC.FBS = 0            'FBS  1バイト目全て
                CommandPIC.FSS = -1           'コンフィグレーションFSSは未実装
                CommandPIC.FGS = 2            'FGS  2バイト目の下位２ビット
                CommandPIC.FOSCSEL = 3        'FOSCSEL 3バイト目
                CommandPIC.FOSC = 4           'FOSC 3バイト目全て
                CommandPIC.FWDT = 5           'FWDT 4バイト目全て
                CommandPIC.FPOR = 6           'FPOR 5バイト目下位
                CommandPIC.FICD = 7           'FICD 5バイト目の上位4ビット
                CommandPIC.FDS = 8            'FDSは6,7バイト目
                CommandPIC.BWRP_ON = 0        'FBS  1バイト目の下位の"00b6"は書き込み保護
                CommandPIC.BWRP_OFF = 1       'FBS  1バイト目の下位の"01b6"は書き込み保護解除
                CommandPIC.GWRP_ON = 0        'FGS  2バイト目の下位の"00b6"は書き込み保護
                CommandPIC.GWRP_OFF = 1       'FGS  2バイト目の下位の"01b6"は書き込み保護解除
                ' BSS_BIT 14 is &HE, the lower part of the first configuration byte that the
                ' comment describes.
                CommandPIC.BSS_BIT = 14       'FBS  1バイト目の下位(&HE)の"00(X0)b6"はユーザーコードメモリー、エミュレーションメモリーへの書き込み保護
                CommandPIC.GSS_BIT = 2        '(&H2)FGS  2バイト目の下位の"000(X0)b6"はユーザーコードスレーブへの書き込み保護
                ConfigName(0) = "FBS"        'ブートセグメント   BWRP
                ConfigName(1) = "未実装"     'FSSは未実装
                ConfigName(2) = "FGS"        'コードスレーブ保護   GWRP
                ConfigName(3) = "FOSCS.."    'システムクロック   FOSCSEL
                ConfigName(4) = "FOSC"       'システムクロック   FOSC
                ConfigName(5) = "FWDT"       'ウォッチドッグタイマー
                ConfigName(6) = "FPOR"       'パワーオンリセット
                ConfigName(7) = "FICD"       'デバッグ   FICD
                ConfigName(8) = "FDS"        'コードプロテクト   FDS
        End Select
    End Sub
#End Region
    '============================================================================
    '機能  : デバイスIDを再検索してデバイスを再選択する
    '引数  : なし
    '戻り値: デバイスを再選択ならたTrue，デバイス選択キャンセルならFalse
    '備考  : デバイスＩＤによりデバイスを再検索する
    '============================================================================
    Function デバイス再選択() As Boolean
        ' An empty result from デバイスＩＤ検索 exits at once; the function result was never assigned, so
        ' the Boolean default False is returned.
        If デバイスＩＤ検索() = "" Then Exit Function
        Dim ret As Integer
        ' Info tells the user that the device is probably DevNameTmp. It is shown through
        ' UpdateMsg and UpdateInfo before any decision is made.
        Info = "デバイスはおそらく " & DevNameTmp & " です！"
        UpdateMsg("N")
        UpdateInfo()

        ' These slash-joined names are not selected automatically: any of them stops the writer,
        ' asks for a manual choice from the menu and returns False.
        If DevNameTmp = "PIC16F636/639" Or DevNameTmp = "PIC18F252/2539" Or DevNameTmp = "PIC18F452/4539" _
        Or DevNameTmp = "PIC18F242/2439" Or DevNameTmp = "PIC18F442/4439" Or DevNameTmp = "PIC18F4420/4423" _
        Or DevNameTmp = "PIC18F2520/2523" Or DevNameTmp = "PIC18F2420/2423" _
        Or DevNameTmp = "PIC18F63J90/83J90" Or DevNameTmp = "PIC18F64J90/84J90" Or DevNameTmp = "PIC18F65J90/85J90" _
        Or DevNameTmp = "dsPIC33FJ12MC202/J32MC302" Or DevNameTmp = "dsPIC33FJ12GP201/J32MC304" Or DevNameTmp = "dsPIC30F5015e/33FJ32GP304" _
        Or DevNameTmp = "dsPIC30F2010/2010e" Or DevNameTmp = "dsPIC30F5011/5011e" Or DevNameTmp = "dsPIC30F5013/5013e" _
        Or DevNameTmp = "dsPIC30F2011/2011e" Or DevNameTmp = "dsPIC30F3012/3012e/33FJ64GP206" Or DevNameTmp = "dsPIC30F2012/2012e" _
        Or DevNameTmp = "dsPIC30F3013/3013e" Or DevNameTmp = "dsPIC30F4012/4012e" Or DevNameTmp = "dsPIC30F4011/4011e" _
        Or DevNameTmp = "dsPIC30F4013/4013e" Or DevNameTmp = "dsPIC30F3014/3014e" Or DevNameTmp = "dsPIC30F3010/3010e" _
        Or DevNameTmp = "dsPIC30F3011/3011e" Or DevNameTmp = "PIC24FJ64GA004/006" Then
            ' Writer.エンド runs before the message box, so the writer is stopped while the user
            ' reads the prompt.
            Writer.エンド()
            ' The first message is kept before Info is overwritten, so the box shows both lines
            ' together.
            Dim msg As String = Info
            Info = "メニューからデバイスを選択しなおしてください！"
            UpdateInfo()
            MsgBox(msg & vbCrLf & Info, MsgBoxStyle.Information)
            デバイス再選択 = False
            Exit Function
        End If
        ' Same pattern as above: the found-device line is kept, then the auto-select notice is
        ' added below it in the OK/Cancel box.
        Dim msg1 As String = Info
        Info = "デバイスを" & DevNameTmp & "に自動的に選択しなおします。"
        UpdateInfo()
        ret = MsgBox(msg1 & vbCrLf & Info, MsgBoxStyle.OkCancel)
        ' DoEvents lets the form process pending events after the modal box closes, before the
        ' result is acted on.
        System.Windows.Forms.Application.DoEvents()
        ' Cancel reports that the work was stopped and returns False, leaving DevName unchanged.
        If ret = MsgBoxResult.Cancel Then
            Info = "作業を中断しました。"
            UpdateInfo()
            UpdateMsg("N")
            デバイス再選択 = False
            Exit Function
        ElseIf ret = MsgBoxResult.Ok Then
            ' DevName is replaced before the menu is updated, so any handler that setting
            ' SelectedItem triggers already sees the new name.
            DevName = DevNameTmp
            ' The family is the one デバイスＩＤ検索 found with the name. A FamilyTmp outside these codes
            ' updates no menu list, but the function still returns True.
            Select Case FamilyTmp
                Case PIC10F
                    Main.PIC10Ffamily.SelectedItem = DevName
                Case PIC12C
                    Main.PIC12Cfamily.SelectedItem = DevName
                Case PIC12F
                    Main.PIC12Ffamily.SelectedItem = DevName
                Case PIC16F
                    Main.PIC16Ffamily.SelectedItem = DevName
                Case PIC18F
                    Main.PIC18Ffamily.SelectedItem = DevName
                Case PIC18FJ
                    Main.PIC18FJfamily.SelectedItem = DevName
                Case PIC24FJ
                    Main.PIC24FJfamily.SelectedItem = DevName
                Case PIC24FK
                    Main.PIC24FKfamily.SelectedItem = DevName
                Case dsPIC30F
                    Main.dsPIC30Ffamily.SelectedItem = DevName
                Case dsPIC33F
                    Main.dsPIC33Ffamily.SelectedItem = DevName
            End Select
            ' Pending UI events from the menu change are processed before any file reload.
            System.Windows.Forms.Application.DoEvents()
            ' The file is reloaded only when a file name is set and the write-in-progress flag is
            ' on; otherwise the function goes straight to returning True.
            If FileOpenSave.ファイル名 <> "" Then
                If Main.書き込み中フラグ Then
                    ' If the reload fails the function returns False, though DevName and the menu
                    ' selection have already been changed.
                    If Not Main.ファイルを読み込む() Then
                        デバイス再選択 = False
                        Exit Function
                    End If
                End If
            End If
            デバイス再選択 = True
        End If
    End Function
End Module
End Namespace
