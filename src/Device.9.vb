' Fills the shared device settings for the selected PIC24H part from DevName and ProgType. It
' first picks signal-line masks for the programming mode, then sets defaults common to the family.
' A per-device Select then sets code memory end, test memory, device ID, row count, config file
' name and protect table. A final Select on that table sets the config register indices, protect
' bit values and display names. The steps depend on order: the device Select overrides the default
' CfgFileName, and the last Select reads the ProtectType that the device Select set.
Namespace PICProg4U
Partial Module Device



    'PIC24H
    '***************************************************
    Public Sub Get24HInfo()

        ' Marks the part as the PIC family for the rest of the program; it is set before any
        ' branch, so it holds even when DevName matches no case below.
        DevType = "PIC"

        '信号線のビットをセット
        '------------------------------------------------
        Select Case ProgType
            Case LVP
                ' Low-voltage entry only drives MCLR high with PGM low, and All_Off pulls MCLR,
                ' PGM, data and clock low. The masks are added together, so they combine as
                ' intended only when each constant is a separate bit.
                ProgMode = _MCLR_Hi + _PGM_Lo
                All_Off = _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
            Case HVP
                ' High-voltage mode also switches the HVP enable, Vpp and Vdd lines, so All_Off
                ' must turn those off as well as driving the logic lines low.
                ProgMode = _HVP_En + _Vpp_On + _Vdd_On + _MCLR_Hi + _PGM_Lo + _Data_Lo + _Clock_Lo
                All_Off = _HVP_Dis + _Vpp_Off + _Vdd_Off + _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
        End Select

        ' Core number 24 selects the 24-bit-core handling used for this family.
        Core = 24

        ' Default config file name; most cases below replace it with a shared file, but 128GP302,
        ' 128GP304 and 128GP802 set none and so keep DevName.
        CfgFileName = DevName

        ' Family defaults. TestMem is replaced in every device case, while the ID, timing and
        ' latch values stay as set here.
        DataMemAdr = &H0
        DataMem = 0
        TestMem = &H10
        CalMem = &H807FE
        CalMem2 = 0
        CalMemBK = 0
        BGbit = False
        DeviceIDadr = &HFF0000
        ' The mask keeps the upper 16 bits of a 32-bit value, such as the &H80A0 part of
        ' &H80A0000.
        DeviceIDmask = &HFFFF0000
        UserIDadr = &HF80010
        ' The user ID area is eight words starting at UserIDadr.
        UserIDsize = 8      '8word
        UserIDmask = 255
        Algo = "Vdd1st"
        ' Programming and erase times are given separately for the high-voltage and low-voltage
        ' paths.
        Tprog = 2000
        Tera = 10000
        TprogLv = 2000
        TeraLv = 2000
        ' The latch size of &H80 matches the row math below: in every case, CodeMem + 2 equals
        ' NumRows × &H80. For example, &H1FFE + 2 = &H2000 = 8192 = 64 × 128, and &H2ABFE + 2 =
        ' &H2AC00 = 175104 = 1368 × 128.
        Latch = &H80

        ' If DevName matches no case, CodeMem, DeviceID, NumRows and ProtectType are not assigned
        ' here, and the final Select uses whatever ProtectType already held.
        Select Case DevName
            Case "PIC24HJ12GP201"
                CodeMem = &H1FFE
                TestMem = &H7FE
                DeviceID = &H80A0000
                NumRows = 64
                CfgFileName = "PIC24HJ12GP202"
                ' The 12K to 32K parts use TABLE 3-3, which has no secondary segment, and the
                ' larger parts use TABLE 3-4.
                CommandPIC.ProtectType = "TABLE 3-3"
            Case "PIC24HJ12GP202"
                CodeMem = &H1FFE
                TestMem = &H7FE
                DeviceID = &H80B0000
                NumRows = 64
                CfgFileName = "PIC24HJ12GP202"
                CommandPIC.ProtectType = "TABLE 3-3"

            Case "PIC24HJ16GP304"
                CodeMem = &H2BFE
                TestMem = &HFFE
                DeviceID = &HF170000
                NumRows = 88
                CfgFileName = "PIC24HJ16GP304"
                CommandPIC.ProtectType = "TABLE 3-3"

            Case "PIC24HJ32GP202"
                CodeMem = &H57FE
                TestMem = &HFFE
                DeviceID = &HF1D0000
                NumRows = 176
                CfgFileName = "PIC24HJ32GP204"
                CommandPIC.ProtectType = "TABLE 3-3"
            Case "PIC24HJ32GP204"
                CodeMem = &H57FE
                TestMem = &HFFE
                DeviceID = &HF1F0000
                NumRows = 176
                CfgFileName = "PIC24HJ32GP204"
                CommandPIC.ProtectType = "TABLE 3-3"
            Case "PIC24HJ32GP302"
                CodeMem = &H57FE
                TestMem = &HFFE
                DeviceID = &H6450000
                NumRows = 176
                CfgFileName = "PIC24HJ32GP304"
                CommandPIC.ProtectType = "TABLE 3-3"
            Case "PIC24HJ32GP304"
                CodeMem = &H57FE
                TestMem = &HFFE
                DeviceID = &H6470000
                NumRows = 176
                CfgFileName = "PIC24HJ32GP304"
                CommandPIC.ProtectType = "TABLE 3-3"

            Case "PIC24HJ64GP202"
                CodeMem = &HABFE
                TestMem = &HFFE
                DeviceID = &H6550000
                NumRows = 344
                CfgFileName = "PIC24HJ128GP504"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ64GP204"
                CodeMem = &HABFE
                TestMem = &HFFE
                DeviceID = &H6570000
                NumRows = 344
                CfgFileName = "PIC24HJ128GP504"
                CommandPIC.ProtectType = "TABLE 3-4"
            ' A plain name and its A suffix share one case, and so share a device ID, when the IDs
            ' are the same.
            Case "PIC24HJ64GP206", "PIC24HJ64GP206A"
                CodeMem = &HABFE
                TestMem = &HFFE
                DeviceID = &H413000
                NumRows = 344
                CfgFileName = "PIC24HJ64GP510"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ64GP210", "PIC24HJ64GP210A"
                CodeMem = &HABFE
                TestMem = &HFFE
                DeviceID = &H473000
                NumRows = 344
                CfgFileName = "PIC24HJ64GP510"
                CommandPIC.ProtectType = "TABLE 3-4"

            Case "PIC24HJ64GP502"
                CodeMem = &HABFE
                TestMem = &HFFE
                DeviceID = &H6750000
                NumRows = 344
                CfgFileName = "PIC24HJ128GP504"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ64GP504"
                CodeMem = &HABFE
                TestMem = &HFFE
                DeviceID = &H6770000
                NumRows = 344
                CfgFileName = "PIC24HJ128GP504"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ64GP506", "PIC24HJ64GP506A"
                CodeMem = &HABFE
                TestMem = &HFFE
                DeviceID = &H493000
                NumRows = 344
                CfgFileName = "PIC24HJ64GP510"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ64GP510", "PIC24HJ64GP510A"
                CodeMem = &HABFE
                TestMem = &HFFE
                DeviceID = &H4B3000
                NumRows = 344
                CfgFileName = "PIC24HJ64GP510"
                CommandPIC.ProtectType = "TABLE 3-4"

            Case "PIC24HJ128GP202"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H6650000
                NumRows = 688
                CfgFileName = "PIC24HJ128GP504"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP204"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H6670000
                NumRows = 688
                CfgFileName = "PIC24HJ128GP504"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP206", "PIC24HJ128GP206A"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H5D3000
                NumRows = 688
                CfgFileName = "PIC24HJ256GP610"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP210", "PIC24HJ128GP210A"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H5F3000
                NumRows = 688
                CfgFileName = "PIC24HJ256GP610"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP302"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H650000
                NumRows = 688
                ' No CfgFileName is set here, so the default from DevName is used.
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP304"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H660000
                NumRows = 688
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP306", "PIC24HJ128GP306A"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H653000
                NumRows = 688
                CfgFileName = "PIC24HJ256GP610"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP310", "PIC24HJ128GP310A"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H673000
                NumRows = 688
                CfgFileName = "PIC24HJ256GP610"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP502"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H67D0000
                NumRows = 688
                CfgFileName = "PIC24HJ128GP504"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP504"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H67F0000
                NumRows = 688
                CfgFileName = "PIC24HJ128GP504"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP506", "PIC24HJ128GP506A"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H613000
                NumRows = 688
                CfgFileName = "PIC24HJ256GP610"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP510", "PIC24HJ128GP510A"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H633000
                NumRows = 688
                CfgFileName = "PIC24HJ256GP610"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ128GP802"
                CodeMem = &H157FE
                TestMem = &HFFE
                DeviceID = &H6D0000
                NumRows = 688
                CommandPIC.ProtectType = "TABLE 3-4"

            Case "PIC24HJ256GP206"
                CodeMem = &H2ABFE
                TestMem = &HFFE
                DeviceID = &H713000
                NumRows = 1368
                CfgFileName = "PIC24HJ256GP610"
                CommandPIC.ProtectType = "TABLE 3-4"
            ' This A variant has its own case because its device ID and config file differ from
            ' the plain 256GP206.
            Case "PIC24HJ256GP206A"
                CodeMem = &H2ABFE
                TestMem = &HFFE
                DeviceID = &H7713000
                NumRows = 1368
                CfgFileName = "PIC24HJ256GP610A"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ256GP210"
                CodeMem = &H2ABFE
                TestMem = &HFFE
                DeviceID = &H733000
                NumRows = 1368
                CfgFileName = "PIC24HJ256GP610"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ256GP210A"
                CodeMem = &H2ABFE
                TestMem = &HFFE
                DeviceID = &H7733000
                NumRows = 1368
                CfgFileName = "PIC24HJ256GP610A"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ256GP610"
                CodeMem = &H2ABFE
                TestMem = &HFFE
                DeviceID = &H7B3000
                NumRows = 1368
                CfgFileName = "PIC24HJ256GP610"
                CommandPIC.ProtectType = "TABLE 3-4"
            Case "PIC24HJ256GP610A"
                CodeMem = &H2ABFE
                TestMem = &HFFE
                DeviceID = &H77B3000
                NumRows = 1368
                CfgFileName = "PIC24HJ256GP610A"
                CommandPIC.ProtectType = "TABLE 3-4"
        End Select

        ' The segment bits are cleared before the table is chosen. EBS_BIT and ESS_BIT are never
        ' set again in this routine, and all five stay zero if ProtectType matches neither table.
        BSS_BIT = &H0
        SSS_BIT = &H0
        GSS_BIT = &H0
        EBS_BIT = 0
        ESS_BIT = &H0

        ' Each register name is given an index into ConfigName, and the two tables differ only in
        ' the FSS slot.
        Select Case CommandPIC.ProtectType

            Case "TABLE 3-3"

                CommandPIC.FBS = 0
                ' FSS = -1 marks that this table has no secondary segment register, and slot 1 of
                ' ConfigName is labelled as unimplemented.
                CommandPIC.FSS = -1
                CommandPIC.FGS = 2
                CommandPIC.FOSCSEL = 3
                CommandPIC.FOSC = 4
                CommandPIC.FWDT = 5
                CommandPIC.FPOR = 6
                CommandPIC.FICD = 7

                'フラッシュメモリボクセグメントのコードプロテクト
                BWRP_ON = &H0
                ' Protection is active low here: 0 turns boot segment write protect on and 1 turns
                ' it off.
                BWRP_OFF = &H1

                'フラッシュメモリジェネラルセグメントのコードプロテクト
                GWRP_ON = &H0
                ' The same active-low rule applies to the general segment. SWRP values are not set
                ' in this table, so they keep their earlier values.
                GWRP_OFF = &H1

                'ボクセグメントの初期値
                BSS_BIT = &HE

                'ジェネラルセグメントの初期値
                GSS_BIT = &H6

                ' These labels follow the index order of the FBS to FICD assignments above, and
                ' slot 8 is left empty.
                ConfigName(0) = "FBS"
                ConfigName(1) = "未実装"
                ConfigName(2) = "FGS"
                ConfigName(3) = "FOSCS.."
                ConfigName(4) = "FOSC"
                ConfigName(5) = "FWDT"
                ConfigName(6) = "FPOR"
                ConfigName(7) = "FICD"
                ConfigName(8) = ""

            Case "TABLE 3-4"

                CommandPIC.FBS = 0
                ' Unlike TABLE 3-3, the secondary segment register FSS has a real slot at index 1.
                CommandPIC.FSS = 1
                CommandPIC.FGS = 2
                CommandPIC.FOSCSEL = 3
                CommandPIC.FOSC = 4
                CommandPIC.FWDT = 5
                CommandPIC.FPOR = 6
                CommandPIC.FICD = 7

                'フラッシュメモリボクセグメントのコードプロテクト
                BWRP_ON = &H0
                ' The boot segment uses the same active-low encoding as in TABLE 3-3.
                BWRP_OFF = &H1

                'フラッシュメモリセカンドボクセグメントのコードプロテクト
                SWRP_ON = &H0
                ' Only this table sets SWRP values, with the same active-low encoding as the other
                ' segments.
                SWRP_OFF = &H1

                'フラッシュメモリジェネラルセグメントのコードプロテクト
                GWRP_ON = &H0
                ' The general segment protect values match the other segments, with 0 for on and 1
                ' for off.
                GWRP_OFF = &H1

                'ボクセグメントの初期値
                BSS_BIT = &HE

                'セカンドボクセグメントの初期値
                SSS_BIT = &HE

                'ジェネラルセグメントの初期値
                GSS_BIT = &H6

                ' Slot 1 now shows FSS instead of the unimplemented label, and slot 8 stays empty,
                ' as in TABLE 3-3.
                ConfigName(0) = "FBS"
                ConfigName(1) = "FSS"
                ConfigName(2) = "FGS"
                ConfigName(3) = "FOSCS.."
                ConfigName(4) = "FOSC"
                ConfigName(5) = "FWDT"
                ConfigName(6) = "FPOR"
                ConfigName(7) = "FICD"
                ConfigName(8) = ""

        End Select

    End Sub

End Module
End Namespace
