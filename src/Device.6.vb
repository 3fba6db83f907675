Namespace PICProg4U
Partial Module Device

    ''' <summary>
    ''' Loads the settings for this family into the module's shared fields, keyed on DevName.
    ''' Everything before the Select Case is a family-wide default, and each Case then overwrites
    ''' only its part-specific fields. The defaults must stay above the Select, or the per-part
    ''' values would be overwritten. Because the defaults are re-applied on every call, a timing
    ''' override made for one part never carries over to the next. DevName must equal one of the
    ''' Case strings exactly. With the default binary comparison, letter case counts.
    ''' </summary>
    Sub Get18FJInfo()
        ' a is a Byte, so ProgType has to fit in 0 to 255 to be copied here.
        Dim a As Byte

        ' DevType is assigned before ProgType is examined, so it is set on every call, even when
        ' ProgType matches neither branch below and ProgMode and All_Off are left as they were.
        DevType = "PIC"
        ' Both tests below compare this one local copy, so ProgType is read a single time for the
        ' whole If block, and the branches cannot disagree about which value they saw.
        a = ProgType
        ' Only &H10 and &H20 are handled. For any other ProgType, ProgMode and All_Off are not
        ' assigned in this call and keep whatever an earlier call left in them.
        If a = &H10 Then
            ' The pin flags are combined with +, so a flag listed twice would add its value twice
            ' instead of being set once. _HVP_En, _Vpp_On and _Vdd_On appear in neither word in
            ' this branch.
            ProgMode = _MCLR_Hi + _PGM_Hi
            ' All_Off puts MCLR and PGM, the two lines raised in ProgMode, back to their _Lo
            ' states, and also drives Data and Clock low.
            All_Off = _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
        ElseIf a = &H20 Then
            ' Unlike the &H10 branch, this one keeps _PGM_Lo while _MCLR_Hi is set, and it adds
            ' _HVP_En, _Vpp_On and _Vdd_On.
            ProgMode = _HVP_En + _Vpp_On + _Vdd_On + _MCLR_Hi + _PGM_Lo + _Data_Lo + _Clock_Lo
            ' Each flag turned on in ProgMode has its _Dis, _Off or _Lo counterpart here, so
            ' All_Off undoes every line this mode raised.
            All_Off = _HVP_Dis + _Vpp_Off + _Vdd_Off + _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
        End If
        ' Core, DevType and HW are the same for every part in this family; no Case changes them.
        Core = &H10
        ' Defaults to the part name. The 44J10 and 45J10 Cases, and the LF 24J10, 25J10, 44J10 and
        ' 45J10 Cases, replace it with the name of a sibling part. That sibling has the same
        ' CodeMem and the same AddrL/AddrH values, so these parts share its file.
        CfgFileName = DevName
        ' HW depends on neither DevName nor ProgType, so after any call it is &H35, including a
        ' call where DevName matched no Case and the part fields kept older values.
        HW = &H35 ' Hardware used for this device
        ' Set memory capacities
        CalMem = &H0
        ' CalMem, CalMem2, CalMemBK, BGbit and DataMem are cleared on every call. This keeps
        ' values left in the module fields by an earlier call from carrying over. No Case in this
        ' family changes them.
        CalMem2 = &H0
        CalMemBK = &H0
        BGbit = False
        DataMem = 0
        ' Written in decimal; it equals &H3FFFFE. It is the same for every part here, and only the
        ' expected ID differs from part to part.
        DeviceIDadr = 4194302
        ' &HFFE0 keeps all but the low five bits of a 16-bit word. Every DevID1 in the Select
        ' below is a multiple of &H20, so each expected DeviceID already has those five bits
        ' clear. For example, &H4DA0 And &HFFE0 = &H4DA0.
        DeviceIDmask = &HFFE0
        ' The user ID block runs from UserIDadr to UserIDadr + UserIDsize - 1, which is &H200000
        ' to &H200007.
        UserIDadr = &H200000
        UserIDsize = &H8
        ' UserIDmask and UserIDUpper pick opposite nibbles of a byte, &H0F and &HF0. Together they
        ' cover all eight bits.
        UserIDmask = &HF
        UserIDUpper = &HF0
        ' Algo, EraseAlgo, Latch, TestMem, DeviceIDadr, DeviceIDmask and the user ID settings are
        ' family-wide; no Case below overrides them.
        Algo = "Vdd1st"
        ' These are the timing defaults. The Cases override only Tprog, TprogC and TprogD, never
        ' Tera, TprogLv or TeraLv. Most 2x and 4x parts set TprogD = 4000 and TprogC = 5000, while
        ' the J10 variants and the 6x to 9x parts set Tprog instead. A Case that sets none of
        ' them, such as PIC18LF24J11, runs with all six defaults.
        Tprog = 1000
        ' TprogC and TprogD start equal at 10000 and stay equal only where a Case leaves both
        ' alone: the J10 Cases other than PIC18F24J10, every 6x to 9x Case, PIC18LF24J11 and
        ' PIC18LF24J50.
        TprogC = 10000
        TprogD = 10000
        Tera = 600
        TprogLv = 1000
        TeraLv = 1000
        EraseAlgo = "Write8080h"
        Latch = &H40
        TestMem = 1023
        ' Set Code memory limits
        Select Case DevName
            ' Every Case sets CodeMem, DevID2, DevID1 and four AddrL/AddrH pairs. Apart from the
            ' slots set to &H0, the pairs follow CodeMem: AddrL(i) = CodeMem - 7 + 2 * i and
            ' AddrH(i) = AddrL(i) + 1. For CodeMem = &H3FFF that gives &H3FF8 through &H3FFF.
            ' Changing CodeMem means moving all the non-zero addresses with it.
            Case "PIC18F24J10"
                ' Where AddrH(3) is non-zero it equals CodeMem, so CodeMem is the last code
                ' address. The span is CodeMem + 1, here &H3FFF + 1 = &H4000 = 16384.
                CodeMem = &H3FFF
                ' DevID2 and DevID1 are joined only after End Select. For this part that gives
                ' &H1D * 256 + &H0 = &H1D00, and &H1D00 And &HFFE0 is still &H1D00.
                DevID2 = &H1D
                DevID1 = &H0
                ' Of all the J10 Cases in this file, 2x, 4x, 6x and 8x, F and LF, only this one
                ' also sets TprogD and TprogC. Every other J10 Case leaves both at the 10000
                ' defaults.
                Tprog = 10000
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                ' In the J10 layout, AddrL(2), AddrL(3) and AddrH(3) are &H0, while AddrH(2) keeps
                ' its address &H3FFD. Every 24J10, 25J10, 44J10 and 45J10 Case repeats this
                ' layout, including the LF ones.
                AddrL(2) = &H0
                AddrH(2) = &H3FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            ' The 24J11 layout fills all four slots, so AddrH(3) lands on CodeMem, &H3FFF. Here
            ' TprogD and TprogC are overridden while Tprog keeps its 1000 default, the reverse of
            ' the J10 Cases, which set Tprog.
            Case "PIC18F24J11"
                CodeMem = &H3FFF
                ' DeviceID comes to &H4D80. DevID2 &H4D is also set by the 25J11, 26J11 and 44J11
                ' Cases and by the LF 26J50, 44J50, 45J50 and 46J50 Cases, so only DevID1 tells
                ' these parts apart.
                DevID2 = &H4D
                DevID1 = &H80
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H3FFE
                AddrH(3) = &H3FFF
            ' Same CodeMem, slot addresses and timing overrides as the PIC18F24J11 Case above.
            ' Only the DevID pair differs, and DeviceID here works out to &H4C00.
            Case "PIC18F24J50"
                CodeMem = &H3FFF
                DevID2 = &H4C
                DevID1 = &H0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H3FFE
                AddrH(3) = &H3FFF
            ' CodeMem grows to &H7FFF, a span of &H8000 = 32768, and every non-zero address sits
            ' &H4000 above its 24J10 value. The J10 pattern of zeroed AddrL(2), AddrL(3) and
            ' AddrH(3) is kept.
            Case "PIC18F25J10"
                CodeMem = &H7FFF
                ' DeviceID is &H1C00. The &H1C high byte recurs in the 45J10, LF25J10 and LF45J10
                ' Cases with DevID1 &H20, &H40 and &H60, so the four IDs are &H1C00, &H1C20,
                ' &H1C40 and &H1C60.
                DevID2 = &H1C
                DevID1 = &H0
                ' This Case sets only Tprog, so TprogD and TprogC stay at the 10000 defaults.
                ' PIC18F24J10 above sets the same Tprog and also sets TprogD and TprogC.
                Tprog = 10000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H0
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F25J11"
                CodeMem = &H7FFF
                DevID2 = &H4D
                DevID1 = &HA0
                ' As in every F-prefixed 2x and 4x J11 Case, only TprogD 4000 and TprogC 5000 are
                ' overridden here, and Tprog runs at the 1000 default.
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H7FFE
                AddrH(3) = &H7FFF
            Case "PIC18F25J50"
                CodeMem = &H7FFF
                DevID2 = &H4C
                ' DeviceID is &H4C20. Across the &H4C Cases DevID1 steps by &H20: &H0, &H20, &H40,
                ' &H60, &H80 and &HA0 for the F 24, 25, 26, 44, 45 and 46 J50 parts, then &HC0 and
                ' &HE0 for LF24J50 and LF25J50.
                DevID1 = &H20
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H7FFE
                AddrH(3) = &H7FFF
            ' At &HFFFF, CodeMem is the largest value here that still fits in 16 bits, giving a
            ' span of &H10000 = 65536. The last slot, AddrH(3), sits exactly on it, and DeviceID
            ' is &H4DC0.
            Case "PIC18F26J11"
                CodeMem = &HFFFF
                DevID2 = &H4D
                DevID1 = &HC0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18F26J13"
                CodeMem = &HFFFF
                ' DeviceID is &H5920. The &H59 high byte appears only in the F J13 Cases, with
                ' DevID1 &H20, &H60, &HA0 and &HE0. Their LF versions further down use &H5B with
                ' the same DevID1 values.
                DevID2 = &H59
                DevID1 = &H20
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            ' Memory layout and timing match the 26J11 and 26J13 Cases exactly: CodeMem &HFFFF,
            ' four filled slots, and TprogD 4000 with TprogC 5000. DevID &H4C and &H40 give
            ' DeviceID &H4C40.
            Case "PIC18F26J50"
                CodeMem = &HFFFF
                DevID2 = &H4C
                DevID1 = &H40
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18F26J53"
                CodeMem = &HFFFF
                ' DeviceID is &H5820. The &H58 high byte belongs to the F J53 Cases, and the LF
                ' J53 Cases below use &H5A with the same DevID1 at each size.
                DevID2 = &H58
                DevID1 = &H20
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18F27J13"
                ' From the 27J and 47J parts on, CodeMem and the addresses go past &HFFFF. Here
                ' &H1FFFF + 1 = &H20000 = 131072, so anything holding these values needs more than
                ' 16 bits.
                CodeMem = &H1FFFF
                ' DeviceID is &H5960, the second of the four F J13 IDs &H5920, &H5960, &H59A0 and
                ' &H59E0. Because CodeMem reaches &H1FFFF, AddrL(0) = &H1FFFF - 7 = &H1FFF8.
                DevID2 = &H59
                DevID1 = &H60
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H1FFFE
                AddrH(3) = &H1FFFF
            ' Same &H1FFFF CodeMem, full four-slot layout and timing as the 27J13 Case. DevID1 is
            ' &H60 in both, so DevID2, &H58 against &H59, is the only thing separating DeviceID
            ' &H5860 from &H5960.
            Case "PIC18F27J53"
                CodeMem = &H1FFFF
                DevID2 = &H58
                DevID1 = &H60
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H1FFFE
                AddrH(3) = &H1FFFF
            Case "PIC18F44J10"
                CodeMem = &H3FFF
                DevID2 = &H1D
                DevID1 = &H20
                ' PIC18F24J10 has the same CodeMem (&H3FFF) and the same AddrL/AddrH values. Only
                ' DevID1 (&H20 against &H0) and the timing overrides differ, which lets the two
                ' share one file.
                CfgFileName = "PIC18F24J10"
                ' Only Tprog is set here, so TprogD and TprogC stay at 10000. The file partner
                ' PIC18F24J10 overrides them to 4000 and 5000, which means sharing a file does not
                ' mean sharing timing.
                Tprog = 10000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H0
                AddrH(2) = &H3FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F44J11"
                CodeMem = &H3FFF
                DevID2 = &H4D
                ' DeviceID is &H4DE0, the highest F J11 value under &H4D. The 24J11, 25J11, 26J11
                ' and 44J11 Cases take DevID1 &H80, &HA0, &HC0 and &HE0 in turn.
                DevID1 = &HE0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H3FFE
                AddrH(3) = &H3FFF
            Case "PIC18F44J50"
                CodeMem = &H3FFF
                DevID2 = &H4C
                ' DeviceID is &H4C60. CodeMem, the slots and the timing all equal the PIC18F24J50
                ' Case, but CfgFileName is not redirected here, so this part keeps its own name,
                ' unlike the 44J10 Case.
                DevID1 = &H60
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H3FFE
                AddrH(3) = &H3FFF
            Case "PIC18F45J10"
                CodeMem = &H7FFF
                DevID2 = &H1C
                DevID1 = &H20
                ' Same sharing as the 44J10 Case, with PIC18F25J10 and CodeMem &H7FFF.
                CfgFileName = "PIC18F25J10"
                ' As in the 44J10 Case, Tprog is the only timing override, and TprogD and TprogC
                ' keep the 10000 defaults. DeviceID is &H1C20, one &H20 step above PIC18F25J10,
                ' whose file this part uses.
                Tprog = 10000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H0
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F45J11"
                CodeMem = &H7FFF
                ' DevID2 is &H4E here, not the &H4D of the smaller F J11 parts, and DeviceID is
                ' &H4E00. The LF J11 Cases also use &H4E, with DevID1 &H40 through &HE0, so none
                ' of them repeats &H4E00.
                DevID2 = &H4E
                DevID1 = &H0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H7FFE
                AddrH(3) = &H7FFF
            Case "PIC18F45J50"
                CodeMem = &H7FFF
                DevID2 = &H4C
                ' DeviceID is &H4C80. CodeMem &H7FFF with all four slots filled ends at AddrH(3) =
                ' &H7FFF, the same addresses as the 25J50 Case.
                DevID1 = &H80
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H7FFE
                AddrH(3) = &H7FFF
            Case "PIC18F46J11"
                CodeMem = &HFFFF
                DevID2 = &H4E
                ' DeviceID is &H4E20. The PIC18LF46J11 Case later gives &H4EE0, this value plus
                ' &HC0, and that is the same gap found between every F and LF J11 pair in this
                ' method.
                DevID1 = &H20
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18F46J13"
                CodeMem = &HFFFF
                DevID2 = &H59
                ' DeviceID is &H59A0. Its LF counterpart keeps DevID1 &HA0 and raises DevID2 by
                ' two to &H5B, giving &H5BA0.
                DevID1 = &HA0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18F46J50"
                CodeMem = &HFFFF
                DevID2 = &H4C
                ' DeviceID is &H4CA0, while the PIC18LF46J50 Case gives &H4D60. That is &HC0
                ' higher, so the carry moves the LF part into the &H4D high byte.
                DevID1 = &HA0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18F46J53"
                CodeMem = &HFFFF
                DevID2 = &H58
                ' DeviceID is &H58A0. The slots run from &HFFF8 to &HFFFF, the same as the 46J11,
                ' 46J13 and 46J50 Cases.
                DevID1 = &HA0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18F47J13"
                CodeMem = &H1FFFF
                DevID2 = &H59
                ' DeviceID is &H59E0, the last of the F J13 IDs. CodeMem &H1FFFF gives a span of
                ' &H20000 = 131072, and the slots cover &H1FFF8 through &H1FFFF.
                DevID1 = &HE0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H1FFFE
                AddrH(3) = &H1FFFF
            Case "PIC18F47J53"
                CodeMem = &H1FFFF
                DevID2 = &H58
                ' DeviceID is &H58E0. This is the last F Case that overrides TprogD and TprogC.
                ' Every 6x to 9x Case after it sets Tprog only.
                DevID1 = &HE0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H1FFFE
                AddrH(3) = &H1FFFF
            ' From here through the 9x parts, slot 3 is &H0 and only slots 0 to 2 follow the
            ' CodeMem pattern. The addresses therefore end at CodeMem - 2, for example &H1FFD when
            ' CodeMem is &H1FFF.
            Case "PIC18F63J11"
                CodeMem = &H1FFF
                ' DeviceID is &H3900. The &H39 group, 63J11, 64J11, 65J11, 83J11, 84J11 and 85J11,
                ' takes DevID1 &H0, &H20, &H60, &H80, &HA0 and &HE0.
                DevID2 = &H39
                DevID1 = &H0
                ' Tprog becomes 6000, and TprogD and TprogC stay at 10000. CodeMem &H1FFF is the
                ' smallest value in any Case here, a span of &H2000 = 8192, and the last address
                ' set is AddrH(2) = &H1FFD.
                Tprog = 6000
                AddrL(0) = &H1FF8
                AddrH(0) = &H1FF9
                AddrL(1) = &H1FFA
                AddrH(1) = &H1FFB
                AddrL(2) = &H1FFC
                AddrH(2) = &H1FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F63J90"
                CodeMem = &H1FFF
                ' DeviceID is &H3800. The 63, 64, 65, 83, 84 and 85 J90 Cases mirror the J11 Cases
                ' of the same size one DevID2 lower, &H38 against &H39, with an identical DevID1
                ' each time.
                DevID2 = &H38
                DevID1 = &H0
                Tprog = 6000
                AddrL(0) = &H1FF8
                AddrH(0) = &H1FF9
                AddrL(1) = &H1FFA
                AddrH(1) = &H1FFB
                AddrL(2) = &H1FFC
                AddrH(2) = &H1FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F64J11"
                CodeMem = &H3FFF
                ' DeviceID is &H3920. CodeMem &H3FFF matches the 24J and 44J Cases, but with slot
                ' 3 cleared the last address is AddrH(2) = &H3FFD, not &H3FFF.
                DevID2 = &H39
                DevID1 = &H20
                Tprog = 6000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F64J90"
                CodeMem = &H3FFF
                DevID2 = &H38
                ' DeviceID is &H3820. Apart from the DevID pair, every value set here, CodeMem,
                ' Tprog 6000 and the three slots, equals the 64J11 Case.
                DevID1 = &H20
                Tprog = 6000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F65J10"
                CodeMem = &H7FFF
                ' DeviceID is &H1520. DevID2 &H15 is shared by 65J10, 65J15, 66J10, 66J15, 67J10
                ' and 85J10, with DevID1 &H20, &H40, &H60, &H80, &HA0 and &HE0.
                DevID2 = &H15
                DevID1 = &H20
                ' Tprog is 10000 here, while the neighbouring 65J11, 65J50 and 65J90 Cases, with
                ' the same CodeMem &H7FFF, use 6000.
                Tprog = 10000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F65J11"
                CodeMem = &H7FFF
                DevID2 = &H39
                ' DeviceID is &H3960. CodeMem &H7FFF gives slots from &H7FF8 to &H7FFD with slot 3
                ' zeroed.
                DevID1 = &H60
                Tprog = 6000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F65J15"
                ' CodeMem is not always a power of two minus one: &HBFFF + 1 = &HC000 = 49152. The
                ' slots still start at CodeMem - 7, which is &HBFF8.
                CodeMem = &HBFFF
                ' DeviceID is &H1540, the step after 65J10's &H1520 in the &H15 group.
                DevID2 = &H15
                DevID1 = &H40
                ' Tprog is 10000, as in the 65J10 Case. The PIC18F85J15 Case below, with the same
                ' CodeMem &HBFFF, uses 6000.
                Tprog = 10000
                AddrL(0) = &HBFF8
                AddrH(0) = &HBFF9
                AddrL(1) = &HBFFA
                AddrH(1) = &HBFFB
                AddrL(2) = &HBFFC
                AddrH(2) = &HBFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F65J50"
                CodeMem = &H7FFF
                ' DeviceID is &H4100. &H41 covers 65J50, 66J50, 66J55, 67J50, 85J50 and 86J50,
                ' with DevID1 &H0, &H40, &H60, &H80, &HA0 and &HE0.
                DevID2 = &H41
                DevID1 = &H0
                Tprog = 6000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F65J90"
                CodeMem = &H7FFF
                ' DeviceID is &H3860. Settings other than DevID2 equal the 65J11 Case, including
                ' DevID1 &H60.
                DevID2 = &H38
                DevID1 = &H60
                Tprog = 6000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
                ' 66 devices Family
            Case "PIC18F66J10"
                CodeMem = &HFFFF
                DevID2 = &H15
                ' DeviceID is &H1560. CodeMem &HFFFF gives a span of &H10000 = 65536, and AddrH(2)
                ' = &HFFFD is the highest address this Case sets.
                DevID1 = &H60
                ' Tprog is 10000 here and in the 66J15, 66J60, 66J65, 67J10 and 67J60 Cases. Every
                ' other 66 and 67 Case uses 6000.
                Tprog = 10000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F66J11"
                CodeMem = &HFFFF
                ' DeviceID is &H4440. &H44 is also set by the 66J16, 67J11 and 86J11 Cases, with
                ' DevID1 &H60, &H80 and &HE0.
                DevID2 = &H44
                DevID1 = &H40
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F66J15"
                ' &H17FFF + 1 = &H18000 = 98304. The addresses start at &H17FF8, as the pattern
                ' gives.
                CodeMem = &H17FFF
                DevID2 = &H15
                ' DeviceID is &H1580. With CodeMem &H17FFF the highest address set is AddrH(2) =
                ' &H17FFD.
                DevID1 = &H80
                Tprog = 10000
                AddrL(0) = &H17FF8
                AddrH(0) = &H17FF9
                AddrL(1) = &H17FFA
                AddrH(1) = &H17FFB
                AddrL(2) = &H17FFC
                AddrH(2) = &H17FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F66J16"
                CodeMem = &H17FFF
                ' DeviceID is &H4460. CodeMem &H17FFF matches the 66J15 Case, but Tprog here is
                ' 6000 rather than 10000.
                DevID2 = &H44
                DevID1 = &H60
                Tprog = 6000
                AddrL(0) = &H17FF8
                AddrH(0) = &H17FF9
                AddrL(1) = &H17FFA
                AddrH(1) = &H17FFB
                AddrL(2) = &H17FFC
                AddrH(2) = &H17FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F66J50"
                CodeMem = &HFFFF
                ' DeviceID is &H4140. CodeMem &HFFFF and the three slots match the 66J10 and 66J11
                ' Cases.
                DevID2 = &H41
                DevID1 = &H40
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F66J55"
                CodeMem = &H17FFF
                ' DeviceID is &H4160. CodeMem &H17FFF puts the slots at &H17FF8 through &H17FFD.
                DevID2 = &H41
                DevID1 = &H60
                Tprog = 6000
                AddrL(0) = &H17FF8
                AddrH(0) = &H17FF9
                AddrL(1) = &H17FFA
                AddrH(1) = &H17FFB
                AddrL(2) = &H17FFC
                AddrH(2) = &H17FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F66J60"
                CodeMem = &HFFFF
                ' DeviceID is &H1800. &H18 is also used by the 86J60 and 96J60 Cases with DevID1
                ' &H20 and &H40, and both of those set Tprog 3400 where this Case sets 10000.
                DevID2 = &H18
                DevID1 = &H0
                Tprog = 10000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F66J65"
                CodeMem = &H17FFF
                ' DeviceID is &H1F00. &H1F runs through 66J65, 67J60, 86J65, 87J60, 96J65 and
                ' 97J60 at DevID1 &H0, &H20, &H40, &H60, &H80 and &HA0.
                DevID2 = &H1F
                DevID1 = &H0
                Tprog = 10000
                AddrL(0) = &H17FF8
                AddrH(0) = &H17FF9
                AddrL(1) = &H17FFA
                AddrH(1) = &H17FFB
                AddrL(2) = &H17FFC
                AddrH(2) = &H17FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F66J90"
                CodeMem = &HFFFF
                ' DeviceID is &H5000. Twelve Cases, from 66J90 to 97J72, use DevID2 &H50, and some
                ' pairs of them also set the same DevID1.
                DevID2 = &H50
                DevID1 = &H0
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F66J93"
                CodeMem = &HFFFF
                ' DevID2 &H50 and DevID1 &H40 give DeviceID &H5040, the value the PIC18F86J72 Case
                ' also produces. CodeMem &HFFFF, the slots and Tprog 6000 match as well, so the
                ' two parts end with the same settings apart from CfgFileName.
                DevID2 = &H50
                DevID1 = &H40
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F67J10"
                CodeMem = &H1FFFF
                DevID2 = &H15
                ' DeviceID is &H15A0. CodeMem &H1FFFF puts AddrH(2) at &H1FFFD, and Tprog 10000
                ' matches the 65J10 and 66J10 Cases.
                DevID1 = &HA0
                Tprog = 10000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F67J11"
                CodeMem = &H1FFFF
                DevID2 = &H44
                ' DeviceID is &H4480. The slots run &H1FFF8 to &H1FFFD, as in every 67 Case.
                DevID1 = &H80
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F67J50"
                CodeMem = &H1FFFF
                DevID2 = &H41
                ' DeviceID is &H4180. Other than DevID2, this Case stores the same values as
                ' 67J11.
                DevID1 = &H80
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F67J60"
                CodeMem = &H1FFFF
                DevID2 = &H1F
                ' DeviceID is &H1F20. Tprog is 10000 here, while the 87J60 and 97J60 Cases, with
                ' the same CodeMem &H1FFFF, use 3400.
                DevID1 = &H20
                Tprog = 10000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F67J90"
                CodeMem = &H1FFFF
                DevID2 = &H50
                ' DeviceID is &H5020. CodeMem &H1FFFF with Tprog 6000, the same as 67J93.
                DevID1 = &H20
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F67J93"
                CodeMem = &H1FFFF
                DevID2 = &H50
                ' DeviceID is &H5060, the value the PIC18F87J72 Case also gives. That Case
                ' likewise sets CodeMem &H1FFFF, the same three slots and Tprog 6000.
                DevID1 = &H60
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
                ' 83 devices family
            Case "PIC18F83J11"
                CodeMem = &H1FFF
                DevID2 = &H39
                ' DeviceID is &H3980. CodeMem &H1FFF, Tprog 6000 and DevID2 &H39 all equal the
                ' 63J11 Case, so DevID1, &H80 against &H0, is the only difference.
                DevID1 = &H80
                Tprog = 6000
                AddrL(0) = &H1FF8
                AddrH(0) = &H1FF9
                AddrL(1) = &H1FFA
                AddrH(1) = &H1FFB
                AddrL(2) = &H1FFC
                AddrH(2) = &H1FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F83J90"
                CodeMem = &H1FFF
                DevID2 = &H38
                ' DeviceID is &H3880. This Case differs from the 63J90 Case only in DevID1.
                DevID1 = &H80
                Tprog = 6000
                AddrL(0) = &H1FF8
                AddrH(0) = &H1FF9
                AddrL(1) = &H1FFA
                AddrH(1) = &H1FFB
                AddrL(2) = &H1FFC
                AddrH(2) = &H1FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
                ' 84 devices family
            Case "PIC18F84J11"
                CodeMem = &H3FFF
                DevID2 = &H39
                ' DeviceID is &H39A0. CodeMem &H3FFF and the slots up to &H3FFD match the 64J11
                ' Case.
                DevID1 = &HA0
                Tprog = 6000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F84J90"
                CodeMem = &H3FFF
                DevID2 = &H38
                ' DeviceID is &H38A0. This Case differs from the 64J90 Case only in DevID1, &HA0
                ' against &H20.
                DevID1 = &HA0
                Tprog = 6000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
                '85 devices family
            Case "PIC18F85J10"
                ' The 85J10 Case uses Tprog = 6000, while the 65J10, 66J10 and 67J10 Cases use
                ' 10000. The 85J15 and 86J15 Cases likewise use 6000 where 65J15 and 66J15 use
                ' 10000.
                CodeMem = &H7FFF
                ' DeviceID is &H15E0, the highest value in the &H15 group.
                DevID2 = &H15
                DevID1 = &HE0
                Tprog = 6000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F85J11"
                CodeMem = &H7FFF
                DevID2 = &H39
                ' DeviceID is &H39E0, the highest of the &H39 group. CodeMem &H7FFF and Tprog 6000
                ' match the 65J11 Case.
                DevID1 = &HE0
                Tprog = 6000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F85J15"
                CodeMem = &HBFFF
                DevID2 = &H17
                ' DeviceID is &H1700. CodeMem &HBFFF is a span of &HC000 = 49152, with slots from
                ' &HBFF8 to &HBFFD.
                DevID1 = &H0
                Tprog = 6000
                AddrL(0) = &HBFF8
                AddrH(0) = &HBFF9
                AddrL(1) = &HBFFA
                AddrH(1) = &HBFFB
                AddrL(2) = &HBFFC
                AddrH(2) = &HBFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F85J50"
                CodeMem = &H7FFF
                DevID2 = &H41
                ' DeviceID is &H41A0. Settings other than the DevID pair match the 65J50 Case.
                DevID1 = &HA0
                Tprog = 6000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F85J90"
                CodeMem = &H7FFF
                DevID2 = &H38
                ' DeviceID is &H38E0, the highest of the &H38 group.
                DevID1 = &HE0
                Tprog = 6000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
                ' 86 devices family
            Case "PIC18F86J10"
                CodeMem = &HFFFF
                DevID2 = &H17
                ' DeviceID is &H1720. &H17 holds the 85J15, 86J10, 86J15 and 87J10 Cases at DevID1
                ' &H0, &H20, &H40 and &H60.
                DevID1 = &H20
                ' Tprog is 6000, whereas the 66J10 Case, with the same CodeMem &HFFFF, uses 10000.
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F86J11"
                CodeMem = &HFFFF
                DevID2 = &H44
                ' DeviceID is &H44E0, the highest of the &H44 group.
                DevID1 = &HE0
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F86J15"
                CodeMem = &H17FFF
                DevID2 = &H17
                ' DeviceID is &H1740. CodeMem &H17FFF gives slots from &H17FF8 to &H17FFD.
                DevID1 = &H40
                Tprog = 6000
                AddrL(0) = &H17FF8
                AddrH(0) = &H17FF9
                AddrL(1) = &H17FFA
                AddrH(1) = &H17FFB
                AddrL(2) = &H17FFC
                AddrH(2) = &H17FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F86J16"
                CodeMem = &H17FFF
                DevID2 = &H45
                ' DeviceID is &H4500. &H45 is also used by the 87J11 Case, with DevID1 &H20.
                DevID1 = &H0
                Tprog = 6000
                AddrL(0) = &H17FF8
                AddrH(0) = &H17FF9
                AddrL(1) = &H17FFA
                AddrH(1) = &H17FFB
                AddrL(2) = &H17FFC
                AddrH(2) = &H17FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F86J50"
                CodeMem = &HFFFF
                DevID2 = &H41
                ' DeviceID is &H41E0, the highest of the &H41 group.
                DevID1 = &HE0
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F86J55"
                CodeMem = &H17FFF
                DevID2 = &H42
                ' DeviceID is &H4200. &H42 is shared only with the 87J50 Case, at DevID1 &H20.
                DevID1 = &H0
                Tprog = 6000
                AddrL(0) = &H17FF8
                AddrH(0) = &H17FF9
                AddrL(1) = &H17FFA
                AddrH(1) = &H17FFB
                AddrL(2) = &H17FFC
                AddrH(2) = &H17FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F86J60"
                CodeMem = &HFFFF
                DevID2 = &H18
                ' DeviceID is &H1820, the middle of the three &H18 values &H1800, &H1820 and
                ' &H1840.
                DevID1 = &H20
                ' Tprog = 3400 appears only in the J60 and J65 Cases of the 8x and 9x parts. The
                ' 66J60, 66J65 and 67J60 Cases use 10000.
                Tprog = 3400
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F86J65"
                CodeMem = &H17FFF
                DevID2 = &H1F
                DevID1 = &H40
                ' DeviceID is &H1F40. Tprog 3400 here contrasts with the 10000 set by the 66J65
                ' Case, which has the same CodeMem &H17FFF.
                Tprog = 3400
                AddrL(0) = &H17FF8
                AddrH(0) = &H17FF9
                AddrL(1) = &H17FFA
                AddrH(1) = &H17FFB
                AddrL(2) = &H17FFC
                AddrH(2) = &H17FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F86J72"
                CodeMem = &HFFFF
                DevID2 = &H50
                ' DeviceID is &H5040, the same value as the 66J93 Case, with matching CodeMem,
                ' slots and Tprog.
                DevID1 = &H40
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F86J90"
                CodeMem = &HFFFF
                DevID2 = &H50
                ' DeviceID is &H5080. CodeMem &HFFFF and Tprog 6000 match the other 86 Cases in
                ' the &H50 group.
                DevID1 = &H80
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F86J93"
                CodeMem = &HFFFF
                DevID2 = &H50
                ' DeviceID is &H50C0. The PIC18F96J72 Case produces the same value with the same
                ' CodeMem &HFFFF and Tprog 6000.
                DevID1 = &HC0
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
                ' 87 devices family
            Case "PIC18F87J10"
                CodeMem = &H1FFFF
                DevID2 = &H17
                DevID1 = &H60
                ' Tprog is 6000, against 10000 for the 67J10 Case, although both set CodeMem
                ' &H1FFFF. DeviceID here is &H1760.
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F87J11"
                CodeMem = &H1FFFF
                DevID2 = &H45
                ' DeviceID is &H4520. CodeMem &H1FFFF puts AddrH(2) at &H1FFFD.
                DevID1 = &H20
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F87J50"
                CodeMem = &H1FFFF
                DevID2 = &H42
                ' DeviceID is &H4220.
                DevID1 = &H20
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F87J60"
                CodeMem = &H1FFFF
                DevID2 = &H1F
                ' DeviceID is &H1F60. Tprog is 3400, the same as the 86J60 Case.
                DevID1 = &H60
                Tprog = 3400
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F87J72"
                CodeMem = &H1FFFF
                DevID2 = &H50
                ' DeviceID is &H5060, the same value as the 67J93 Case.
                DevID1 = &H60
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F87J90"
                CodeMem = &H1FFFF
                DevID2 = &H50
                ' DeviceID is &H50A0.
                DevID1 = &HA0
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F87J93"
                CodeMem = &H1FFFF
                DevID2 = &H50
                ' DeviceID is &H50E0. The PIC18F97J72 Case gives the same value with the same
                ' CodeMem &H1FFFF and Tprog 6000.
                DevID1 = &HE0
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
                ' 96 devices family
            Case "PIC18F96J60"
                CodeMem = &HFFFF
                DevID2 = &H18
                ' DeviceID is &H1840. Tprog 3400 matches the 86J60 Case, which uses the same
                ' CodeMem &HFFFF.
                DevID1 = &H40
                Tprog = 3400
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F96J65"
                CodeMem = &H17FFF
                DevID2 = &H1F
                ' DeviceID is &H1F80. CodeMem &H17FFF gives slots from &H17FF8 to &H17FFD.
                DevID1 = &H80
                Tprog = 3400
                AddrL(0) = &H17FF8
                AddrH(0) = &H17FF9
                AddrL(1) = &H17FFA
                AddrH(1) = &H17FFB
                AddrL(2) = &H17FFC
                AddrH(2) = &H17FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F96J72"
                CodeMem = &HFFFF
                DevID2 = &H50
                ' DeviceID is &H50C0, the same value the 86J93 Case produces.
                DevID1 = &HC0
                Tprog = 6000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
                ' 97 devices family
            Case "PIC18F97J60"
                CodeMem = &H1FFFF
                DevID2 = &H1F
                ' DeviceID is &H1FA0, the last of the &H1F group.
                DevID1 = &HA0
                Tprog = 3400
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18F97J72"
                CodeMem = &H1FFFF
                ' DeviceID is &H50E0, the same as the 87J93 Case. This is the last Case that
                ' clears slot 3, and the LF Cases after it return to the 2x and 4x layouts.
                DevID2 = &H50
                DevID1 = &HE0
                Tprog = 6000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H0
                AddrH(3) = &H0
                ' PIC18LF devices
            Case "PIC18LF24J10"
                CodeMem = &H3FFF
                DevID2 = &H1D
                ' DeviceID is &H1D40. The LF J10 Cases keep the F part's DevID2 and add &H40 to
                ' its DevID1, so PIC18F24J10's &H1D00 becomes &H1D40 here.
                DevID1 = &H40
                ' The LF J10 parts also take the F part's file; PIC18F24J10 has the same CodeMem
                ' and addresses.
                CfgFileName = "PIC18F24J10"
                ' Unlike PIC18F24J10, whose file it shares, this Case sets only Tprog, so TprogD
                ' and TprogC stay at 10000.
                Tprog = 10000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H0
                AddrH(2) = &H3FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            ' This Case sets no timing field, so it runs with Tprog 1000, TprogC 10000 and TprogD
            ' 10000 from the defaults. The PIC18LF24J50 Case below is the same.
            Case "PIC18LF24J11"
                CodeMem = &H3FFF
                ' DeviceID is &H4E40, which is PIC18F24J11's &H4D80 plus &HC0. Every LF J11 and LF
                ' J50 Case here sits &HC0 above the F Case of the same size.
                DevID2 = &H4E
                DevID1 = &H40
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H3FFE
                AddrH(3) = &H3FFF
            Case "PIC18LF24J50"
                CodeMem = &H3FFF
                ' DeviceID is &H4CC0, &HC0 above PIC18F24J50's &H4C00. As with LF24J11, no timing
                ' field is overridden.
                DevID2 = &H4C
                DevID1 = &HC0
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H3FFE
                AddrH(3) = &H3FFF
            Case "PIC18LF25J10"
                CodeMem = &H7FFF
                DevID2 = &H1C
                ' DeviceID is &H1C40, PIC18F25J10's &H1C00 plus &H40. As in that Case, only Tprog
                ' is overridden.
                DevID1 = &H40
                CfgFileName = "PIC18F25J10"
                Tprog = 10000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H0
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18LF25J11"
                CodeMem = &H7FFF
                DevID2 = &H4E
                ' DeviceID is &H4E60. From this Case on, the LF J11 and J50 Cases override TprogD
                ' and TprogC like their F counterparts and leave Tprog at 1000.
                DevID1 = &H60
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H7FFE
                AddrH(3) = &H7FFF
            Case "PIC18LF25J50"
                CodeMem = &H7FFF
                DevID2 = &H4C
                ' DeviceID is &H4CE0, the last &H4C value. The next LF J50 Case, adding &HC0 to
                ' &H4C40, reaches &H4D00.
                DevID1 = &HE0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H7FFE
                AddrH(3) = &H7FFF
            Case "PIC18LF26J11"
                CodeMem = &HFFFF
                DevID2 = &H4E
                ' DeviceID is &H4E80, which is PIC18F26J11's &H4DC0 plus &HC0.
                DevID1 = &H80
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18LF26J13"
                CodeMem = &HFFFF
                DevID2 = &H5B
                ' DeviceID is &H5B20. &H5B is two above the F J13 DevID2 &H59, and DevID1 is
                ' unchanged.
                DevID1 = &H20
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18LF26J50"
                CodeMem = &HFFFF
                DevID2 = &H4D
                ' DeviceID is &H4D00. DevID2 &H4D is also the F J11 high byte, but those Cases use
                ' DevID1 &H80 to &HE0, so the full IDs never coincide.
                DevID1 = &H0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18LF26J53"
                CodeMem = &HFFFF
                DevID2 = &H5A
                ' DeviceID is &H5A20. &H5A is two above the F J53 DevID2 &H58, and DevID1 stays
                ' &H20.
                DevID1 = &H20
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18LF27J13"
                CodeMem = &H1FFFF
                DevID2 = &H5B
                ' DeviceID is &H5B60. CodeMem &H1FFFF with all four slots filled ends at &H1FFFF.
                DevID1 = &H60
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H1FFFE
                AddrH(3) = &H1FFFF
            Case "PIC18LF27J53"
                CodeMem = &H1FFFF
                DevID2 = &H5A
                ' DeviceID is &H5A60.
                DevID1 = &H60
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H1FFFE
                AddrH(3) = &H1FFFF
            Case "PIC18LF44J10"
                CodeMem = &H3FFF
                DevID2 = &H1D
                ' DeviceID is &H1D60, the fourth &H1D value after &H1D00, &H1D20 and &H1D40. Like
                ' the other LF J10 Cases, it borrows PIC18F24J10's file.
                DevID1 = &H60
                CfgFileName = "PIC18F24J10"
                Tprog = 10000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H0
                AddrH(2) = &H3FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18LF44J11"
                CodeMem = &H3FFF
                DevID2 = &H4E
                ' DeviceID is &H4EA0, which is PIC18F44J11's &H4DE0 plus &HC0.
                DevID1 = &HA0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H3FFE
                AddrH(3) = &H3FFF
            Case "PIC18LF44J50"
                CodeMem = &H3FFF
                DevID2 = &H4D
                ' DeviceID is &H4D20, which is PIC18F44J50's &H4C60 plus &HC0.
                DevID1 = &H20
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H3FF8
                AddrH(0) = &H3FF9
                AddrL(1) = &H3FFA
                AddrH(1) = &H3FFB
                AddrL(2) = &H3FFC
                AddrH(2) = &H3FFD
                AddrL(3) = &H3FFE
                AddrH(3) = &H3FFF
            Case "PIC18LF45J10"
                CodeMem = &H7FFF
                DevID2 = &H1C
                ' DeviceID is &H1C60. This part shares PIC18F25J10's file with the 45J10 and
                ' LF25J10 Cases.
                DevID1 = &H60
                CfgFileName = "PIC18F25J10"
                Tprog = 10000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H0
                AddrH(2) = &H7FFD
                AddrL(3) = &H0
                AddrH(3) = &H0
            Case "PIC18LF45J11"
                CodeMem = &H7FFF
                DevID2 = &H4E
                ' DeviceID is &H4EC0, which is PIC18F45J11's &H4E00 plus &HC0.
                DevID1 = &HC0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H7FFE
                AddrH(3) = &H7FFF
            Case "PIC18LF45J50"
                CodeMem = &H7FFF
                DevID2 = &H4D
                ' DeviceID is &H4D40, which is PIC18F45J50's &H4C80 plus &HC0.
                DevID1 = &H40
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H7FF8
                AddrH(0) = &H7FF9
                AddrL(1) = &H7FFA
                AddrH(1) = &H7FFB
                AddrL(2) = &H7FFC
                AddrH(2) = &H7FFD
                AddrL(3) = &H7FFE
                AddrH(3) = &H7FFF
            Case "PIC18LF46J11"
                CodeMem = &HFFFF
                DevID2 = &H4E
                ' DeviceID is &H4EE0, &HC0 above PIC18F46J11's &H4E20, and the highest of the &H4E
                ' values.
                DevID1 = &HE0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18LF46J13"
                CodeMem = &HFFFF
                DevID2 = &H5B
                ' DeviceID is &H5BA0.
                DevID1 = &HA0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18LF46J50"
                CodeMem = &HFFFF
                DevID2 = &H4D
                ' DeviceID is &H4D60, which is PIC18F46J50's &H4CA0 plus &HC0.
                DevID1 = &H60
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18LF46J53"
                CodeMem = &HFFFF
                DevID2 = &H5A
                ' DeviceID is &H5AA0.
                DevID1 = &HA0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &HFFF8
                AddrH(0) = &HFFF9
                AddrL(1) = &HFFFA
                AddrH(1) = &HFFFB
                AddrL(2) = &HFFFC
                AddrH(2) = &HFFFD
                AddrL(3) = &HFFFE
                AddrH(3) = &HFFFF
            Case "PIC18LF47J13"
                CodeMem = &H1FFFF
                DevID2 = &H5B
                ' DeviceID is &H5BE0, the last of the LF J13 values.
                DevID1 = &HE0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H1FFFE
                AddrH(3) = &H1FFFF
            Case "PIC18LF47J53"
                CodeMem = &H1FFFF
                DevID2 = &H5A
                ' DeviceID is &H5AE0. With CodeMem &H1FFFF and all four slots filled, AddrH(3) =
                ' &H1FFFF, the highest address set by any Case, shared with the other 27J and 47J
                ' Cases.
                DevID1 = &HE0
                TprogD = 4000
                TprogC = 5000
                AddrL(0) = &H1FFF8
                AddrH(0) = &H1FFF9
                AddrL(1) = &H1FFFA
                AddrH(1) = &H1FFFB
                AddrL(2) = &H1FFFC
                AddrH(2) = &H1FFFD
                AddrL(3) = &H1FFFE
                AddrH(3) = &H1FFFF
        End Select
        ' DevID2 is the high byte and DevID1 the low byte. CInt widens DevID2 to Integer before
        ' the multiply by 256. For example, PIC18F25J11 gives &H4D * 256 + &HA0 = &H4DA0 = 19872.
        ' There is no Case Else, so if DevName matched no Case, DevID2, DevID1, CodeMem and the
        ' AddrL/AddrH slots still hold their earlier values, and DeviceID is built from those.
        Device.DeviceID = CInt(DevID2) * 256 + DevID1

    End Sub

End Module
End Namespace
