' Fills the module's shared device settings for baseline and mid-range PIC parts, using the
' current DevName and ProgType, with one Sub per family. Each Sub first writes the values its
' family shares. A Select Case on the exact DevName then overrides memory sizes, addresses, masks
' and timings, so the shared assignments must stay ahead of the per-device block. DevName and
' ProgType must be set before a call. Any field a Sub does not assign keeps the value left by an
' earlier call, including one made for another family.
Namespace PICProg4U
Partial Module Device

    ''' <summary>
    ''' Loads settings for the listed PIC10F names, which all use Core 12, the same timings and no
    ''' device ID; the two cases differ only in code size and the addresses derived from it. HW,
    ''' DeviceIDmask, TprogD, CPD, DataMemAdr and EraseAlgo are never assigned here, so they keep
    ''' whatever an earlier call stored.
    ''' </summary>
    Public Sub Get10FInfo()

        DevType = "PIC"

        ' Only ProgType LVP and HVP are handled, and any other value leaves ProgMode and All_Off
        ' unchanged. Type 32 also switches HVP, Vpp and Vdd, while type 16 drives only MCLR and
        ' PGM.
        Select Case ProgType
            Case LVP
                ProgMode = _MCLR_Hi + _PGM_Lo
                All_Off = _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
            Case HVP
                ProgMode = _HVP_En + _Vpp_On + _Vdd_On + _MCLR_Hi + _PGM_Lo + _Data_Lo + _Clock_Lo
                All_Off = _HVP_Dis + _Vpp_Off + _Vdd_Off + _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
        End Select

        ' Of the fields zeroed here, only Config1Mem gets a real address below, and it does so in
        ' both cases. DataMem, CalMem2, DeviceIDadr, DeviceID and Config2Mem stay 0 for every 10F
        ' name.
        Core = 12
        CfgFileName = DevName
        TestMem = &H3F
        DataMem = 0
        CalMem2 = 0
        DeviceIDadr = 0
        DeviceID = 0
        Config1Mem = 0
        Config2Mem = 0
        BGbit = False
        UserIDmask = &HF
        UserIDUpper = &HFF0
        CP = &H8
        ' Algo, Latch, ProgCycle and the low-voltage timings are identical for every 10F name, so
        ' they are set once here rather than per case.
        Algo = "Vdd1st"
        Latch = 1
        ' TprogLv and TeraLv are independent of the per-device Tprog and Tera below. For both 10F
        ' cases Tprog is 3000 while TprogLv is 2000, and Tera and TeraLv are both 10000.
        TprogLv = 2000
        TeraLv = 10000 'tERAS
        ExtTimingEnd = 14
        ProgCycle = Begin_Wait_End
        CFG1 = 0
        CFG2 = 0

        ' A name outside both lists matches no case. CodeMem, CalMem, UserIDadr, UserIDsize,
        ' CalMemBK, Tprog, TprogC and Tera then keep their previous values, while Config1Mem stays
        ' at the 0 written above.
        Select Case DevName
            Case "PIC10F200", "PIC10F204", "PIC10F220"
                ' The addresses follow from the code size. UserIDadr is CodeMem + 1 (&HFF + 1 =
                ' &H100), CalMemBK follows the four user ID words (&H100 + &H4 = &H104), and
                ' CalMem holds the same value as CodeMem.
                CodeMem = &HFF
                CalMem = &HFF
                UserIDadr = &H100
                UserIDsize = &H4
                CalMemBK = &H104
                Config1Mem = &H1FF
                Tprog = 3000
                TprogC = 2000
                Tera = 10000
            Case "PIC10F202", "PIC10F206", "PIC10F222"
                ' Same layout one size up: &H1FF + 1 = &H200 for UserIDadr and &H200 + 4 = &H204
                ' for CalMemBK, with Config1Mem moving from &H1FF to &H3FF.
                CodeMem = &H1FF
                CalMem = &H1FF
                UserIDadr = &H200
                UserIDsize = &H4
                CalMemBK = &H204
                Config1Mem = &H3FF
                Tprog = 3000
                TprogC = 2000
                Tera = 10000
        End Select

    End Sub 'Get10FInfo

    ''' <summary>
    ''' Loads settings for the listed 12C and 12CE names. The shared block assumes Core 12, and the
    ''' 671/672 cases switch to Core 14. No Tprog, TprogC, Tera, TprogLv, TeraLv, ExtTimingEnd or
    ''' ProgCycle is assigned here, so those keep what an earlier call left.
    ''' </summary>
    Public Sub Get12CInfo()

        DevType = "PIC"

        Select Case ProgType
            Case LVP
                ProgMode = _MCLR_Hi + _PGM_Lo
                All_Off = _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
            Case HVP
                ProgMode = _HVP_En + _Vpp_On + _Vdd_On + _MCLR_Hi + _PGM_Lo + _Data_Lo + _Clock_Lo
                All_Off = _HVP_Dis + _Vpp_Off + _Vdd_Off + _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
        End Select

        Core = 12
        CfgFileName = DevName
        ' HW is 36 only in this Sub; the 12F, 12HV and 16F5XX paths use 45, and Get10FInfo does
        ' not set it.
        HW = 36
        Config1Mem = 0
        Config2Mem = 0
        DeviceID = 0
        DeviceIDadr = 0
        TestMem = &H3F
        DataMem = 0
        CalMemBK = 0
        CalMem2 = 0
        BGbit = False
        UserIDmask = &HF
        ' UserIDUpper stays 0 for every 12C name, while the other Subs use &HFF0 or &H3F80.
        UserIDUpper = 0
        Algo = "Vdd1st"
        Latch = 1
        CFG1 = 0 'OSC, WDT, MCLR pullups, GP3pinMCLR...
        CFG2 = 0 'code protection

        Select Case DevName
            ' As in the 10F layout, CalMem equals CodeMem and UserIDadr is CodeMem + 1 (&H1FF + 1
            ' = &H200). CP is set per case because the Core 14 cases use &H3F60 instead of &H8.
            Case "PIC12C508", "PIC12C508A", "PIC12CE518"
                'not pre-erased
                Core = 12
                CodeMem = &H1FF
                CalMem = &H1FF
                UserIDadr = &H200
                UserIDsize = &H4
                Config1Mem = &H3FF
                CP = &H8
            Case "PIC12C509", "PIC12C509A", "PIC12CE519", "PIC12CR509A"
                'not pre-erased
                Core = 12
                CodeMem = &H3FF
                CalMem = &H3FF
                UserIDadr = &H400
                UserIDsize = &H4
                Config1Mem = &H7FF
                CP = &H8
            Case "PIC12C671", "PIC12CE673"
                'not pre-erased
                Core = 14
                CodeMem = &H3FF
                CalMem = &H3FF
                UserIDadr = &H2000
                UserIDsize = &H4
                UserIDmask = &H7F
                Config1Mem = &H2007
                CP = &H3F60
            Case "PIC12C672", "PIC12CE674"
                'not pre-erased
                Core = 14
                CodeMem = &H7FF
                CalMem = &H7FF
                UserIDadr = &H2000
                UserIDsize = &H4
                UserIDmask = &H7F
                Config1Mem = &H2007
                CP = &H3F60
        End Select

    End Sub 'Get12CInfo

    ''' <summary>
    ''' Handles three name prefixes in separate If blocks: PIC12F5 (Core 12), PIC12F6 and PIC12HV
    ''' (both Core 14). The prefixes differ after "PIC12", so at most one block runs. A name
    ''' matching none leaves every field unchanged, DevType included.
    ''' </summary>
    Public Sub Get12FInfo()

        If DevName Like "PIC12F5*" Then

            DevType = "PIC"

            Select Case ProgType
                Case LVP
                    ProgMode = _MCLR_Hi + _PGM_Lo
                    All_Off = _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
                Case HVP
                    ProgMode = _HVP_En + _Vpp_On + _Vdd_On + _MCLR_Hi + _PGM_Lo + _Data_Lo + _Clock_Lo
                    All_Off = _HVP_Dis + _Vpp_Off + _Vdd_Off + _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
            End Select

            Core = 12
            CfgFileName = DevName
            ' Every block of this Sub sets HW to 45.
            HW = 45
            Config1Mem = 0
            Config2Mem = 0
            CalMem2 = 0
            DataMem = 0
            DeviceID = 0
            DeviceIDadr = 0
            BGbit = False 'no entry via RB4 (Vtest<Vdd)
            UserIDmask = &HF
            UserIDUpper = &HFF0
            CP = &H8 'GP4-5
            Algo = "Vdd1st"
            Latch = 1
            TprogLv = 2000
            TeraLv = 10000 'tERAS
            ExtTimingEnd = 14
            ProgCycle = Begin_Wait_End
            CFG1 = 0 'OSC, WDT, MCLR pullups, GP3pinMCLR...
            CFG2 = 0 'code protection

            Select Case DevName
                Case "PIC12F508"
                    'not pre-erased
                    CodeMem = &H1FF 'GP0-GP2
                    CalMem = &H1FF
                    TestMem = &H3F '&H3E?
                    UserIDadr = &H200
                    UserIDsize = &H4
                    CalMemBK = &H204
                    Config1Mem = &H3FF
                    Tprog = 1000
                    TprogC = 2000
                    Tera = 10000
                Case "PIC12F509"
                    'not pre-erased
                    CodeMem = &H3FF
                    CalMem = &H3FF
                    TestMem = &H3F
                    UserIDadr = &H400
                    UserIDsize = &H4
                    CalMemBK = &H404
                    Config1Mem = &H7FF
                    Tprog = 1000
                    TprogC = 2000
                    Tera = 10000
                Case "PIC12F510"
                    ' PIC12F510 takes exactly the values of PIC12F509; only the case label
                    ' differs.
                    CodeMem = &H3FF
                    CalMem = &H3FF
                    TestMem = &H3F
                    UserIDadr = &H400
                    UserIDsize = &H4
                    CalMemBK = &H404
                    Config1Mem = &H7FF
                    Tprog = 1000
                    TprogC = 2000
                    Tera = 10000
                Case "PIC12F519"
                    'pic12F519
                    CodeMem = &H3FF 'GP0-GP2
                    CalMem = &H3FF
                    ' A data region starts right after code at &H400, which pushes the user IDs
                    ' up: &H400 + &H3F + 1 = &H440 for UserIDadr, then &H440 + 4 = &H444 for
                    ' CalMemBK. DataMemAdr is assigned only here and in the PIC16F526 case, and no
                    ' shared block resets it.
                    DataMemAdr = &H400
                    DataMem = &H3F '&H3E?
                    TestMem = &H5F
                    UserIDadr = &H440
                    UserIDsize = &H4
                    CalMemBK = &H444
                    Config1Mem = &H7FF
                    Tprog = 1000
                    TprogC = 2000
                    Tera = 10000
                Case "■PIC12F520" 'unreleased yet
            End Select

        End If

        If DevName Like "PIC12F6*" Then

            DevType = "PIC"

            Select Case ProgType
                Case LVP
                    ProgMode = _MCLR_Hi + _PGM_Lo
                    All_Off = _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
                Case HVP
                    ProgMode = _HVP_En + _Vpp_On + _Vdd_On + _MCLR_Hi + _PGM_Lo + _Data_Lo + _Clock_Lo
                    All_Off = _HVP_Dis + _Vpp_Off + _Vdd_Off + _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
            End Select

            ' Mid-range shared values: user IDs start at &H2000, the device ID is at &H2006 and
            ' the configuration word is at &H2007. CFG1 is then overwritten in every case below.
            Core = 14
            CfgFileName = DevName
            HW = 45
            UserIDadr = &H2000
            UserIDsize = &H4
            UserIDmask = &H7F
            UserIDUpper = &H3F80
            ' DeviceIDmask &H3FE0 clears the low five bits. Each DeviceID assigned in this block
            ' and the 12HV block already has those bits at zero, so for example &H2240 And &H3FE0
            ' gives &H2240.
            DeviceIDadr = &H2006
            DeviceIDmask = &H3FE0
            Config1Mem = &H2007
            Config2Mem = 0 'no entry
            CalMem2 = 0 'Security Word 2 (PIC12F609/615/617/683)
            CalMemBK = 0
            BGbit = False 'no entry via RB4 (Vtest<Vdd)
            Algo = "Vpp1st" ' to speedup entry and exit, not "Vdd1st"
            TprogLv = 2500
            ExtTimingEnd = 10
            CFG1 = 0 'not BO and DEBUG yet !
            CFG2 = 0 'not TIBOR yet !

            ' The cases form three groups. 609, 615 and 617 use Begin_Wait_End with Latch 1,
            ' CalMem &H2008 and the 12F61X_16F61X erase. 629 and 675 use Begin_Both with CalMem
            ' equal to CodeMem and Tera 8000. 635 and 683 use Begin_Both with Latch 4.
            Select Case DevName
                Case "PIC12F609"
                    'pre-erased on ver A0-D7
                    CodeMem = &H3FF 'GP0-GP5
                    DataMem = 0
                    TestMem = &HFF
                    CalMem = &H2008
                    DeviceID = &H2240

                    CP = &H40
                    CFG1 = &H3FF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000
                    Latch = 1
                    TeraLv = 2500 'tERAS
                    ExtTimingEnd = 10
                    ' ProgCycle, Latch and TeraLv are assigned per case because the shared 12F6
                    ' block above leaves them unset, unlike the 12F5 and 12HV blocks.
                    ProgCycle = Begin_Wait_End
                    EraseAlgo = "12F61X_16F61X"

                Case "PIC12F615"
                    'pre-erased on ver B2-
                    CodeMem = &H3FF 'GP0-GP3
                    DataMem = 0
                    TestMem = &H3F
                    CalMem = &H2008
                    DeviceID = &H2180

                    CP = &H40
                    CFG1 = &H3FF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000
                    Latch = 1
                    TeraLv = 2500 'tERAS
                    ExtTimingEnd = 10
                    ProgCycle = Begin_Wait_End
                    EraseAlgo = "12F61X_16F61X"

                Case "PIC12F617"
                    'pre-erased rev C1-
                    CodeMem = &H7FF 'GP0-GP5
                    DataMem = 0
                    TestMem = &H6F
                    CalMem = &H2008
                    DeviceID = &H1360

                    CP = &H40 'GP5-GP2
                    CFG1 = &H3FF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000
                    Latch = 1
                    TeraLv = 2500 'tERAS
                    ExtTimingEnd = 10
                    ProgCycle = Begin_Wait_End
                    EraseAlgo = "12F61X_16F61X"

                Case "PIC12F629"
                    'not pre-erased
                    CodeMem = &H3FF 'GP0-GP5
                    DataMem = &H7F 'status of writing unchecked
                    TestMem = &HF '&HE?
                    CalMem = &H3FF
                    DeviceID = &HF80 '&H1F*&H80... Format Change
                    ' BGbit is True only for 629 and 675 in this Sub; every other path keeps the
                    ' False written by its shared block.
                    BGbit = True
                    CP = &H80
                    ' In this block CPD is set only where DataMem is nonzero. The 609, 615 and 617
                    ' cases have DataMem 0 and leave CPD as it was.
                    CPD = &H100
                    CFG1 = &H1FF

                    Tprog = 2000 'for 8 words...
                    TprogC = 2500
                    TprogD = 6000
                    Tera = 8000
                    Latch = 1
                    TeraLv = 8000 '1st step && 2nd step
                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both
                    EraseAlgo = "12F629_675_16F630_676"

                Case "PIC12F635"
                    'not pre-erased
                    'CFG1 6bit(BO), CFG2 2bit at last 
                    CodeMem = &H3FF 'GP0-GP5
                    DataMem = &H7F
                    TestMem = &H3F
                    CalMem = &H2008 'CalMem
                    CalMem2 = &H2009 'CalMem2
                    ' 635 is the only case here that also fills CalMem2 (&H2009), overriding the
                    ' shared 0 one word after CalMem.
                    DeviceID = &HFA0
                    CP = &H40
                    CPD = &H80
                    CFG1 = &H1FFF 'BO BOD BO4V FOSC2 FOSC1 MCLRE CP WDTE

                    Tprog = 2500 'for 2 words?...
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000
                    ' Latch is 4 here and for 683, against 1 for 609, 615, 617, 629 and 675.
                    Latch = 4
                    TeraLv = 2500 'tERAS
                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both
                    EraseAlgo = "12F6XX_16F6XX"

                Case "PIC12F675"
                    'not pre-erased
                    CodeMem = &H3FF 'GP0-GP5
                    DataMem = &H7F
                    TestMem = &HF '&HE?
                    CalMem = &H3FF
                    DeviceID = &HFC0
                    BGbit = True 'Vdd/Vtest on RB4
                    CP = &H80
                    CPD = &H100
                    CFG1 = &H1FF

                    Tprog = 2000 'for 8 words...
                    TprogC = 2500
                    TprogD = 6000
                    Tera = 8000
                    Latch = 1
                    TeraLv = 8000 '1st step && 2nd step
                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both
                    EraseAlgo = "12F629_675_16F630_676"

                Case "PIC12F683"
                    CodeMem = &H7FF
                    DataMem = &HFF
                    TestMem = &H3F
                    CalMem = &H2008
                    DeviceID = &H460
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF 'BO4V BOREN

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000
                    Latch = 4
                    TeraLv = 2500 'tERAS
                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both
                    EraseAlgo = "12F6XX_16F6XX"

                Case "■PIC12F1822"
                    'not pre-erased
                    'CFG1 11bit(OSC4-BG), CFG2 6bit(WRT20-6)
                    CodeMem = &H7FF 'GP0-GP5
                    DataMem = &HFF
                    TestMem = &HFF
                    UserIDadr = &H8000
                    DeviceIDadr = &H8006
                    DeviceID = &H2700 'Format Change
                    Config1Mem = &H8007
                    Config2Mem = &H8008
                    CalMem = &H8009
                    CalMem2 = &H800A
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF 'BO BOD BO4V FOSC2 FOSC1 MCLRE CP WDTE

                    Tprog = 2500 '1 rows for 32byte...
                    TprogC = 5000 '*4?
                    TprogD = 8000 '*4?
                    Tera = 6000 '*4?
                    Latch = 16
                    TeraLv = 2500 'tERAS
                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both
                    EraseAlgo = "12F6XX_16F6XX"

                Case "■PIC12LF1822"
                    'not pre-erased
                    'CFG1 11bit(OSC4-BG), CFG2 6bit(WRT20-6)
                    CodeMem = &H7FF 'GP0-GP5
                    DataMem = &HFF
                    TestMem = &HFF
                    UserIDadr = &H8000
                    DeviceIDadr = &H8006
                    DeviceID = &H2800 'Format Change
                    Config1Mem = &H8007
                    Config2Mem = &H8008
                    CalMem = &H8009
                    CalMem2 = &H800A
                    CP = &H40
                    CPD = &H80
                    CFG1 = &HFFF 'BO BOD BO4V FOSC2 FOSC1 MCLRE CP WDTE

                    Tprog = 2500 '1 rows for 32byte...
                    TprogC = 5000 '*4?
                    TprogD = 8000 '*4?
                    Tera = 6000 '*4?
                    Latch = 16
                    TeraLv = 2500 'tERAS
                    ExtTimingEnd = 10
                    ProgCycle = Begin_Both
                    EraseAlgo = "12F6XX_16F6XX"

            End Select

        End If

        ' Mirrors the 12F6 shared settings but fixes TeraLv, ExtTimingEnd and ProgCycle once for
        ' both cases. Those two cases differ only in DeviceID (&H2280 versus &H21A0).
        If DevName Like "PIC12HV*" Then

            DevType = "PIC"

            Core = 14
            CfgFileName = DevName
            HW = 45
            UserIDadr = &H2000
            UserIDsize = &H4
            UserIDmask = &H7F
            UserIDUpper = &H3F80
            DeviceIDadr = &H2006
            DeviceIDmask = &H3FE0
            Config1Mem = &H2007
            Config2Mem = 0 'no entry
            CalMem2 = 0 'Security Word 2 (PIC12F609/615/617/683)
            CalMemBK = 0
            BGbit = False 'no entry via RB4 (Vtest<Vdd)
            Algo = "Vpp1st" ' to speedup entry and exit, not "Vdd1st"
            TprogLv = 2500
            TeraLv = 2500 'tERAS
            ExtTimingEnd = 10
            ProgCycle = Begin_Wait_End
            CFG1 = 0 'not BO and DEBUG yet !
            CFG2 = 0 'not TIBOR yet !

            Select Case DevName
                Case "PIC12HV609"
                    'pre-erased
                    CodeMem = &H3FF
                    DataMem = 0
                    TestMem = &H3F
                    CalMem = &H2008
                    DeviceID = &H2280 '&H45*&H80

                    CP = &H40
                    CFG1 = &H3FF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000
                    Latch = 1
                    EraseAlgo = "12F61X_16F61X"
                Case "PIC12HV615"
                    'pre-erased
                    CodeMem = &H3FF
                    DataMem = 0
                    TestMem = &H3F
                    CalMem = &H2008
                    DeviceID = &H21A0

                    CP = &H40
                    CFG1 = &H3FF

                    Tprog = 2500
                    TprogC = 6000
                    TprogD = 6000
                    Tera = 6000
                    Latch = 1
                    EraseAlgo = "12F61X_16F61X"
            End Select

        End If

    End Sub 'Get12FInfo

    ''' <summary>
    ''' Loads baseline-core settings for the listed 16F5x and 16F50x names. UserIDsize is fixed at 4
    ''' for all of them, and each case sets TprogD and Latch, which Get10FInfo leaves alone. Algo is
    ''' not assigned here, so it keeps the value from an earlier call.
    ''' </summary>
    Public Sub Get16F5XXInfo()

        DevType = "PIC"

        Select Case ProgType
            Case LVP
                ProgMode = _MCLR_Hi + _PGM_Lo
                All_Off = _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
            Case HVP
                ProgMode = _HVP_En + _Vpp_On + _Vdd_On + _MCLR_Hi + _PGM_Lo + _Data_Lo + _Clock_Lo
                All_Off = _HVP_Dis + _Vpp_Off + _Vdd_Off + _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
        End Select

        Core = 12 'Base Core
        CfgFileName = DevName
        HW = 45
        DataMem = 0
        Config1Mem = 0
        DeviceIDadr = 0
        DeviceID = 0
        UserIDsize = &H4
        CalMem2 = 0
        CalMemBK = 0
        BGbit = False
        UserIDmask = &HF
        UserIDUpper = &HFF0
        TprogLv = 2000
        TeraLv = 10000 'tERAS
        ExtTimingEnd = 14
        ProgCycle = Begin_Wait_End
        CFG1 = 0
        CFG2 = 0

        ' A name outside the list leaves CodeMem, CalMem, TestMem, UserIDadr, CP, the timings and
        ' Latch at their previous values. Config1Mem stays at the 0 written above.
        Select Case DevName
            Case "PIC16F54"
                'not pre-erased.
                CodeMem = &H1FF
                ' CalMem is 0 for 54, 57 and 59, and CalMemBK keeps the shared 0. The 505, 506 and
                ' 526 cases instead give CalMem equal to CodeMem and CalMemBK = UserIDadr + 4,
                ' such as &H400 + 4 = &H404.
                CalMem = 0
                TestMem = &H3F
                UserIDadr = &H200
                Config1Mem = &H3FF
                CP = &H8
                Tprog = 3000
                TprogC = 2000
                TprogD = 2000
                ' Tera is 12000 for 54, 57 and 59 and 10000 for the 505, 506 and 526 cases; Tprog,
                ' TprogC and TprogD are the same for all six.
                Tera = 12000
                Latch = 1
            Case "PIC16F57"
                CodeMem = &H7FF
                CalMem = 0
                TestMem = &H3F
                UserIDadr = &H800
                Config1Mem = &HFFF
                CP = &H8
                Tprog = 3000
                TprogC = 2000
                TprogD = 2000
                Tera = 12000
                ' Latch is 4 for the two &H7FF parts (57 and 59) and 1 for the rest.
                Latch = 4
            Case "PIC16F59"
                'not pre-erased
                CodeMem = &H7FF
                CalMem = 0
                TestMem = &H3F '&H3E?
                UserIDadr = &H800
                Config1Mem = &HFFF
                CP = &H8
                Tprog = 3000
                TprogC = 2000
                TprogD = 2000
                Tera = 12000
                Latch = 4
            Case "PIC16F505"
                'not pre-erased
                CodeMem = &H3FF 'GP0-GP2
                CalMem = &H3FF
                TestMem = &H3F '&H3E?
                UserIDadr = &H400
                CalMemBK = &H404
                Config1Mem = &H7FF
                ' CP is &H10 for the 505, 506 and 526 cases, rather than the &H8 used by 54, 57
                ' and 59.
                CP = &H10
                Tprog = 3000
                TprogC = 2000
                TprogD = 2000
                Tera = 10000
                Latch = 1
            Case "PIC16F506"
                'not pre-erased
                CodeMem = &H3FF 'GP0-GP3
                CalMem = &H3FF
                TestMem = &H3F '&H3E?
                UserIDadr = &H400
                CalMemBK = &H404
                Config1Mem = &H7FF
                CP = &H10
                Tprog = 3000
                TprogC = 2000
                TprogD = 2000
                Tera = 10000
                Latch = 1
            Case "PIC16F526"
                'not pre-erased
                CodeMem = &H3FF 'GP0-GP2
                CalMem = &H3FF
                ' Same layout as PIC12F519: data at &H400, so UserIDadr is &H400 + &H3F + 1 =
                ' &H440 and CalMemBK is &H440 + 4 = &H444.
                DataMemAdr = &H400
                DataMem = &H3F '&H3E?
                TestMem = &H5F
                UserIDadr = &H440
                CalMemBK = &H444
                Config1Mem = &H7FF
                CP = &H10
                Tprog = 3000
                TprogC = 2000
                TprogD = 2000
                Tera = 10000
                Latch = 1
        End Select

    End Sub 'Get16F5XXInfo

End Module
End Namespace
