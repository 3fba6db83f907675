' Loads the description of one PIC18F part, picked by its exact name in DevName, into shared
' fields rather than returning anything. Get18FInfo runs straight through with no early exit. It
' first builds the pin-state words for the current ProgType, then writes the values common to the
' whole family: IDs, addresses, masks, timings and cleared block boundaries. A Select Case on
' DevName then overwrites only what differs for that part, such as memory sizes, ID bytes, erase
' label, block ends, latch size and some timings. Finally it folds the two ID bytes into DeviceID,
' so DevName and ProgType must be set before the call, and the defaults must stay ahead of the
' Select or they would undo the per-part values.
Namespace PICProg4U
Partial Module Device
    'Get informations about PIC18F
    Public Sub Get18FInfo()

        ' The order of the steps matters: fixed family settings, then defaults, then the per-part
        ' Select, then DeviceID. Every value lands in shared fields, so calling this again for
        ' another DevName rewrites them in place. A default moved below the Select would overwrite
        ' each part's own value, and one removed from above it would let the previous part's value
        ' carry over.
        DevType = "PIC"
        'PICPgm mode commands
        If ProgType = LVP Then
            ' In LVP mode only MCLR and PGM are raised to enter programming. Data and Clock appear
            ' only in All_Off, where they are driven low.
            ProgMode = _MCLR_Hi + _PGM_Hi
            ' All_Off drives MCLR, PGM, Data and Clock low, which covers both lines ProgMode
            ' raises in LVP mode plus the two serial lines.
            All_Off = _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
        ElseIf ProgType = HVP Then
            ' HVP adds supply control. ProgMode enables the high-voltage path and switches Vpp and
            ' Vdd on while PGM, Data and Clock are held low. Each of its seven terms has its off
            ' or low counterpart in All_Off, so an added term in one word has a matching entry in
            ' the other.
            ProgMode = _HVP_En + _Vpp_On + _Vdd_ON + _MCLR_Hi + _PGM_Lo + _Data_Lo + _Clock_Lo
            All_Off = _HVP_Dis + _Vpp_Off + _Vdd_OFF + _MCLR_Lo + _PGM_Lo + _Data_Lo + _Clock_Lo
        End If

        ' Core and HW are set before the Select and no case assigns them, so they are the same for
        ' every part this method loads, whatever DevName holds.
        Core = 16
        ' The configuration file name is taken straight from DevName. It is therefore the same
        ' exact string the Select Case below matches on, for example "PIC18F452".
        CfgFileName = DevName

        'PICPgm Hardware version
        HW = 53

        ' The three calibration fields and BGbit are cleared here and no case in the Select
        ' touches them, so they stay 0 and False for every name, listed or not.
        CalMem = 0              'PICPgm will read from Calibration memory
        CalMem2 = 0
        CalMemBK = 0            'PICPgm will read from Calibration memory between ConfigMemory
        'that is BackConfig memory
        BGbit = False           'PICPgm will NOT use additional "BackGroundDebuggerEnable" BIT

        ' These addresses and masks are shared by the whole family. &HFFE0 keeps bits 5 through 15
        ' of a 16-bit value and zeroes the low five, so &H0485 And &HFFE0 gives &H0480. &HF and
        ' &HF0 select the low and high nibble of a byte.
        DeviceIDadr = &H3FFFFE  'Device ID address
        DeviceIDmask = &HFFE0   'Device ID mask
        ' With UserIDsize = 8 starting at &H200000, the ID area runs from &H200000 to &H200007
        ' inclusive.
        UserIDadr = &H200000    'ID memory location address
        UserIDsize = 8          'ID memory size
        UserIDmask = &HF        'ID address mask
        UserIDUpper = &HF0      'ID upper datas mask

        ' The programming algorithm label is the same for every part, because no case assigns
        ' Algo; only EraseAlgo varies per case.
        Algo = "Vdd1st"         'Programming algorithm

        'Timing parameters
        Tprog = 1000 'us       'Programming time
        ' Times are in microseconds, so Tera = 10000 is 10 ms. Cases override only what differs:
        ' TprogD becomes 5000 for the first eight Write80h parts and PIC18F4523, TprogC becomes
        ' 10000 for the WriteFF87h group, and Tera changes for PIC18F4523, PIC18F6520 and the
        ' Write018Ah group.
        TprogC = 5000 'us      'Config programming time
        TprogD = 4000 'us      'Data EEPROM programming time
        Tera = 10000 'us       'Erase time

        ' TprogLv copies Tprog at this point, before the Select runs. A case that later raises
        ' Tprog, as the Write018Ah group does to 2000, leaves TprogLv at 1000, while TeraLv is a
        ' separate value that those cases set on their own.
        TprogLv = Tprog 'us    'Minimum Lower Vdd programming time
        ' TeraLv starts at 1000 us, a tenth of Tera, and is changed only by the Write018Ah cases,
        ' to 2000.
        TeraLv = 1000 'us      'Minimum Lower Vdd erase time

        ' All boundaries are reset to 0 on every call because cases set only the blocks their part
        ' has. Without this reset, a small part would inherit the upper blocks of a larger part
        ' loaded earlier: PIC18F242 after PIC18F8720 would keep Block7 = &H1FFFF.
        BootBlock = 0           'No BootBLOCK
        Block0 = 0              'No BLOCK0
        Block1 = 0              'No BLOCK1
        Block2 = 0              'No BLOCK2
        Block3 = 0              'No BLOCK3
        Block4 = 0              'No BLOCK4
        Block5 = 0              'No BLOCK5
        Block6 = 0              'No BLOCK6
        Block7 = 0              'No BLOCK7

        ' DevName is matched as an exact string against each Case label, case-sensitively under
        ' VB's default Option Compare Binary. There is no Case Else. For an unlisted name,
        ' CodeMem, DataMem, TestMem, DevID1, DevID2, EraseAlgo and Latch keep their values from
        ' before the call, while the blocks and timings stay at the defaults above.
        Select Case DevName
            ' Cases are grouped by EraseAlgo. Sizes are written as highest offsets: CodeMem =
            ' &H3FFF is 16383, one less than 16384. Block values rise from Block0 upward and here
            ' end at the same value as CodeMem. Each case sets CodeMem, DataMem, TestMem, both ID
            ' bytes, EraseAlgo, BootBlock, Block0 and Latch, plus any value that differs from the
            ' defaults.
            Case "PIC18F242"
                CodeMem = &H3FFF                                'User code memory size
                DataMem = &HFF                                  'User data meory size
                TestMem = &H3F                                  'Test memory size
                DevID1 = &H80                                   'PIC device ID lo
                DevID2 = &H4                                    'PIC device ID hi
                ' EraseAlgo is stored as plain text and this method does not check it against any
                ' list, so the label must be spelled exactly as written in the other cases of its
                ' group.
                EraseAlgo = "Write80h"                          'Erase algorithm
                BootBlock = &H1FF                               'BootBlock size
                Block0 = &H1FFF                                 'BLOCK0 size
                Block1 = &H3FFF                                 'BLOCK1 size
                'No BLOCK2
                'No BLOCK3
                'No BLOCK4
                'No BLOCK5
                'No BLOCK6
                'No BLOCK7
                TprogD = 5000 'us                               'Data EEPROM programming time
                Latch = 8                                       'Program or Erase latch
            ' PIC18F248 has the same layout as PIC18F242 apart from the ID bytes. DevID2 = &H8 and
            ' DevID1 = &H0 make DeviceID &H0800 (2048) at the end.
            Case "PIC18F248"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &H8
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                ' TprogD = 5000 replaces the 4000 us default. Only the first eight Write80h cases,
                ' 242 through 458, and PIC18F4523 do this.
                TprogD = 5000 'us
                Latch = 8
            ' Doubling CodeMem to &H7FFF needs two more boundaries. Block2 = &H5FFF and Block3 =
            ' &H7FFF continue the &H2000 steps of Block0 and Block1, and the last one again equals
            ' CodeMem.
            Case "PIC18F252"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &H4
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                TprogD = 5000 'us
                Latch = 8
            Case "PIC18F258"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H40
                DevID2 = &H8
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                TprogD = 5000 'us
                Latch = 8
            ' The 44x cases repeat the 24x layouts, and the 45x cases repeat the 25x ones. Only
            ' DevID1 and DevID2 tell a pair apart: PIC18F442 gives &H04A0 against &H0480 for
            ' PIC18F242.
            Case "PIC18F442"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &HA0
                DevID2 = &H4
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                TprogD = 5000 'us
                Latch = 8
            Case "PIC18F448"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H8
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                TprogD = 5000 'us
                Latch = 8
            Case "PIC18F452"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H4
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                TprogD = 5000 'us
                Latch = 8
            Case "PIC18F458"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H60
                DevID2 = &H8
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                TprogD = 5000 'us
                Latch = 8
            ' From here the Write80h parts no longer set TprogD, so they keep the 4000 us default
            ' instead of 5000. TestMem is &HBF rather than &H3F, and blocks step by &H800.
            Case "PIC18F1220"
                CodeMem = &HFFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &HE0
                DevID2 = &H7
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H7FF
                Block1 = &HFFF
                ' Latch is 8 for every Write80h part, small or large, and also for the 18FX439 and
                ' 18FX539 cases.
                Latch = 8
            Case "PIC18F1320"
                ' PIC18F1320 splits its &H1FFF of code into four &H800 steps ending at &H7FF,
                ' &HFFF, &H17FF and &H1FFF.
                CodeMem = &H1FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &HC0
                DevID2 = &H7
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H7FF
                Block1 = &HFFF
                Block2 = &H17FF
                Block3 = &H1FFF
                Latch = 8
            ' PIC18F2220 and PIC18F4220 repeat PIC18F1220's sizes and blocks, and PIC18F2320 and
            ' PIC18F4320 repeat PIC18F1320's. Only the ID bytes differ, with DevID2 = &H5
            ' throughout.
            Case "PIC18F2220"
                CodeMem = &HFFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H80
                DevID2 = &H5
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H7FF
                Block1 = &HFFF
                Latch = 8
            Case "PIC18F2320"
                CodeMem = &H1FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H0
                DevID2 = &H5
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H7FF
                Block1 = &HFFF
                Block2 = &H17FF
                Block3 = &H1FFF
                Latch = 8
            Case "PIC18F4220"
                CodeMem = &HFFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &HA0
                DevID2 = &H5
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H7FF
                Block1 = &HFFF
                Latch = 8
            Case "PIC18F4320"
                CodeMem = &H1FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H20
                DevID2 = &H5
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H7FF
                Block1 = &HFFF
                Block2 = &H17FF
                Block3 = &H1FFF
                Latch = 8
            ' PIC18F1230 is the first part with EraseAlgo "Write0F87h". BootBlock is &H0, the same
            ' as the default. DataMem is &H7F (127, one less than 128), half the &HFF of every
            ' part above.
            Case "PIC18F1230"
                CodeMem = &HFFF                                 'User code memory size in bytes
                DataMem = &H7F                                  'User data meory size in bytes
                TestMem = &HFF                                  'Test memory size in bytes
                DevID1 = &H0                                    'PIC device ID lo
                DevID2 = &H1E                                   'PIC device ID hi
                EraseAlgo = "Write0F87h"                        'Erase algorithm
                BootBlock = &H0                                 'BootBlock size
                Block0 = &H7FF                                  'BLOCK0 size in bytes
                Block1 = &HFFF                                  'BLOCK1 size in bytes
                'No BLOCK2
                'No BLOCK3
                'No BLOCK4
                'No BLOCK5
                'No BLOCK6
                'No BLOCK7
                Latch = 8                                       'Program or Erase latch size in bytes
            ' PIC18F1330 has twice the code memory of PIC18F1230 with the same two-block split:
            ' Block0 = &HFFF is half of CodeMem = &H1FFF counted from 0.
            Case "PIC18F1330"
                CodeMem = &H1FFF
                DataMem = &H7F
                TestMem = &HFF
                DevID1 = &H20
                DevID2 = &H1E
                EraseAlgo = "Write0F87h"
                BootBlock = &H0
                Block0 = &HFFF
                Block1 = &H1FFF
                Latch = 8
            ' The "Write3F8Fh" cases start here. Latch in this group is 8 for the x221 and x321
            ' parts and 16 for the x450 parts. It is 32 for the others with up to &H7FFF of code,
            ' and 64 for every part with &HBFFF or more.
            Case "PIC18F2221"
                CodeMem = &HFFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H60
                DevID2 = &H21
                ' Sizes and blocks match PIC18F2220, but EraseAlgo and the zero BootBlock differ;
                ' that BootBlock was &H1FF there.
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H7FF
                Block1 = &HFFF
                Latch = 8
            Case "PIC18F2321"
                CodeMem = &H1FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H20
                DevID2 = &H21
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &HFFF
                Block1 = &H1FFF
                Latch = 8
            ' DataMem is &H0 here, while PIC18F2420 below uses &HFF with all other fields alike
            ' apart from the ID bytes. BootBlock rises to &H7FF, 2048 locations counted from 0,
            ' against 512 for the &H1FF of the Write80h parts.
            Case "PIC18F2410"
                CodeMem = &H3FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H60
                DevID2 = &H11
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                ' Latch = 32 here is four times the 8 used by the Write80h parts.
                Latch = 32
            Case "PIC18F2420"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H40
                DevID2 = &H11
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                ' Latch varies between models in the same erase group. PIC18F2450 uses 16 and
                ' PIC18F2420 uses 32, so a new case has to take its own value rather than copy a
                ' neighbour's.
                Latch = 32
            ' PIC18F2423 shares every value with PIC18F2420 except DevID1, &H50 against &H40. This
            ' gives DeviceID &H1150 instead of &H1140.
            Case "PIC18F2423"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H50
                DevID2 = &H11
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Latch = 32
            ' PIC18F2450 has a BootBlock of &H0 and a DataMem of &H0, with a Latch of 16, where
            ' its neighbours use &H7FF and 32.
            Case "PIC18F2450"
                CodeMem = &H3FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H24
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H1FFF
                Block1 = &H3FFF
                Latch = 16
            ' Code memory of &H5FFF (24576 locations) needs three blocks. Block2 ends at the same
            ' &H5FFF and Block3 stays at its 0 default.
            Case "PIC18F2455"
                CodeMem = &H5FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H60
                DevID2 = &H12
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Latch = 32
            ' PIC18F2458 has the same memory map as PIC18F2455. Only DevID2 differs, &H2A against
            ' &H12, which makes DeviceID &H2A60.
            Case "PIC18F2458"
                CodeMem = &H5FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H60
                DevID2 = &H2A
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Latch = 32
            ' The x480 and x580 parts in this group set BootBlock to &H0, while the similar-sized
            ' x420 and x520 parts use &H7FF.
            Case "PIC18F2480"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &HE0
                DevID2 = &H1A
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H1FFF
                Block1 = &H3FFF
                Latch = 32
            Case "PIC18F2510"
                CodeMem = &H7FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H11
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            ' From &HBFFF of code upward, blocks step by &H4000 instead of &H2000: Block0 =
            ' &H3FFF, Block1 = &H7FFF and Block2 = &HBFFF, which equals CodeMem. Latch goes to 64.
            Case "PIC18F2515"
                CodeMem = &HBFFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &HE0
                DevID2 = &HC
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Latch = 64
            Case "PIC18F2520"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &H11
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            Case "PIC18F2523"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H10
                DevID2 = &H11
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            ' DataMem = &H3FF (1024 locations) is four times the &HFF of the smaller parts.
            Case "PIC18F2525"
                CodeMem = &HBFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HC0
                DevID2 = &HC
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Latch = 64
            Case "PIC18F2550"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H40
                DevID2 = &H12
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            Case "PIC18F2553"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H40
                DevID2 = &H2A
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            Case "PIC18F2580"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &HC0
                DevID2 = &H1A
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            Case "PIC18F2585"
                CodeMem = &HBFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HE0
                DevID2 = &HE
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Latch = 64
            ' With CodeMem = &HFFFF, a fourth &H4000 step, Block3 = &HFFFF, completes the map.
            Case "PIC18F2610"
                CodeMem = &HFFFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &HA0
                DevID2 = &HC
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 64
            Case "PIC18F2620"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H80
                DevID2 = &HC
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 64
            Case "PIC18F2680"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HC0
                DevID2 = &HE
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 64
            ' CodeMem = &H13FFF is above &HFFFF, so these fields hold values wider than 16 bits. A
            ' fifth &H4000 step ends Block4 at the same &H13FFF.
            Case "PIC18F2682"
                CodeMem = &H13FFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &H27
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Latch = 64
            ' PIC18F2685 adds Block5 = &H17FFF, the sixth &H4000 step, which matches its CodeMem.
            Case "PIC18F2685"
                CodeMem = &H17FFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H27
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                Latch = 64
            ' The 4221 and 4321 cases sit in the Write3F8Fh group but use a Latch of 8 and a
            ' BootBlock of &H0, like PIC18F2221 and PIC18F2321.
            Case "PIC18F4221"
                CodeMem = &HFFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H40
                DevID2 = &H21
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H7FF
                Block1 = &HFFF
                Latch = 8
            Case "PIC18F4321"
                CodeMem = &H1FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H0
                DevID2 = &H21
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &HFFF
                Block1 = &H1FFF
                Latch = 8
                Block7 = &H0
            ' The 44xx and 45xx parts below largely follow the 24xx and 25xx layouts case by case
            ' with their own ID bytes. Among them only PIC18F4523 also changes timing values.
            Case "PIC18F4410"
                CodeMem = &H3FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &HE0
                DevID2 = &H10
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Latch = 32
            Case "PIC18F4420"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &HC0
                DevID2 = &H10
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Latch = 32
            Case "PIC18F4423"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &HD0
                DevID2 = &H10
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Latch = 32
            Case "PIC18F4450"
                CodeMem = &H3FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &H24
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H1FFF
                Block1 = &H3FFF
                Latch = 16
            Case "PIC18F4455"
                CodeMem = &H5FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H12
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Latch = 32
            Case "PIC18F4458"
                CodeMem = &H5FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H2A
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Latch = 32
            Case "PIC18F4480"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &HA0
                DevID2 = &H1A
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H1FFF
                Block1 = &H3FFF
                Latch = 32
            Case "PIC18F4510"
                CodeMem = &H7FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &HA0
                DevID2 = &H10
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            Case "PIC18F4515"
                CodeMem = &HBFFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H60
                DevID2 = &HC
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Latch = 64
            Case "PIC18F4520"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H80
                DevID2 = &H10
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            ' PIC18F4523 is the only Write3F8Fh part that overrides timing. TprogD goes to 5000 us
            ' and Tera drops to 5000 us, half the 10000 us default.
            Case "PIC18F4523"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H90
                DevID2 = &H10
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                TprogD = 5000 'us
                Tera = 5000 'us
                Latch = 32
            Case "PIC18F4525"
                CodeMem = &HBFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H40
                DevID2 = &HC
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Latch = 64
            ' PIC18F4550 and PIC18F4553 share the 4520 memory map. DevID1 = &H0 with DevID2 = &H12
            ' gives DeviceID &H1200, and with &H2A it gives &H2A00.
            Case "PIC18F4550"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &H12
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            Case "PIC18F4553"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &H2A
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            Case "PIC18F4580"
                CodeMem = &H7FFF
                DataMem = &HFF
                TestMem = &H3F
                DevID1 = &H80
                DevID2 = &H1A
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 32
            Case "PIC18F4585"
                CodeMem = &HBFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HA0
                DevID2 = &HE
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Latch = 64
            Case "PIC18F4610"
                CodeMem = &HFFFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &HC
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 64
            Case "PIC18F4620"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &HC
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 64
            Case "PIC18F4680"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H80
                DevID2 = &HE
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 64
            ' The 4682 and 4685 cases mirror 2682 and 2685, reaching past &HFFFF with Block4, and
            ' for 4685 with Block5.
            Case "PIC18F4682"
                CodeMem = &H13FFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H40
                DevID2 = &H27
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Latch = 64
            Case "PIC18F4685"
                CodeMem = &H17FFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H60
                DevID2 = &H27
                EraseAlgo = "Write3F8Fh"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                Latch = 64
            ' The 6xxx and 8xxx parts return to "Write80h" with a Latch of 8. PIC18F6520 is the
            ' only case that sets Tera to 20000 us, double the default.
            Case "PIC18F6520"
                CodeMem = &H7FFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &HB
                EraseAlgo = "Write80h"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Tera = 20000 'us
                Latch = 8
            Case "PIC18F8520"
                CodeMem = &H7FFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &HB
                EraseAlgo = "Write80h"
                BootBlock = &H7FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Block3 = &H7FFF
                Latch = 8
            ' The 6620/8620 and 6720/8720 parts use a BootBlock of &H1FF, while 6520/8520 and the
            ' 6585 to 8621 parts use &H7FF.
            Case "PIC18F6620"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H60
                DevID2 = &H6
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 8
            Case "PIC18F8620"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H40
                DevID2 = &H6
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 8
            ' CodeMem = &H1FFFF uses all eight boundaries, Block0 through Block7, each &H4000 past
            ' the one before, ending at &H1FFFF.
            Case "PIC18F6720"
                CodeMem = &H1FFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H6
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                Block6 = &H1BFFF
                Block7 = &H1FFFF
                Latch = 8
            Case "PIC18F8720"
                CodeMem = &H1FFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &H6
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                Block6 = &H1BFFF
                Block7 = &H1FFFF
                Latch = 8
            ' The 6585 to 8621 cases are not in numeric order. That has no effect, because Select
            ' Case runs the first label equal to DevName and no name appears twice.
            Case "PIC18F6585"
                CodeMem = &HBFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H60
                DevID2 = &HA
                EraseAlgo = "Write80h"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Latch = 8
            Case "PIC18F8585"
                CodeMem = &HBFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H40
                DevID2 = &HA
                EraseAlgo = "Write80h"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Latch = 8
            Case "PIC18F6680"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &HA
                EraseAlgo = "Write80h"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 8
            Case "PIC18F8680"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &HA
                EraseAlgo = "Write80h"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 8
            Case "PIC18F6525"
                CodeMem = &HBFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HE0
                DevID2 = &HA
                EraseAlgo = "Write80h"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Latch = 8
            Case "PIC18F6621"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HA0
                DevID2 = &HA
                EraseAlgo = "Write80h"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 8
            Case "PIC18F8525"
                CodeMem = &HBFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HC0
                DevID2 = &HA
                EraseAlgo = "Write80h"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Latch = 8
            Case "PIC18F8621"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H80
                DevID2 = &HA
                EraseAlgo = "Write80h"
                BootBlock = &H7FF
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Latch = 8
            ' The x331 and x431 parts return to Write80h with &HBF of test memory and blocks in
            ' &H1000 steps. Block0 = &HFFF and Block1 = &H1FFF, and for the &H3FFF parts Block2 =
            ' &H2FFF and Block3 = &H3FFF.
            Case "PIC18F2331"
                CodeMem = &H1FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &HE0
                DevID2 = &H8
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &HFFF
                Block1 = &H1FFF
                Latch = 8
            Case "PIC18F2431"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &HC0
                DevID2 = &H8
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &HFFF
                Block1 = &H1FFF
                Block2 = &H2FFF
                Block3 = &H3FFF
                Latch = 8
            Case "PIC18F4331"
                CodeMem = &H1FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &HA0
                DevID2 = &H8
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &HFFF
                Block1 = &H1FFF
                Latch = 8
            Case "PIC18F4431"
                CodeMem = &H3FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H80
                DevID2 = &H8
                EraseAlgo = "Write80h"
                BootBlock = &H1FF
                Block0 = &HFFF
                Block1 = &H1FFF
                Block2 = &H2FFF
                Block3 = &H3FFF
                Latch = 8
            ' The x439 and x539 parts each carry their own EraseAlgo label. Their ID bytes repeat
            ' other cases: PIC18F2439 has DevID2 = &H4 and DevID1 = &H80 like PIC18F242, and 2539,
            ' 4439 and 4539 repeat 252, 442 and 452. DeviceID is therefore the same for each pair,
            ' and only DevName decides which values are loaded.
            Case "PIC18F2439"
                CodeMem = &H2FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H80
                DevID2 = &H4
                EraseAlgo = "18FX439"
                BootBlock = &H1FF
                ' The x439 parts end their code at &H2FFF, so Block1 stops there instead of at
                ' &H3FFF.
                Block0 = &H1FFF
                Block1 = &H2FFF
                Latch = 8
            Case "PIC18F2539"
                CodeMem = &H5FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H0
                DevID2 = &H4
                EraseAlgo = "18FX539"
                BootBlock = &H1FF
                ' PIC18F2539 splits &H5FFF into three &H2000 blocks, the same split as PIC18F2455.
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Latch = 8
            Case "PIC18F4439"
                CodeMem = &H2FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &HA0
                DevID2 = &H4
                EraseAlgo = "18FX439"
                BootBlock = &H1FF
                Block0 = &H1FFF
                Block1 = &H2FFF
                Latch = 8
            Case "PIC18F4539"
                CodeMem = &H5FFF
                DataMem = &HFF
                TestMem = &HBF
                DevID1 = &H20
                DevID2 = &H4
                EraseAlgo = "18FX539"
                BootBlock = &H1FF
                Block0 = &H1FFF
                Block1 = &H3FFF
                Block2 = &H5FFF
                Latch = 8
            ' The "WriteFF87h" group starts here. Every case in it raises TprogC to 10000 us,
            ' twice the 5000 us default, sets BootBlock to &H0 and uses a Latch of 64.
            Case "PIC18F6527"
                CodeMem = &HBFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H40
                DevID2 = &H13
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                ' TprogC is the only timing these cases change. Tprog, TprogD and Tera keep the
                ' defaults set before the Select.
                TprogC = 10000 'us
                Latch = 64
            Case "PIC18F8527"
                CodeMem = &HBFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H60
                DevID2 = &H13
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                TprogC = 10000 'us
                Latch = 64
            Case "PIC18F6622"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H80
                DevID2 = &H13
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                TprogC = 10000 'us
                Latch = 64
            Case "PIC18F8622"
                CodeMem = &HFFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HA0
                DevID2 = &H13
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                TprogC = 10000 'us
                Latch = 64
            Case "PIC18F6627"
                CodeMem = &H17FFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HC0
                DevID2 = &H13
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                TprogC = 10000 'us
                Latch = 64
            Case "PIC18F8627"
                CodeMem = &H17FFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HE0
                DevID2 = &H13
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                TprogC = 10000 'us
                Latch = 64
            ' The 6722 and 8722 parts fill all eight blocks up to &H1FFFF, matching CodeMem.
            Case "PIC18F6722"
                CodeMem = &H1FFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &H14
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                Block6 = &H1BFFF
                Block7 = &H1FFFF
                TprogC = 10000 'us
                Latch = 64
            Case "PIC18F8722"
                CodeMem = &H1FFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H14
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                Block6 = &H1BFFF
                Block7 = &H1FFFF
                TprogC = 10000 'us
                Latch = 64
            Case "PIC18F6628"
                CodeMem = &H17FFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HC0
                DevID2 = &H49
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                Block6 = &H1BFFF
                Block7 = &H1FFFF
                TprogC = 10000 'us
                Latch = 64
            Case "PIC18F6723"
                CodeMem = &H1FFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H0
                ' DevID2 = &H4A with DevID1 = &H0 gives DeviceID &H4A00 (18944) for this part.
                DevID2 = &H4A
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                Block6 = &H1BFFF
                Block7 = &H1FFFF
                TprogC = 10000 'us
                Latch = 64
            Case "PIC18F8628"
                CodeMem = &H17FFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &HE0
                DevID2 = &H49
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                Block6 = &H1BFFF
                Block7 = &H1FFFF
                TprogC = 10000 'us
                Latch = 64
            Case "PIC18F8723"
                CodeMem = &H1FFFF
                DataMem = &H3FF
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H4A
                EraseAlgo = "WriteFF87h"
                BootBlock = &H0
                Block0 = &H3FFF
                Block1 = &H7FFF
                Block2 = &HBFFF
                Block3 = &HFFFF
                Block4 = &H13FFF
                Block5 = &H17FFF
                Block6 = &H1BFFF
                Block7 = &H1FFFF
                TprogC = 10000 'us
                Latch = 64
            ' The "Write018Ah" group starts here. DataMem is &H0, and a single block is used:
            ' Block0 equals CodeMem and Block1 stays 0. BootBlock gets &HFFFFFFFF, which as an
            ' unsuffixed VB literal is the Integer -1, a value no other case uses.
            Case "PIC18F6310"
                CodeMem = &H1FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &HE0
                DevID2 = &HB
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H1FFF
                ' Tprog rises to 2000 us, with Tera at 30000 and TeraLv at 2000. This group is the
                ' only place any case changes Tprog or TeraLv.
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            Case "PIC18F6390"
                CodeMem = &H1FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &HA0
                DevID2 = &HB
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H1FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            Case "PIC18F6393"
                CodeMem = &H1FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &H1A
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H1FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            ' The x410, x490 and x493 parts double CodeMem to &H3FFF but keep the single-block
            ' layout, so Block0 moves to &H3FFF too.
            Case "PIC18F6410"
                CodeMem = &H3FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &HE0
                DevID2 = &H6
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H3FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            Case "PIC18F6490"
                CodeMem = &H3FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &HA0
                DevID2 = &H6
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H3FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            Case "PIC18F6493"
                CodeMem = &H3FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H0
                DevID2 = &HE
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H3FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            Case "PIC18F8310"
                CodeMem = &H1FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &HC0
                DevID2 = &HB
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H1FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            Case "PIC18F8390"
                CodeMem = &H1FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H80
                DevID2 = &HB
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H1FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            Case "PIC18F8393"
                CodeMem = &H1FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &H1A
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H1FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            Case "PIC18F8410"
                CodeMem = &H3FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &HC0
                DevID2 = &H6
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H3FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            Case "PIC18F8490"
                CodeMem = &H3FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H80
                DevID2 = &H6
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H3FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
            Case "PIC18F8493"
                CodeMem = &H3FFF
                DataMem = &H0
                TestMem = &H3F
                DevID1 = &H20
                DevID2 = &HE
                EraseAlgo = "Write018Ah"
                BootBlock = &HFFFFFFFF
                Block0 = &H3FFF
                Tprog = 2000
                Tera = 30000
                TeraLv = 2000
                Latch = 16
        End Select

        ' DevID2 is the high byte and DevID1 the low byte of the combined ID. For PIC18F4620, &HC
        ' * 256 + &H0 = &H0C00 (3072); for PIC18F2682, &H27 * 256 + &H0 = &H2700 (9984). For a
        ' name matching no case, DeviceID is built from whatever DevID1 and DevID2 held before the
        ' call.
        DeviceID = DevID2 * 256 + DevID1

    End Sub
End Module
End Namespace
