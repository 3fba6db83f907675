' Fills the module-wide device description for the dsPIC33F parts, which the rest of the program
' reads when it works on a chip. Get33FInfo first chooses the programmer line states from
' Writer.ProgType. It then loads defaults shared by the whole family. Next it picks memory size,
' expected device ID, row count, configuration-file name and protection layout from DevName. A
' second Select on the chosen ProtectType sets the configuration-register slot indices,
' write-protect and code-protect values and ConfigName labels, so DevName and Writer.ProgType must
' be set before the call, and the second step relies on the first having set ProtectType.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace PICProg4U
Partial Module Device

    ''' <summary>
    ''' Works only through shared fields: it reads DevName and Writer.ProgType, writes many Device
    ''' and Writer fields, and returns nothing. Any field that a branch does not assign keeps the
    ''' value left by an earlier call, so switching to another device family overwrites only what
    ''' this routine touches.
    ''' </summary>
    Sub Get33FInfo()

        DevType = "PIC"
        ' Only the parallel-port and ICSP programmer families are handled; for any other ProgType,
        ' ProgMode and All_Off are left exactly as they were before the call.
        Select Case Writer.ProgType
            Case ProgFam.PPpic
                ' Line states are combined by addition, which matches a bitwise OR only while no
                ' two Writer constants share a bit. In parallel mode the entry state raises MCLR
                ' with PGM low, and All_Off drives all four listed lines low.
                Writer.ProgMode = Writer._MCLR_Hi + Writer._PGM_Lo
                Writer.All_Off = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo
            Case ProgFam.ICSPpic
                ' The ICSP entry state also enables high-voltage programming and switches Vpp and
                ' Vdd on, with data and clock held low. All_Off names the opposite state of each
                ' of those lines, so a line added to one sum needs its counterpart in the other.
                Writer.ProgMode = Writer._HVP_En + Writer._Vpp_On + Writer._Vdd_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo
                Writer.All_Off = Writer._HVP_Dis + Writer._Vpp_Off + Writer._Vdd_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Data_Lo + Writer._Clock_Lo
        End Select

        ' Core is 24 for every part handled here. The calibration, BGbit and data-memory fields
        ' are cleared before the device table runs, and no case below sets them again.
        Core = 24
        ' Defaults the configuration file to the device's own name; every case below overwrites
        ' it, so this default only survives when DevName matches no case.
        CfgFileName = DevName
        CalMem = 0
        CalMem2 = 0
        CalMemBK = 0
        BGbit = False
        DataMemAdr = 0
        DataMem = 0
        ' The ID is read from one fixed address for the whole family. Every DeviceID in the table
        ' below has zero in its low 16 bits, so a comparison under DeviceIDmask depends only on
        ' the upper half.
        DeviceIDadr = &HFF0000
        ' As a Visual Basic hex literal, &HFFFF0000 is the Integer -65536; its bit pattern is the
        ' same as the unsigned value.
        DeviceIDmask = &HFFFF0000
        UserIDadr = &HF80010
        ' Eight user ID locations by default, each masked to its low byte; the GS parts below
        ' lower the count to 4.
        UserIDsize = 8
        UserIDmask = &HFF
        Algo = "Vdd1st"
        ' These timing values and the Algo string apply to the whole family; no device case
        ' changes them.
        Tprog = 2000 : Tera = 10000 : TprogLv = 2000 : TeraLv = 2000
        ' In every case below, CodeMem + 2 equals NumRows × 128, the Latch value. For example,
        ' &HFFE + 2 = 4096 = 32 × 128, and &H2ABFE + 2 = 175104 = 1368 × 128. A new device entry
        ' should keep this relation between its three numbers.
        Latch = 128

        ' An unlisted DevName matches no case and falls through with CodeMem, TestMem, DeviceID,
        ' NumRows and ProtectType unchanged from whatever device was set before. The second Select
        ' then acts on that carried-over ProtectType.
        Select Case DevName
            Case "dsPIC33FJ06GS101"
                ' TestMem is written as a count times 2. The smallest parts in the table use 1022
                ' × 2 = 2044, and all the others use 2047 × 2 = 4094.
                CodeMem = &HFFE : TestMem = 1022 * 2 : DeviceID = &HC000000 : NumRows = 32
                ' Every GS-series part, whatever its size, shares this one configuration file and
                ' uses four user ID words instead of the default eight.
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ' ProtectType is only a key for the second Select below; it must be spelled
                ' exactly like one of its three Case strings, or no layout is applied.
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ06GS102"
                CodeMem = &HFFE : TestMem = 1022 * 2 : DeviceID = &HC010000 : NumRows = 32
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ06GS202"
                CodeMem = &HFFE : TestMem = 1022 * 2 : DeviceID = &HC020000 : NumRows = 32
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-3"


            Case "dsPIC33FJ16GS402"
                CodeMem = &H2BFE : TestMem = 1022 * 2 : DeviceID = &HC040000 : NumRows = 88
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-3"


            Case "dsPIC33FJ16GS404"
                CodeMem = &H2BFE : TestMem = 1022 * 2 : DeviceID = &HC060000 : NumRows = 88
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-3"


            Case "dsPIC33FJ16GS502"
                CodeMem = &H2BFE : TestMem = 1022 * 2 : DeviceID = &HC030000 : NumRows = 88
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-3"


            Case "dsPIC33FJ16GS504"
                CodeMem = &H2BFE : TestMem = 1022 * 2 : DeviceID = &HC050000 : NumRows = 88
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-3"


            Case "dsPIC33FJ32GS406"
                ' The larger GS parts switch to the 2047 × 2 test size and to TABLE 3-5. The
                ' second Select gives that layout the same values as TABLE 3-3.
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &H40000000 : NumRows = 176
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-5"


            Case "dsPIC33FJ32GS606"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &H40020000 : NumRows = 176
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-5"


            Case "dsPIC33FJ32GS608"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &H40040000 : NumRows = 176
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-5"


            Case "dsPIC33FJ32GS610"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &H40080000 : NumRows = 176
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-5"


            Case "dsPIC33FJ64GS406"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H40010000 : NumRows = 344
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-5"


            Case "dsPIC33FJ64GS606"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H40030000 : NumRows = 344
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-5"


            Case "dsPIC33FJ64GS608"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H40050000 : NumRows = 344
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-5"


            Case "dsPIC33FJ64GS610"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H40090000 : NumRows = 344
                CfgFileName = "dsPIC33FJ16GS504"
                ' TabApp107 
                UserIDsize = 4

                ProtectType = "TABLE 3-5"


            ' Non-GS parts keep the default eight user ID words. CfgFileName points at one shared
            ' file per group of similar parts, and TABLE 3-3 leaves the secure segment unused for
            ' these small devices.
            Case "dsPIC33FJ12GP201"
                CodeMem = &H1FFE : TestMem = 1022 * 2 : DeviceID = &H8020000 : NumRows = 64
                CfgFileName = "dsPIC33FJ12GP202"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ12GP202"
                CodeMem = &H1FFE : TestMem = 1022 * 2 : DeviceID = &H8030000 : NumRows = 64
                CfgFileName = "dsPIC33FJ12GP202"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ16GP304"
                CodeMem = &H2BFE : TestMem = 2047 * 2 : DeviceID = &HF070000 : NumRows = 88
                CfgFileName = "dsPIC33FJ16GP304"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ32GP202"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &HF0D0000 : NumRows = 176
                CfgFileName = "dsPIC33FJ32GP204"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ32GP204"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &HF0F0000 : NumRows = 176
                CfgFileName = "dsPIC33FJ32GP204"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ32GP302"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &H6050000 : NumRows = 176
                CfgFileName = "dsPIC33FJ32GP304"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ32GP304"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &H6070000 : NumRows = 176
                CfgFileName = "dsPIC33FJ32GP304"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ64GP202"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H6150000 : NumRows = 344
                ' From this size upward, every part uses TABLE 3-4, the only layout here with a
                ' secure segment (FSS = 1 and SSS_BIT set below).
                CfgFileName = "dsPIC33FJ128GP804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64GP204"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H6170000 : NumRows = 344
                CfgFileName = "dsPIC33FJ128GP804"
                ProtectType = "TABLE 3-4"

            ' A base name and its A-suffixed name share one case here, so both expect the same
            ' DeviceID and the same configuration file.
            Case "dsPIC33FJ64GP206", "dsPIC33FJ64GP206A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &HC10000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64GP306", "dsPIC33FJ64GP306A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &HCD0000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64GP310", "dsPIC33FJ64GP310A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &HCF0000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64GP706", "dsPIC33FJ64GP706A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &HD50000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64GP708", "dsPIC33FJ64GP708A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &HD60000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64GP710", "dsPIC33FJ64GP710A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &HD70000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64GP802"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H61D0000 : NumRows = 344
                CfgFileName = "dsPIC33FJ128GP804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64GP804"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H61F0000 : NumRows = 344
                CfgFileName = "dsPIC33FJ128GP804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128GP202"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &H6250000 : NumRows = 688
                CfgFileName = "dsPIC33FJ128GP804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128GP204"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &H6270000 : NumRows = 688
                CfgFileName = "dsPIC33FJ128GP804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128GP206", "dsPIC33FJ128GP206A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HD90000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128GP306", "dsPIC33FJ128GP306A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HE50000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128GP310", "dsPIC33FJ128GP310A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HE70000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128GP706", "dsPIC33FJ128GP706A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HED0000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128GP708", "dsPIC33FJ128GP708A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HEE0000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128GP710", "dsPIC33FJ128GP710A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HEF0000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128GP802"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &H62D0000 : NumRows = 688
                CfgFileName = "dsPIC33FJ128GP804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128GP804"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &H62F0000 : NumRows = 688
                CfgFileName = "dsPIC33FJ128GP804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ256GP506"
                CodeMem = &H2ABFE : TestMem = 2047 * 2 : DeviceID = &HF50000 : NumRows = 1368
                CfgFileName = "dsPIC33FJ256GP710"
                ProtectType = "TABLE 3-4"

            ' For the largest parts, the A variant is a separate case with its own DeviceID and
            ' its own configuration file, unlike the smaller A variants that share a case with
            ' their base name.
            Case "dsPIC33FJ256GP506A"
                CodeMem = &H2ABFE : TestMem = 2047 * 2 : DeviceID = &H7F50000 : NumRows = 1368
                CfgFileName = "dsPIC33FJ256GP710A"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ256GP510"
                CodeMem = &H2ABFE : TestMem = 2047 * 2 : DeviceID = &HF70000 : NumRows = 1368
                CfgFileName = "dsPIC33FJ256GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ256GP510A"
                CodeMem = &H2ABFE : TestMem = 2047 * 2 : DeviceID = &H7F70000 : NumRows = 1368
                CfgFileName = "dsPIC33FJ256GP710A"
                ProtectType = "TABLE 3-4"


            Case "dsPIC33FJ256GP710"
                CodeMem = &H2ABFE : TestMem = 2047 * 2 : DeviceID = &HFF0000 : NumRows = 1368
                CfgFileName = "dsPIC33FJ256GP710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ256GP710A"
                CodeMem = &H2ABFE : TestMem = 2047 * 2 : DeviceID = &H7FF0000 : NumRows = 1368
                CfgFileName = "dsPIC33FJ256GP710A"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ12MC201"
                CodeMem = &H1FFE : TestMem = 1022 * 2 : DeviceID = &H8000000 : NumRows = 64
                CfgFileName = "dsPIC33FJ12MC202"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ12MC202"
                CodeMem = &H1FFE : TestMem = 1022 * 2 : DeviceID = &H8010000 : NumRows = 64
                CfgFileName = "dsPIC33FJ12MC202"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ16MC304"
                CodeMem = &H2BFE : TestMem = 2047 * 2 : DeviceID = &HF030000 : NumRows = 88
                CfgFileName = "dsPIC33FJ16MC304"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ32MC202"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &HF090000 : NumRows = 176
                CfgFileName = "dsPIC33FJ32MC204"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ32MC204"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &HF0B0000 : NumRows = 176
                CfgFileName = "dsPIC33FJ32MC204"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ32MC302"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &H6010000 : NumRows = 176
                CfgFileName = "dsPIC33FJ32MC304"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ32MC304"
                CodeMem = &H57FE : TestMem = 2047 * 2 : DeviceID = &H6030000 : NumRows = 176
                CfgFileName = "dsPIC33FJ32MC304"
                ProtectType = "TABLE 3-3"

            Case "dsPIC33FJ64MC202"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H6110000 : NumRows = 344
                CfgFileName = "dsPIC33FJ128MC804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64MC204"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H6130000 : NumRows = 344
                CfgFileName = "dsPIC33FJ128MC804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64MC506", "dsPIC33FJ64MC506A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H890000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64MC508", "dsPIC33FJ64MC508A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H8A0000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64MC510", "dsPIC33FJ64MC510A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H8B0000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64MC706", "dsPIC33FJ64MC706A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H910000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64MC710", "dsPIC33FJ64MC710A"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H970000 : NumRows = 344
                CfgFileName = "dsPIC33FJ64MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64MC802"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H6190000 : NumRows = 344
                CfgFileName = "dsPIC33FJ128MC804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ64MC804"
                CodeMem = &HABFE : TestMem = 2047 * 2 : DeviceID = &H61B0000 : NumRows = 344
                CfgFileName = "dsPIC33FJ128MC804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128MC202"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &H6210000 : NumRows = 688
                CfgFileName = "dsPIC33FJ128MC804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128MC204"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &H6230000 : NumRows = 688
                CfgFileName = "dsPIC33FJ128MC804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128MC506", "dsPIC33FJ128MC506A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HA10000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128MC510", "dsPIC33FJ128MC510A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HA30000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128MC706", "dsPIC33FJ128MC706A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HA90000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128MC708", "dsPIC33FJ128MC708A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HAE0000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128MC710", "dsPIC33FJ128MC710A"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &HAF0000 : NumRows = 688
                CfgFileName = "dsPIC33FJ256MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128MC802"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &H6290000 : NumRows = 688
                CfgFileName = "dsPIC33FJ128MC804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ128MC804"
                CodeMem = &H157FE : TestMem = 2047 * 2 : DeviceID = &H62B0000 : NumRows = 688
                CfgFileName = "dsPIC33FJ128MC804"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ256MC510"
                CodeMem = &H2ABFE : TestMem = 2047 * 2 : DeviceID = &HB70000 : NumRows = 1368
                CfgFileName = "dsPIC33FJ256MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ256MC510A"
                CodeMem = &H2ABFE : TestMem = 2047 * 2 : DeviceID = &H7B70000 : NumRows = 1368
                CfgFileName = "dsPIC33FJ256MC710A"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ256MC710"
                CodeMem = &H2ABFE : TestMem = 2047 * 2 : DeviceID = &HBF0000 : NumRows = 1368
                CfgFileName = "dsPIC33FJ256MC710"
                ProtectType = "TABLE 3-4"

            Case "dsPIC33FJ256MC710A"
                CodeMem = &H2ABFE : TestMem = 2047 * 2 : DeviceID = &H7BF0000 : NumRows = 1368
                CfgFileName = "dsPIC33FJ256MC710A"
                ProtectType = "TABLE 3-4"

        End Select

        ' All protection masks are cleared first, so a layout that lacks a segment leaves that
        ' mask at zero. EBS_BIT and ESS_BIT are assigned by no case below, so they are always zero
        ' for this family.
        BSS_BIT = &H0						' Default Segment Code BS not used
        SSS_BIT = &H0 						' Default Segment Code SS not used
        GSS_BIT = &H0                       ' Default
        EBS_BIT = &H0						' Default Segment Code BS not used
        ESS_BIT = &H0 						' Default Segment Code SS not used
        ' Maps ProtectType onto configuration-register slot numbers 0 to 7, which double as
        ' ConfigName indices, plus write-protect values. A ProtectType matching none of the three
        ' cases leaves the slot fields and labels untouched, while the masks above stay zero.
        Select Case ProtectType
            Case "TABLE 3-3"

                FBS = 0				        ' Boot Segment
                ' A value of -1 marks a segment register that is absent; FDS is -1 in all three
                ' layouts.
                FSS = -1 					' SS not used
                FGS = 2					' General Segment
                FOSCSEL = 3
                FOSC = 4
                FWDT = 5
                FPOR = 6
                FICD = 7
                FDS = -1
                ' Write protection is active-low: the ON value is 0 and OFF is 1. SWRP_ON and
                ' SWRP_OFF are assigned only under TABLE 3-4, so here they keep their earlier
                ' values.
                BWRP_ON = &H0
                BWRP_OFF = &H1
                GWRP_ON = &H0
                GWRP_OFF = &H1
                ' &HE covers bits 1 to 3 and &H6 covers bits 1 and 2 of the respective segment
                ' configuration values.
                BSS_BIT = &HE 				' Boot Segment Code Protection mask
                GSS_BIT = &H6 				' General Segment Code Protection mask
                ConfigName(&H0) = "FBS"
                ' Slot 1 still gets a label, a Japanese "not implemented", so ConfigName stays
                ' aligned with the slot numbers even though FSS is -1.
                ConfigName(&H1) = "未実装"
                ConfigName(&H2) = "FGS"
                ConfigName(&H3) = "FOSCS.."
                ConfigName(&H4) = "FOSC"
                ConfigName(&H5) = "FWDT"
                ConfigName(&H6) = "FPOR"
                ConfigName(&H7) = "FICD"
                ' Slot 8 is blanked on every layout, so no label left in that slot by a previous
                ' device remains after this call.
                ConfigName(&H8) = ""

            ' Same slots as TABLE 3-3, except that slot 1 is a real secure segment with its own
            ' write-protect values and code-protect mask.
            Case "TABLE 3-4"

                FBS = 0				        ' Boot Segment
                FSS = 1 					' Secure Segment
                FGS = 2					' General Segment
                FOSCSEL = 3
                FOSC = 4
                FWDT = 5
                FPOR = 6
                FICD = 7
                FDS = -1
                BWRP_ON = &H0
                BWRP_OFF = &H1
                SWRP_ON = &H0
                SWRP_OFF = &H1
                GWRP_ON = &H0
                GWRP_OFF = &H1
                BSS_BIT = &HE 				' Boot Segment Code Protection mask
                ' Same mask as the boot segment, &HE, covering bits 1 to 3 of the secure-segment
                ' value.
                SSS_BIT = &HE 				' Secure Segment Code Protection mask
                GSS_BIT = &H6 				' General Segment Code Protection mask

                ConfigName(&H0) = "FBS"
                ConfigName(&H1) = "FSS"
                ConfigName(&H2) = "FGS"
                ConfigName(&H3) = "FOSCS.."
                ConfigName(&H4) = "FOSC"
                ConfigName(&H5) = "FWDT"
                ConfigName(&H6) = "FPOR"
                ConfigName(&H7) = "FICD"
                ConfigName(&H8) = ""

            ' Assigns the same values as TABLE 3-3 line for line, so editing one block without the
            ' other makes the larger GS parts behave differently from the TABLE 3-3 parts.
            Case "TABLE 3-5"

                FBS = 0				        ' Boot Segment
                FSS = -1 					' SS not used
                FGS = 2					' General Segment
                FOSCSEL = 3
                FOSC = 4
                FWDT = 5
                FPOR = 6
                FICD = 7
                FDS = -1
                BWRP_ON = &H0
                BWRP_OFF = &H1
                GWRP_ON = &H0
                GWRP_OFF = &H1
                BSS_BIT = &HE 				' Boot Segment Code Protection mask
                GSS_BIT = &H6 				' General Segment Code Protection mask

                ConfigName(&H0) = "FBS"
                ConfigName(&H1) = "未実装"
                ConfigName(&H2) = "FGS"
                ConfigName(&H3) = "FOSCS.."
                ConfigName(&H4) = "FOSC"
                ConfigName(&H5) = "FWDT"
                ConfigName(&H6) = "FPOR"
                ConfigName(&H7) = "FICD"
                ConfigName(&H8) = ""

        End Select

    End Sub



End Module
End Namespace
