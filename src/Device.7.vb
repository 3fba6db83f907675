' Fills the module's shared device-description variables for the part named in DevName:
' Get18FKInfo handles PIC18 K-series names and Get30FInfo handles dsPIC30F names. Each sub first
' builds the pin-state masks ProgMode and All_Off from ProgType. It then writes family-wide
' defaults (core width, ID addresses, timings, algorithm names), overrides sizes and IDs in a
' Select on DevName, and finally derives dependent values. DevName and ProgType must be set before
' either call. Neither sub returns anything, and a name matching no Case leaves the previous
' device's per-device values in place.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace PICProg4U
Partial Module Device
	
	'デバイス情報

	Public Sub Get18FKInfo()

        ' Every value written before the DevName Select is a default that some Cases override, so
        ' a default has to stay above the Select for those overrides to take effect.
        DevType = "PIC"

        ' For any ProgType other than LVP or HVP, ProgMode and All_Off keep their previous values.
        ' With 16, this family drives PGM high together with MCLR, while Get30FInfo drives PGM
        ' low.
        Select Case ProgType
            Case LVP
                ProgMode = _MCLR_Hi + _PGM_Hi
                All_Off = _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
            Case HVP
                ' HVP enables the high-voltage path and switches Vpp and Vdd on with data and
                ' clock low, and All_Off reverses each of these states; the HVP values are the
                ' same in Get30FInfo.
                ProgMode = _HVP_En + _Vpp_On + _Vdd_On + _MCLR_Hi + _PGM_Lo + _Data_Lo + _Clock_Lo
                All_Off = _HVP_Dis + _Vpp_Off + _Vdd_Off + _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
        End Select


        ' Core tells the families apart: 16 here, 24 in Get30FInfo.
        Core = 16
        ' CfgFileName defaults to the device's own name; the LF parts and several K20 parts
        ' replace it below with another part's name, so one CfgFileName serves several devices.
        CfgFileName = DevName
        ' The S suffix makes &H35 a Short literal.
        HW = &H35S

        ' CalMem, CalMem2, CalMemBK and BGbit are reset here, so values left by the previously
        ' selected device cannot carry over.
        CalMem = Nothing
        CalMem2 = Nothing
        CalMemBK = Nothing
        BGbit = False

        DeviceIDadr = &H3FFFFE
        ' Applied with And, &HFFE0 clears the low five bits of a 16-bit value and keeps the upper
        ' eleven.
        DeviceIDmask = &HFFE0
        UserIDadr = &H200000
        UserIDsize = 8
        UserIDmask = &HF
        UserIDUpper = &HF0
        Algo = "Vdd1st"

        ' TprogD's default of 4000 is raised to 5000 by the four K50 Cases and by the 18F23K20
        ' through 18F26K20 Cases; the 4x K20 and K22 parts keep 4000.
        Tprog = 1000 : TprogC = 5000 : TprogD = 4000
        Tera = 10000
        ' TprogLv copies Tprog only after Tprog is assigned, so it is 1000; placed above the Tprog
        ' assignment it would copy the previous device's value.
        TprogLv = Tprog
        TeraLv = 1000
        EraseAlgo = "Write0F8Fh"

        ' All block boundaries are zeroed first because each Case sets only the blocks its part
        ' has: the &H1FFF and &H3FFF parts set Block0 and Block1, the &H7FFF and &HFFFF parts also
        ' set Block2 and Block3, and Block4 to Block7 stay 0 for every part here.
        BootBlock = 0 : Block0 = 0 : Block1 = 0 : Block2 = 0 : Block3 = 0 : Block4 = 0 : Block5 = 0 : Block6 = 0 : Block7 = 0


        ' There is no Case Else, so an unlisted name keeps the previous CodeMem, DataMem, TestMem,
        ' Latch and ID bytes, and DeviceID is rebuilt from those. In each Case the last block
        ' boundary equals CodeMem, e.g. 18F25K20 has Block3 = &H7FFF = CodeMem.
        Select Case DevName
            Case "PIC18F13K22"
                CodeMem = &H1FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &H40 : DevID2 = &H4F
                BootBlock = &H0& : Block0 = &HFFF& : Block1 = &H1FFF&
                ' Latch follows code size: the K22 and K50 parts use 8 for &H1FFF and 16 for
                ' &H3FFF, while the K20 parts use 16, 32, 32 and 64 for &H1FFF, &H3FFF, &H7FFF and
                ' &HFFFF.
                Latch = 8
            Case "PIC18LF13K22"
                ' Each LF Case matches its F counterpart except for DevID1 (here &H80 against
                ' &H40) and a CfgFileName that points at the F part.
                CodeMem = &H1FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &H80 : DevID2 = &H4F
                CfgFileName = "PIC18F13K22"
                BootBlock = &H0& : Block0 = &HFFF& : Block1 = &H1FFF&
                Latch = 8
            Case "PIC18F14K22"
                CodeMem = &H3FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &H20 : DevID2 = &H4F
                BootBlock = &H0& : Block0 = &H1FFF& : Block1 = &H3FFF&
                Latch = 16
            Case "PIC18LF14K22"
                CodeMem = &H3FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &H60 : DevID2 = &H4F
                CfgFileName = "PIC18F14K22"
                BootBlock = &H0& : Block0 = &H1FFF& : Block1 = &H3FFF&
                Latch = 16
            Case "PIC18F13K50"
                CodeMem = &H1FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &H40 : DevID2 = &H47
                BootBlock = &H0& : Block0 = &HFFF& : Block1 = &H1FFF& : TprogD = 5000
                Latch = 8
            Case "PIC18LF13K50"
                CodeMem = &H1FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &H0& : DevID2 = &H47
                CfgFileName = "PIC18F13K50"
                BootBlock = &H0& : Block0 = &HFFF& : Block1 = &H1FFF& : TprogD = 5000
                Latch = 8
            Case "PIC18F14K50"
                CodeMem = &H3FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &H60 : DevID2 = &H47
                BootBlock = &H0& : Block0 = &H1FFF& : Block1 = &H3FFF& : TprogD = 5000
                Latch = 16
            Case "PIC18LF14K50"
                CodeMem = &H3FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &H20 : DevID2 = &H47
                CfgFileName = "PIC18F14K50"
                BootBlock = &H0& : Block0 = &H1FFF& : Block1 = &H3FFF& : TprogD = 5000
                Latch = 16
            Case "PIC18F23K20"
                CodeMem = &H1FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &HE0 : DevID2 = &H20
                CfgFileName = "PIC18F44K20"
                ' BootBlock is nonzero only in the K20 Cases: &H1FF for the &H1FFF-sized parts and
                ' &H7FF for the larger ones; the K22 and K50 parts keep the 0 default.
                BootBlock = &H1FF& : Block0 = &HFFF& : Block1 = &H1FFF& : TprogD = 5000
                Latch = 16
            Case "PIC18F23K22"
                ' The 18F23K22 Case assigns exactly the values of the 18F23K20 Case, so both give
                ' DeviceID &H20E0.
                CodeMem = &H1FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &HE0 : DevID2 = &H20
                CfgFileName = "PIC18F44K20"
                BootBlock = &H1FF& : Block0 = &HFFF& : Block1 = &H1FFF& : TprogD = 5000
                Latch = 16
            Case "PIC18F24K20"
                CodeMem = &H3FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &HA0 : DevID2 = &H20
                CfgFileName = "PIC18F44K20"
                BootBlock = &H7FF& : Block0 = &H1FFF& : Block1 = &H3FFF& : TprogD = 5000
                Latch = 32
            Case "PIC18F25K20"
                CodeMem = &H7FFF& : DataMem = &HFF : TestMem = &H3F : DevID1 = &H60 : DevID2 = &H20
                CfgFileName = "PIC18F45K20"
                BootBlock = &H7FF& : Block0 = &H1FFF& : Block1 = &H3FFF& : Block2 = &H5FFF& : Block3 = &H7FFF& : TprogD = 5000
                Latch = 32
            Case "PIC18F26K20"
                ' DataMem rises to &H3FF only for the two &HFFFF parts, 18F26K20 and 18F46K20.
                CodeMem = &HFFFF& : DataMem = &H3FF : TestMem = &H3F : DevID1 = &H20 : DevID2 = &H20
                CfgFileName = "PIC18F46K20"
                BootBlock = &H7FF& : Block0 = &H3FFF& : Block1 = &H7FFF& : Block2 = &HBFFF& : Block3 = &HFFFF& : TprogD = 5000
                Latch = 64
            Case "PIC18F43K20"
                ' The 4x K20 parts use TestMem &HBF, where every other Case uses &H3F.
                CodeMem = &H1FFF& : DataMem = &HFF : TestMem = &HBF : DevID1 = &HC0 : DevID2 = &H20
                CfgFileName = "PIC18F44K20"
                BootBlock = &H1FF& : Block0 = &HFFF& : Block1 = &H1FFF&
                Latch = 16
            Case "PIC18F44K20"
                ' 18F44K20 and 18F45K20 keep CfgFileName = DevName, and the 2x and 43K20 parts
                ' point at these two names.
                CodeMem = &H3FFF& : DataMem = &HFF : TestMem = &HBF : DevID1 = &H80 : DevID2 = &H20
                BootBlock = &H7FF& : Block0 = &H1FFF& : Block1 = &H3FFF&
                Latch = 32
            Case "PIC18F45K20"
                CodeMem = &H7FFF& : DataMem = &HFF : TestMem = &HBF : DevID1 = &H40 : DevID2 = &H20
                BootBlock = &H7FF& : Block0 = &H1FFF& : Block1 = &H3FFF& : Block2 = &H5FFF& : Block3 = &H7FFF&
                Latch = 32
            Case "PIC18F46K20"
                CodeMem = &HFFFF& : DataMem = &H3FF : TestMem = &HBF : DevID1 = &H0& : DevID2 = &H20
                BootBlock = &H7FF& : Block0 = &H3FFF& : Block1 = &H7FFF& : Block2 = &HBFFF& : Block3 = &HFFFF&
                Latch = 64
        End Select

        ' DevID2 becomes the high byte: PIC18F13K22 gives &H4F * 256 + &H40 = &H4F40, and
        ' PIC18LF13K50, whose DevID1 is 0, gives &H4700.
        DeviceID = DevID2 * 256 + DevID1

    End Sub

    Public Sub Get30FInfo()

        ' Follows the same default-then-override order as Get18FKInfo, but each Case assigns
        ' DeviceID directly, and a second Select then lays out the configuration registers from
        ' the ProtectType the Case chose.
        DevType = "PIC"

        Select Case ProgType
            Case LVP
                ProgMode = _MCLR_Hi + _PGM_Lo
                All_Off = _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
            Case HVP
                ProgMode = _HVP_En + _Vpp_On + _Vdd_On + _MCLR_Hi + _PGM_Lo + _Data_Lo + _Clock_Lo
                All_Off = _HVP_Dis + _Vpp_Off + _Vdd_Off + _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
        End Select

        Core = 24
        CfgFileName = DevName
        HW = &H24S

        CalMem = Nothing
        CalMem2 = Nothing
        CalMemBK = Nothing
        BGbit = False

        DeviceIDadr = &HFF0000
        DeviceIDmask = &HFFF0000
        UserIDadr = &H8005C0
        UserIDsize = 64
        UserIDmask = &HFF
        Algo = "Vdd1st"

        ' Tera's default of 10000 is raised in the dsPIC30F2011 Case (20000) and the 3010/3011
        ' Cases (30000), so it must stay above the Select. TprogLv and TeraLv are fixed at 2000
        ' for every part.
        Tprog = 2000
        Tera = 10000
        TprogLv = 2000
        TeraLv = 2000
        ' 30 * 49 = 1470 for every part; no Case overrides TestMem.
        TestMem = 30 * 49

        CP_ERROR = -1
        ' There is no Case Else, so an unlisted name keeps the previous device's values, including
        ' ProtectType, and the following Select reapplies that layout. In every Case, CodeMem + 2
        ' equals 64 * NumRows, e.g. &H1FFE + 2 = 8192 = 64 * 128.
        Select Case DevName
            Case "dsPIC30F1010"
                ' Parts without data memory set DataMemAdr, DataMem and NumDataRows to 0.
                CodeMem = &HFFE : DataMemAdr = 0 : DataMem = 0 : DeviceID = &H4040000 : NumRows = 64 : NumDataRows = 0
                ProtectType = "TABLE 5-3"
            Case "dsPIC30F2010"
                ' DataMem is the span from DataMemAdr up to &H800000, so DataMemAdr has to be
                ' assigned earlier on the same line. &H7FFC00 gives &H400 (1024), &H7FF800 gives
                ' &H800 (2048) and &H7FF000 gives &H1000 (4096), which is 32 * NumDataRows in each
                ' case (32, 64, 128).
                CodeMem = &H1FFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H400000 : NumRows = 128 : NumDataRows = 32
                ProtectType = "TABLE 5-8"
            Case "dsPIC30F2011"
                CodeMem = &H1FFE : DataMemAdr = 0 : DataMem = 0 : DeviceID = &H2400000 : Tera = 20000 : NumRows = 128 : NumDataRows = 0
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F2012"
                CodeMem = &H1FFE : DataMemAdr = 0 : DataMem = 0 : DeviceID = &H2410000 : NumRows = 128 : NumDataRows = 0
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F2020"
                CodeMem = &H1FFE : DataMemAdr = 0 : DataMem = 0 : DeviceID = &H4000000 : NumRows = 128 : NumDataRows = 0
                ProtectType = "TABLE 5-3"
            Case "dsPIC30F2021"
                CodeMem = &H1FFE : DataMemAdr = 0 : DataMem = 0 : DeviceID = &H4010000 : NumRows = 128 : NumDataRows = 0
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F2023"
                CodeMem = &H1FFE : DataMemAdr = 0 : DataMem = 0 : DeviceID = &H4030000 : NumRows = 128 : NumDataRows = 0
                ProtectType = "TABLE 5-3"
            Case "dsPIC30F3010"
                CodeMem = &H3FFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1C00000 : Tera = 30000 : NumRows = 256 : NumDataRows = 32
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F3011"
                CodeMem = &H3FFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1C10000 : Tera = 30000 : NumRows = 256 : NumDataRows = 32
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F3012"
                CodeMem = &H3FFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &HC10000 : NumRows = 256 : NumDataRows = 32
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F3013"
                CodeMem = &H3FFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &HC30000 : NumRows = 256 : NumDataRows = 32
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F3014"
                CodeMem = &H3FFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1600000 : NumRows = 256 : NumDataRows = 32
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F4011"
                CodeMem = &H7FFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1010000 : NumRows = 512 : NumDataRows = 32
                ProtectType = "TABLE 5-8"
            Case "dsPIC30F4012"
                CodeMem = &H7FFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1000000 : NumRows = 512 : NumDataRows = 32
                ProtectType = "TABLE 5-8"
            Case "dsPIC30F4013"
                CodeMem = &H7FFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1410000 : NumRows = 512 : NumDataRows = 32
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F5011"
                CodeMem = &HAFFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H800000 : NumRows = 704 : NumDataRows = 32
                ProtectType = "TABLE 5-9"
            Case "dsPIC30F5013"
                CodeMem = &HAFFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H810000 : NumRows = 704 : NumDataRows = 32
                ProtectType = "TABLE 5-9"
            Case "dsPIC30F5015"
                CodeMem = &HAFFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H2001000 : NumRows = 704 : NumDataRows = 32
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F5016"
                CodeMem = &HAFFE : DataMemAdr = &H7FFC00 : DataMem = &H800000 - DataMemAdr : DeviceID = &H2011000 : NumRows = 704 : NumDataRows = 32
                ProtectType = "TABLE 5-10"
            Case "dsPIC30F6010"
                CodeMem = &H17FFE : DataMemAdr = &H7FF000 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1880000 : NumRows = 1536 : NumDataRows = 128
                ProtectType = "TABLE 5-8"
            Case "dsPIC30F6010A"
                ' Each A-suffixed part matches its base part in sizes and row counts and differs
                ' only in DeviceID and a TABLE 5-11 ProtectType instead of TABLE 5-8.
                CodeMem = &H17FFE : DataMemAdr = &H7FF000 : DataMem = &H800000 - DataMemAdr : DeviceID = &H2810000 : NumRows = 1536 : NumDataRows = 128
                ProtectType = "TABLE 5-11"
            Case "dsPIC30F6011"
                CodeMem = &H15FFE : DataMemAdr = &H7FF800 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1920000 : NumRows = 1408 : NumDataRows = 64
                ProtectType = "TABLE 5-8"
            Case "dsPIC30F6011A"
                CodeMem = &H15FFE : DataMemAdr = &H7FF800 : DataMem = &H800000 - DataMemAdr : DeviceID = &H2C00000 : NumRows = 1408 : NumDataRows = 64
                ProtectType = "TABLE 5-11"
            Case "dsPIC30F6012"
                CodeMem = &H17FFE : DataMemAdr = &H7FF000 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1930000 : NumRows = 1536 : NumDataRows = 128
                ProtectType = "TABLE 5-8"
            Case "dsPIC30F6012A"
                CodeMem = &H17FFE : DataMemAdr = &H7FF000 : DataMem = &H800000 - DataMemAdr : DeviceID = &H2C20000 : NumRows = 1536 : NumDataRows = 128
                ProtectType = "TABLE 5-11"
            Case "dsPIC30F6013"
                CodeMem = &H15FFE : DataMemAdr = &H7FF800 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1970000 : NumRows = 1408 : NumDataRows = 64
                ProtectType = "TABLE 5-8"
            Case "dsPIC30F6013A"
                CodeMem = &H15FFE : DataMemAdr = &H7FF800 : DataMem = &H800000 - DataMemAdr : DeviceID = &H2C10000 : NumRows = 1408 : NumDataRows = 64
                ProtectType = "TABLE 5-11"
            Case "dsPIC30F6014"
                CodeMem = &H17FFE : DataMemAdr = &H7FF000 : DataMem = &H800000 - DataMemAdr : DeviceID = &H1980000 : NumRows = 1536 : NumDataRows = 128
                ProtectType = "TABLE 5-8"
            Case "dsPIC30F6014A"
                CodeMem = &H17FFE : DataMemAdr = &H7FF000 : DataMem = &H800000 - DataMemAdr : DeviceID = &H2C30000 : NumRows = 1536 : NumDataRows = 128
                ProtectType = "TABLE 5-11"
            Case "dsPIC30F6015"
                CodeMem = &H17FFE : DataMemAdr = &H7FF000 : DataMem = &H800000 - DataMemAdr : DeviceID = &H2800000 : NumRows = 1536 : NumDataRows = 128
                ProtectType = "TABLE 5-11"
        End Select

        ' The five bit values are zeroed first because only TABLE 5-3, 5-9 and 5-11 assign them.
        ' TABLE 5-8 and 5-10 leave all five at 0, and TABLE 5-3 sets only BSS_BIT and GSS_BIT.
        BSS_BIT = 0 : SSS_BIT = 0 : GSS_BIT = 0 : EBS_BIT = 0 : ESS_BIT = 0
        ' Each branch gives every register variable its slot index, or -1 where that layout has no
        ' such register, and fills ConfigName(0) through ConfigName(8) with the labels for the
        ' same nine slots, blank where unused. ConfigName therefore needs at least index 8.
        Select Case ProtectType
            Case "TABLE 5-3"
                ' Here each index matches its ConfigName slot: FBS 0, FGS 2, FOSCSEL 3, FOSC 4,
                ' FWDT 5, FPOR 6 and FICD 7. Slot 1 is labelled unimplemented, and FBORPOR, FSS
                ' and FDS are -1.
                FOSC = 4 : FWDT = 5 : FBORPOR = -1 : FBS = 0 : FSS = -1 : FGS = 2
                FICD = 7 : FDS = -1 : FOSCSEL = 3 : FPOR = 6
                ' This branch uses 0 for on and 1 for off in the separate BWRP and GWRP values,
                ' and it does not assign the GCP_ values, which keep whatever they held before.
                BWRP_ON = 0 : BWRP_OFF = 1 : GWRP_ON = 0 : GWRP_OFF = 1
                BSS_BIT = 14 : GSS_BIT = 6
                ConfigName(0) = "FBS"
                ConfigName(1) = "未実装"
                ConfigName(2) = "FGS"
                ConfigName(3) = "FOSCS.."
                ConfigName(4) = "FOSC"
                ConfigName(5) = "FWDT"
                ConfigName(6) = "FPOR"
                ConfigName(7) = "FICD"
                ConfigName(8) = ""
            Case "TABLE 5-8"
                ' TABLE 5-8 and TABLE 5-10 assign identical values: FOSC, FWDT and FBORPOR at 0 to
                ' 2, FGS 5, FICD 6, and -1 for FBS, FSS, FDS, FOSCSEL and FPOR.
                FOSC = 0 : FWDT = 1 : FBORPOR = 2 : FBS = -1 : FSS = -1 : FGS = 5
                FICD = 6 : FDS = -1 : FOSCSEL = -1 : FPOR = -1
                ' One value from 0 to 3 combines the two protections: 3 for both off, 2 and 1 for
                ' one of them on, and 0 for both on. The BWRP, SWRP and bit values are not
                ' assigned here.
                GCP_GWRP_OFF = 3 : GWRP_ON = 2 : GCP_ON = 1 : GCP_GWRP_ON = 0
                ConfigName(0) = "FOSC"
                ConfigName(1) = "FWDT"
                ConfigName(2) = "FBORP.."
                ConfigName(3) = "FBS"
                ConfigName(4) = "FSS"
                ConfigName(5) = "FGS"
                ConfigName(6) = "FICD"
                ConfigName(7) = ""
                ConfigName(8) = ""
            Case "TABLE 5-9"
                ' TABLE 5-9 and TABLE 5-11 assign identical values, with FOSC through FICD at 0 to
                ' 6 matching ConfigName slots 0 to 6.
                FOSC = 0 : FWDT = 1 : FBORPOR = 2 : FBS = 3 : FSS = 4 : FGS = 5
                FICD = 6 : FDS = -1 : FOSCSEL = -1 : FPOR = -1
                BWRP_ON = 0 : BWRP_OFF = 1
                SWRP_ON = 0 : SWRP_OFF = 1
                ' EBS_BIT and ESS_BIT get 256 and 768 only in TABLE 5-9 and 5-11, and SSS_BIT
                ' equals BSS_BIT at 14.
                GWRP_ON = 0 : GWRP_OFF = 1 : BSS_BIT = 14 : SSS_BIT = 14 : GSS_BIT = 6 : EBS_BIT = 256 : ESS_BIT = 768
                ConfigName(0) = "FOSC"
                ConfigName(1) = "FWDT"
                ConfigName(2) = "FBORP.."
                ConfigName(3) = "FBS"
                ConfigName(4) = "FSS"
                ConfigName(5) = "FGS"
                ConfigName(6) = "FICD"
                ConfigName(7) = ""
                ConfigName(8) = ""
            Case "TABLE 5-10"
                FOSC = 0 : FWDT = 1 : FBORPOR = 2 : FBS = -1 : FSS = -1 : FGS = 5
                FICD = 6 : FDS = -1 : FOSCSEL = -1 : FPOR = -1
                GCP_GWRP_OFF = 3 : GWRP_ON = 2 : GCP_ON = 1 : GCP_GWRP_ON = 0
                ConfigName(0) = "FOSC"
                ConfigName(1) = "FWDT"
                ConfigName(2) = "FBORP.."
                ConfigName(3) = "FBS"
                ConfigName(4) = "FSS"
                ConfigName(5) = "FGS"
                ConfigName(6) = "FICD"
                ConfigName(7) = ""
                ConfigName(8) = ""
            Case "TABLE 5-11"
                ' Same register indexes, protection values and bit values as TABLE 5-9.
                FOSC = 0 : FWDT = 1 : FBORPOR = 2 : FBS = 3 : FSS = 4 : FGS = 5
                FICD = 6 : FDS = -1 : FOSCSEL = -1 : FPOR = -1
                BWRP_ON = 0 : BWRP_OFF = 1
                SWRP_ON = 0 : SWRP_OFF = 1
                GWRP_ON = 0 : GWRP_OFF = 1 : BSS_BIT = 14 : SSS_BIT = 14 : GSS_BIT = 6 : EBS_BIT = 256 : ESS_BIT = 768
                ConfigName(0) = "FOSC"
                ConfigName(1) = "FWDT"
                ConfigName(2) = "FBORP.."
                ConfigName(3) = "FBS"
                ConfigName(4) = "FSS"
                ConfigName(5) = "FGS"
                ConfigName(6) = "FICD"
                ConfigName(7) = ""
                ConfigName(8) = ""

        End Select
    End Sub

End Module
End Namespace
