Namespace PICProg4U
Partial Module SIX_Instruction


    ''' <summary>
    ''' Configuration Bits Clear
    ''' </summary>
    ''' <remarks>Clear the Configuration Bits for dsPIC30F devices only</remarks>
    Public Sub SIX_Clear_Configuration_Memory()

        Dim i As Integer

        Exit_Reset_Vector()

        '200007          MOV #0x0000,W7
        SIX(&H200007, 0)

        ' Seven configuration registers. W7 is set to 0 once before the loop, and [W7++] advances
        ' it by 2 each pass. Reloading it inside the loop would make every pass hit the same
        ' register.
        For i = 0 To 6
            '24008A          MOV #0x4008,W10
            SIX(&H24008A, 1)
            '883B0A          MOV W10,NVMCON
            SIX(&H883B0A, 2)
            '200F80          MOV #0xF8,W0
            SIX(&H200F80, 3)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 4)

            Select Case i
                Case 0
                    '2C1006          MOV #0xC100,W6
                    SIX(&H2C1006, 5)
                Case 1
                    '2803F6          MOV #0x803F,W6
                    SIX(&H2803F6, 5)
                Case 2
                    '287B36          MOV #0x87B3,W6
                    SIX(&H287B36, 5)
                Case 3
                    '2310F6          MOV #0x310F,W6
                    SIX(&H2310F6, 5)
                Case 4
                    '2330F6          MOV #0x330F,W6
                    SIX(&H2330F6, 5)
                Case 5
                    '200076          MOV #0x0007,W6
                    SIX(&H200076, 5)
                Case 6
                    '2C0036          MOV #0xC003,W6
                    SIX(&H2C0036, 5)
            End Select

            '000000          NOP
            SIX(&H0, 6)
            '000000          NOP
            SIX(&H0, 7)
            'BB1B86          TBLWTL W6,[W7++]
            SIX(&HBB1B86, 8)
            '000000          NOP
            SIX(&H0, 9)
            '000000          NOP
            SIX(&H0, 10)
            UnlockNVMCON(10)
            SIX_NTime(14)
            Initiate_Erase_Cycle()
            Reset_Device_Internal_PC()

        Next

    End Sub

    ''' <summary>
    ''' Erase Whole Code Memory and Executive Code memory
    ''' </summary>
    Public Sub SIX_Erase_Exec_30F()

        Exit_Reset_Vector()

        '200006          MOV #0x0000,W6
        SIX(&H200006, 1)
        '883B16          MOV W6,NVMADR
        SIX(&H883B16, 2)
        '200807          MOV #0x80,W7
        SIX(&H200807, 3)
        '883B27          MOV W7,NVMADRU
        SIX(&H883B27, 4)
        SIX(&H205C07, 5)
        '2407FA          MOV #0x407F,W10
        SIX(&H2407FA, 6)
        '883B0A          MOV W10,NVMCON
        SIX(&H883B0A, 7)
        ' NVMADRU 0x80 and NVMADR 0 aim the erase at 0x800000.
        UnlockNVMCON(7)
        SIX_NTime(11)
        Initiate_Erase_Cycle()
        Reset_Device_Internal_PC()

    End Sub

    ''' <summary>
    ''' Erase Executive Code Memory
    ''' </summary>
    Public Sub SIX_Erase_Exec_24H()

        Exit_Reset_Vector()
        '240420          MOV #0x4042,W0
        SIX(&H240420, 1)
        '883B00          MOV W0,NVMCON
        SIX(&H883B00, 2)
        SIX_NTime(2)
        Dim i As Integer
        ' Two erases in page 0x80, at 0x0000 and 0x0400. VB applies * before << and << before And,
        ' so the product is shifted and then masked. For i = 1, 1024 << 4 is 0x4000, and 0x200001
        ' + 0x4000 = 0x204001, which is MOV #0x0400,W1.
        For i = 0 To 1
            '200800          MOV #0x80,W0
            SIX(&H200800, 1)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 2)
            '2MMMM1          MOV #0xMMMM,W1
            SIX(2097153 + (i * 1024 << 4 And &HFFFF0), 3)
            '000000          NOP
            SIX(&H0, 4)
            'BB0881          TBLWTL W1,[W1]
            SIX(&HBB0881, 5)
            '000000          NOP
            SIX(&H0, 6)
            '000000          NOP
            SIX(&H0, 7)
            'A8E761          BSET NVMCON,#WR
            SIX(&HA8E761, 8)
            '000000          NOP
            SIX(&H0, 9)
            '000000          NOP
            SIX(&H0, 10)
            SIX_NTime(10)
            Polling_WR_bit(2)
        Next
        Reset_Device_Internal_PC()

    End Sub

    ''' <summary>
    ''' Erase Executive Code Memory
    ''' </summary>
    ''' <remarks>The diagnostic data are saved and written back when RestoreDiag is set</remarks>
    Public Sub SIX_Erase_Exec_24F()

        Dim i As Integer
        Dim k As Integer
        Dim TempRegFlash As Integer


        Exit_Reset_Vector()

        ' The save has to run before the two erases below, which clear page 0x80 at 0x0000 and
        ' 0x0400, the block the data is read from.
        If CommandPIC.RestoreDiag Then
            '200800          MOV #0x80,W0
            SIX(&H200800, 1)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 2)
            '207F46          MOV #0x7F4,W6
            SIX(&H207F46, 3)
            '207847          MOV #VISI,W7
            SIX(&H207847, 4)
            '000000          NOP
            SIX(&H0, 5)
            SIX_NTime(5)
            ' i takes 4072, 4080, 4088 and 4096, giving four passes. Each pass reads two
            ' instructions from 0x7F4 onward in page 0x80 and stores them 4 bytes apiece at i and
            ' i + 4, leaving the fourth byte of each untouched. TestMemData must reach index 4102.
            For i = 4072 To 4096 Step 8
                'BA0B96          TBLRDL [W6],[W7]
                SIX(&HBA0B96, 1)
                '000000          NOP
                SIX(&H0, 2)
                '000000          NOP
                SIX(&H0, 3)
                SIX_NTime(3)
                TempRegFlash = REGOUT(0)
                FileOpenSave.TestMemData(i) = CByte(TempRegFlash And &HFF)
                FileOpenSave.TestMemData(i + 1) = CByte(TempRegFlash >> 8 And &HFF)

                '000000          NOP
                SIX(&H0, 1)
                'BADBB6          TBLRDH.B [W6++],[W7++]
                SIX(&HBADBB6, 2)
                '000000          NOP
                SIX(&H0, 3)
                '000000          NOP
                SIX(&H0, 4)
                'BAD3D6          TBLRDH.B [++W6],[W7--]
                SIX(&HBAD3D6, 5)
                '000000          NOP
                SIX(&H0, 6)
                '000000          NOP
                SIX(&H0, 7)
                SIX_NTime(7)
                TempRegFlash = REGOUT(0)
                ' The two TBLRDH.B reads put the first instruction's upper byte into the low byte
                ' of VISI and the second's into its high byte, with W7 stepping up and back down.
                ' That is why the two halves go to i + 2 and i + 6.
                FileOpenSave.TestMemData(i + 2) = CByte(TempRegFlash And &HFF)
                FileOpenSave.TestMemData(i + 6) = CByte(TempRegFlash >> 8 And &HFF)

                '000000          NOP
                SIX(&H0, 1)
                'BA0BB6          TBLRDL [W6++],[W7]
                SIX(&HBA0BB6, 2)
                '000000          NOP
                SIX(&H0, 3)
                '000000          NOP
                SIX(&H0, 4)
                SIX_NTime(4)
                TempRegFlash = REGOUT(0)
                FileOpenSave.TestMemData(i + 4) = CByte(TempRegFlash And &HFF)
                FileOpenSave.TestMemData(i + 5) = CByte(TempRegFlash >> 8 And &HFF)
                '000000          NOP
                SIX(&H0, 0)
                Reset_Device_Internal_PC()
            Next
        End If

        '240420          MOV #0x4042,W0
        SIX(&H240420, 1)
        '883B00          MOV W0,NVMCON
        SIX(&H883B00, 2)
        '200800          MOV #0x80,W0
        SIX(&H200800, 3)
        '880190          MOV W0,TBLPAG
        SIX(&H880190, 4)
        '200001          MOV #0x0000,W1
        SIX(&H200001, 5)
        '000000          NOP
        SIX(&H0, 6)
        'BB0881          TBLWTL W1,[W1]
        SIX(&HBB0881, 7)
        '000000          NOP
        SIX(&H0, 8)
        '000000          NOP
        SIX(&H0, 9)
        'A8E761          BSET NVMCON,#WR
        SIX(&HA8E761, 10)
        '000000          NOP
        SIX(&H0, 11)
        '000000          NOP
        SIX(&H0, 12)
        SIX_NTime(12)
        Polling_WR_bit(2)
        '200800          MOV #0x80,W0
        SIX(&H200800, 1)
        '880190          MOV W0,TBLPAG
        SIX(&H880190, 2)
        '204001          MOV #0x0400,W1
        SIX(&H204001, 3)
        '000000          NOP
        SIX(&H0, 4)
        'BB0881          TBLWTL W1,[W1]
        SIX(&HBB0881, 5)
        '000000          NOP
        SIX(&H0, 6)
        '000000          NOP
        SIX(&H0, 7)
        'A8E761          BSET NVMCON,#WR
        SIX(&HA8E761, 8)
        '000000          NOP
        SIX(&H0, 9)
        '000000          NOP
        SIX(&H0, 10)
        SIX_NTime(10)
        Polling_WR_bit(2)

        If CommandPIC.RestoreDiag Then
            '240030          MOV #0x4003,W0
            SIX(&H240030, 1)
            '883B00          MOV W0,NVMCON
            SIX(&H883B00, 2)
            '200800          MOV #0x80,W0
            SIX(&H200800, 3)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 4)
            '207F46          MOV #0x7F4,W6
            SIX(&H207F46, 5)
            '000000          NOP
            SIX(&H0, 6)
            SIX_NTime(6)
            ' W6 starts at 0x7F4, and TBLWTL W0,[W6++] moves it on by 2, one instruction per pass.
            For k = 0 To 5
                Main.ProgBarStart(k)
                Application.DoEvents()

                ' Six instructions are written back, k stepping 4 bytes per instruction from 4072.
                ' W0 gets bytes 4073:4072 as the low word. W1 gets 4075:4074, with the upper byte
                ' in its low half. For k = 1 these are bytes 4077:4076 and 4079:4078.
                TempRegFlash = (FileOpenSave.TestMemData(4073 + k * 4) * 256 + FileOpenSave.TestMemData(4072 + k * 4)) << 4 And &HFFFF0
                SIX(2097152 + TempRegFlash, 1)
                TempRegFlash = (FileOpenSave.TestMemData(4075 + k * 4) * 256 + FileOpenSave.TestMemData(4074 + k * 4)) << 4 And &HFFFF0
                SIX(2097153 + TempRegFlash, 2)
                '000000          NOP
                SIX(&H0, 3)
                SIX(&HBBCB01, 4)
                '000000          NOP
                SIX(&H0, 5)
                '000000          NOP
                SIX(&H0, 6)
                'BB1B00          TBLWTL W0,[W6++]
                SIX(&HBB1B00, 7)
                '000000          NOP
                SIX(&H0, 8)
                '000000          NOP
                SIX(&H0, 9)
                SIX_NTime(9)
                Initiate_Write_Cycle()
                Reset_Device_Internal_PC()
            Next
        End If
        ' The restore option is left ticked after every erase, whether or not it was used this
        ' time.
        Main.CheckBoxRestoreDiag.Checked = True

    End Sub

    ''' <summary>
    ''' Erase Executive Code Memory
    ''' </summary>
    ''' <remarks>The diagnostic data are saved and written back when RestoreDiag is set</remarks>
    Public Sub SIX_Erase_Exec_24FK()

        Dim i As Integer
        Dim k As Integer
        Dim TempRegFlash As Integer

        Exit_Reset_Vector()

        If CommandPIC.RestoreDiag Then
            '200800          MOV #0x80,W0
            SIX(&H200800, 1)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 2)
            '207F46          MOV #0x7F4,W6
            SIX(&H207F46, 3)
            '207847          MOV #VISI,W7
            SIX(&H207847, 4)
            '000000          NOP
            SIX(&H0, 5)
            SIX_NTime(5)
            For i = 4072 To 4096 Step 8
                'BA0B96          TBLRDL [W6],[W7]
                SIX(&HBA0B96, 1)
                '000000          NOP
                SIX(&H0, 2)
                '000000          NOP
                SIX(&H0, 3)
                SIX_NTime(3)
                TempRegFlash = REGOUT(0)
                FileOpenSave.TestMemData(i) = CByte(TempRegFlash And &HFF)
                FileOpenSave.TestMemData(i + 1) = CByte(TempRegFlash >> 8 And &HFF)

                '000000          NOP
                SIX(&H0, 1)
                'BADBB6          TBLRDH.B [W6++],[W7++]
                SIX(&HBADBB6, 2)
                '000000          NOP
                SIX(&H0, 3)
                '000000          NOP
                SIX(&H0, 4)
                'BAD3D6          TBLRDH.B [++W6],[W7--]
                SIX(&HBAD3D6, 5)
                '000000          NOP
                SIX(&H0, 6)
                '000000          NOP
                SIX(&H0, 7)
                SIX_NTime(7)
                TempRegFlash = REGOUT(0)
                FileOpenSave.TestMemData(i + 2) = CByte(TempRegFlash And &HFF)
                FileOpenSave.TestMemData(i + 6) = CByte(TempRegFlash >> 8 And &HFF)
                '000000          NOP
                SIX(&H0, 1)
                'BA0BB6          TBLRDL [W6++],[W7]
                SIX(&HBA0BB6, 2)
                '000000          NOP
                SIX(&H0, 3)
                '000000          NOP
                SIX(&H0, 4)
                SIX_NTime(4)
                TempRegFlash = REGOUT(0)
                FileOpenSave.TestMemData(i + 4) = CByte(TempRegFlash And &HFF)
                FileOpenSave.TestMemData(i + 5) = CByte(TempRegFlash >> 8 And &HFF)
                '000000          NOP
                SIX(&H0, 0)
                Reset_Device_Internal_PC()
            Next

        End If

        '2405A0          MOV #0x405A,W0
        SIX(&H2405A0, 1)
        '883B00          MOV W0,NVMCON
        SIX(&H883B00, 2)
        ' Eight erases in page 0x80, 0x100 addresses apart. For i = 3, 768 << 4 is 0x3000, which
        ' gives MOV #0x0300,W1.
        For i = 0 To 7
            '200800          MOV #0x80,W0
            SIX(&H200800, 3)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 4)
            '2MMMM1          MOV #0xMMMM,W1
            TempRegFlash = i * 256 << 4 And &HFFFF0
            SIX(2097153 + TempRegFlash, 5)
            '000000          NOP
            SIX(&H0, 6)
            'BB0881          TBLWTL W1,[W1]
            SIX(&HBB0881, 7)
            '000000          NOP
            SIX(&H0, 8)
            '000000          NOP
            SIX(&H0, 9)
            'A8E761          BSET NVMCON,#WR
            SIX(&HA8E761, 10)
            '000000          NOP
            SIX(&H0, 11)
            '000000          NOP
            SIX(&H0, 12)
            SIX_NTime(12)
            Polling_WR_bit(2)
        Next

        If CommandPIC.RestoreDiag Then
            '240041          MOV #0x4004,W1
            SIX(&H240041, 1)
            '883B01          MOV W1,NVMCON
            SIX(&H883B01, 2)
            '200800          MOV #0x80,W0
            SIX(&H200800, 3)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 4)
            '207F46          MOV #0x7F4,W6
            SIX(&H207F46, 5)
            '000000          NOP
            SIX(&H0, 6)
            SIX_NTime(6)
            For k = 0 To 5
                Main.ProgBarStart(k)
                Application.DoEvents()

                TempRegFlash = (FileOpenSave.TestMemData(4073 + k * 4) * 256 + FileOpenSave.TestMemData(4072 + k * 4)) << 4 And &HFFFF0
                SIX(2097152 + TempRegFlash, 1)
                TempRegFlash = (FileOpenSave.TestMemData(4075 + k * 4) * 256 + FileOpenSave.TestMemData(4074 + k * 4)) << 4 And &HFFFF0
                SIX(2097153 + TempRegFlash, 2)
                '000000          NOP
                SIX(&H0, 3)
                SIX(&HBBCB01, 4)
                '000000          NOP
                SIX(&H0, 5)
                '000000          NOP
                SIX(&H0, 6)
                'BB1B00          TBLWTL W0,[W6++]
                SIX(&HBB1B00, 7)
                '000000          NOP
                SIX(&H0, 8)
                '000000          NOP
                SIX(&H0, 9)
                SIX_NTime(9)
                Initiate_Write_Cycle()
                Polling_WR_bit(2)
                Reset_Device_Internal_PC()
            Next
        End If
        ' The restore option is left ticked after every erase, whether or not it was used this
        ' time.
        Main.CheckBoxRestoreDiag.Checked = True

    End Sub

    Public Sub SIX_Write_Configuration_Memory_30F()

        Exit_Reset_Vector()

        '200007          MOV #0x0000,W7
        SIX(&H200007, 0)

        Dim i As Integer
        Dim TempRegFlash As Integer
        ' W7 starts at 0 before the loop and steps by 2 through the seven words in page 0xF8. W6
        ' is cleared so that TBLWTL [W6] takes its data from W0, which sits at data address 0.
        For i = 0 To 6
            '24008A          MOV #0x4008,W10
            SIX(&H24008A, 1)
            '883B0A          MOV W10,NVMCON
            SIX(&H883B0A, 2)
            '200F80          MOV #0xF8,W0
            SIX(&H200F80, 3)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 4)
            '2MMMM0          MOV #0xMMMM,W0 ;config word
            TempRegFlash = (Device.Config(i) << 4) And &HFFFF0
            SIX(2097152 + TempRegFlash, 5)
            'EB0300          CLR W6
            SIX(&HEB0300, 6)
            'BB1B96          TBLWTL [W6],[W7++]
            SIX(&HBB1B96, 7)
            '000000          NOP
            SIX(&H0, 8)
            '000000          NOP
            SIX(&H0, 9)
            UnlockNVMCON(9)
            SIX_NTime(13)

            Initiate_Write_Cycle()
            Reset_Device_Internal_PC()

        Next
    End Sub

    Public Sub SIX_Write_Configuration_Memory_24H()

        Dim i As Integer, TempRegFlash As Integer

        Exit_Reset_Vector()

        '200007          MOV #0x0000,W7
        SIX(&H200007, 0)
        ' Twelve words in one run: Config(0) to Config(7), then the four user IDs. The IDs
        ' therefore land in the four locations after the last configuration word.
        For i = 0 To 11
            '24000A          MOV #0x4000,W10
            SIX(&H24000A, 1)
            '883B0A          MOV W10,NVMCON
            SIX(&H883B0A, 2)
            '200F80          MOV #0xF8,W0
            SIX(&H200F80, 3)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 4)
            If i < 8 Then
                '2MMMM0          MOV #0xMMMM,W0 ;config word
                TempRegFlash = (Device.Config(i) << 4) And &HFFFF0
                SIX(2097152 + TempRegFlash, 5)

            Else

                Select Case i
                    Case 8
                        TempRegFlash = (Device.UserID1 << 4) And &HFFFF0
                    Case 9
                        TempRegFlash = (Device.UserID2 << 4) And &HFFFF0
                    Case 10
                        TempRegFlash = (Device.UserID3 << 4) And &HFFFF0
                    Case 11
                        TempRegFlash = (Device.UserID4 << 4) And &HFFFF0
                End Select
                SIX(2097152 + TempRegFlash, 5)

            End If

            'BB1B80          TBLWTL W0,[W7++]
            SIX(&HBB1B80, 6)
            '000000          NOP
            SIX(&H0, 7)
            '000000          NOP
            SIX(&H0, 8)
            SIX_NTime(8)

            Initiate_Write_Cycle()
            Reset_Device_Internal_PC()

        Next

    End Sub

    Public Sub SIX_Write_Configuration_Memory_24FJ()

        Dim TempRegFlash As Integer
        Dim ConfigValue As Integer
        Dim j As Integer
        Dim ConfigAddress As Integer
        Dim FirstConfig As Integer

        ' Config(0) to Config(2) are refreshed from Config1 to Config3 before the loop reads the
        ' array. Config(2) is only sent when Config3Mem is above 0.
        Device.Config(2) = Device.Config3
        Device.Config(1) = Device.Config2
        Device.Config(0) = Device.Config1

        Exit_Reset_Vector()
        ' A Config3Mem above 0 marks a device with a third word. When it is 0, writing starts at
        ' Config2Mem.
        If Device.Config3Mem > 0 Then
            FirstConfig = 2
            '2MMMM7          MOV #0xMMMM,W7
            ConfigAddress = Device.Config3Mem << 4 And &HFFFF0
            SIX(2097159 + ConfigAddress, 1)
            '24003A          MOV #0x4003,W10
            SIX(&H24003A, 2)
            '883B0A          MOV W10,NVMCON
            SIX(&H883B0A, 3)
            '200MM0          MOV #0xMM,W0
            TempRegFlash = Device.Config3Mem >> 12 And &HFF0
            SIX(2097152 + TempRegFlash, 4)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 5)
        Else
            FirstConfig = 1
            '2MMMM7          MOV #0xMMMM,W7
            ConfigAddress = Device.Config2Mem << 4 And &HFFFF0
            SIX(2097159 + ConfigAddress, 1)
            '24003A          MOV #0x4003,W10
            SIX(&H24003A, 2)
            '883B0A          MOV W10,NVMCON
            SIX(&H883B0A, 3)
            '200MM0          MOV #0xMM,W0
            TempRegFlash = Device.Config2Mem >> 12 And &HFF0
            SIX(2097152 + TempRegFlash, 4)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 5)
        End If
        SIX_NTime(5)
        ' Words go from the highest index down while W7 counts up by 2. Config(2) lands at the
        ' first address, Config(1) two above it and Config(0) two above that, so the words must
        ' sit in memory in that order.
        For j = FirstConfig To 0 Step -1

            '2MMMM6          MOV #0xMMMM,W6 ;config word
            ConfigValue = Device.Config(j) << 4 And &HFFFF0
            SIX(2097158 + ConfigValue, 1)
            '000000          NOP
            SIX(&H0, 2)
            'BB1B86          TBLWTL W6,[W7++]
            SIX(&HBB1B86, 3)
            '000000          NOP
            SIX(&H0, 4)
            '000000          NOP
            SIX(&H0, 5)
            SIX_NTime(5)
            Initiate_Write_Cycle()
            Polling_WR_bit(2)
            Reset_Device_Internal_PC()

        Next

    End Sub

    Public Sub SIX_Write_Configuration_Memory_24FK()


        Dim i As Integer, TempRegFlash As Integer
        Exit_Reset_Vector()

        '200007          MOV #0x0000,W7
        SIX(&H200007, 0)
        ' Nine configuration words, Config(0) to Config(8), written at consecutive addresses from
        ' 0xF80000 as W7 steps by 2.
        For i = 0 To 8
            '24004A          MOV #0x4004,W10
            SIX(&H24004A, 1)
            '883B0A          MOV W10,NVMCON
            SIX(&H883B0A, 2)
            '200F80          MOV #0xF8,W0
            SIX(&H200F80, 3)
            '880190          MOV W0,TBLPAG
            SIX(&H880190, 4)
            '2MMMM0          MOV #0xMMMM,W0 ;config word
            TempRegFlash = Device.Config(i) << 4 And &HFFFF0
            SIX(2097152 + TempRegFlash, 5)
            'BB1B80          TBLWTL W0,[W7++]
            SIX(&HBB1B80, 6)
            '000000          NOP
            SIX(&H0, 7)
            '000000          NOP
            SIX(&H0, 8)
            SIX_NTime(8)
            Initiate_Write_Cycle()
            Reset_Device_Internal_PC()

        Next

    End Sub

    ''' <summary>
    ''' Writes the code memory rows from StartRow to EndRow - 1
    ''' </summary>
    Public Sub SIX_Write_Code_Memory(ByVal StartRow As Integer, ByVal EndRow As Integer)

        Dim row As Integer
        Dim instr As Integer
        Dim RowAddress As Integer
        Dim SIXMajorRowAddress As Integer
        Dim CminusAddress As Integer
        Dim Cominus As Integer

        Exit_Reset_Vector()

        Main.ProgBarSet(0, (EndRow - StartRow) * 32, 0, 3)
        ' Writes rows StartRow to EndRow - 1; nothing is sent if EndRow is not greater than
        ' StartRow. FileOpenSave.Code must hold at least EndRow * 128 bytes.
        For row = StartRow To EndRow - 1
            '24001A          MOV #0x4001,W10
            SIX(&H24001A, 1)
            '883B0A          MOV W10,NVMCON
            SIX(&H883B0A, 2)
            SIX_NTime(2)

            ' Code holds 4 bytes per instruction: low byte, middle byte, upper byte and an unused
            ' fourth byte. Each pass takes 16 bytes, which is 4 instructions, and packs them into
            ' W0 to W5. W0 is the low word of the first. W1 holds the upper bytes of the second
            ' (high half) and first (low half). W2 is the low word of the second and W3 the low
            ' word of the third. W4 holds the upper bytes of the fourth and third, and W5 is the
            ' low word of the fourth. Bytes 3, 7, 11 and 15 are never sent. W6 is then cleared and
            ' used as a pointer, so the table writes take W0 to W5 in turn, the working registers
            ' starting at data address 0.
            For instr = 0 To 7
                Main.ProgBarStart((row - StartRow) * 32 + instr)
                Application.DoEvents()
                ' A row spans 64 program addresses, which is 32 instructions. Each pass covers 4
                ' instructions, or 8 addresses. Row 3, pass 5 starts at 3 * 64 + 5 * 8 = 232
                ' (0xE8).
                RowAddress = (row * 64 + instr * 8) And &HFFFFFF
                ' Bits 16 to 23 of the address move to bits 4 to 11, the literal field of MOV
                ' #0xMM,W0 for TBLPAG. For 0x012340, shifting by 12 gives 0x12 and the mask keeps
                ' 0x10, so MOV #0x01,W0 is sent.
                SIXMajorRowAddress = RowAddress >> 12 And &HFF0
                ' The low 16 bits go to bits 4 to 19. For 0x012340 this gives 0x23400, and
                ' 0x200007 + 0x23400 = 0x223407, which is MOV #0x2340,W7.
                CminusAddress = RowAddress << 4 And &HFFFF0

                '200MM0          MOV #0xMM,W0
                SIX(2097152 + SIXMajorRowAddress, 1 + instr * 35)
                '880190          MOV W0,TBLPAG
                SIX(&H880190, 2 + instr * 35)
                '2MMMM7          MOV #0xMMMM,W7
                SIX(2097159 + CminusAddress, 3 + instr * 35)

                '2MMMM0          MOV #0xMMMM,W0
                Cominus = (FileOpenSave.Code(row * 128 + 1 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 0 + instr * 16)) << 4 And &HFFFF0
                ' Every literal is shifted into bits 4 to 19 and added to 0x200000, which is MOV
                ' #lit16,Wn. The low nibble picks the register: 2097152 (0x200000) loads W0,
                ' 2097153 loads W1, and so on up to 2097159 for W7. The mask drops bits above 16,
                ' so a large value cannot spill into the opcode or the register nibble.
                SIX(2097152 + Cominus, 4 + instr * 35)

                '2MMMM1          MOV #0xMMMM,W1
                Cominus = (FileOpenSave.Code(row * 128 + 6 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 2 + instr * 16)) << 4 And &HFFFF0
                SIX(2097153 + Cominus, 5 + instr * 35)

                '2MMMM2          MOV #0xMMMM,W2
                Cominus = (FileOpenSave.Code(row * 128 + 5 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 4 + instr * 16)) << 4 And &HFFFF0
                SIX(2097154 + Cominus, 6 + instr * 35)

                '2MMMM3          MOV #0xMMMM,W3
                Cominus = (FileOpenSave.Code(row * 128 + 9 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 8 + instr * 16)) << 4 And &HFFFF0
                SIX(2097155 + Cominus, 7 + instr * 35)

                '2MMMM4          MOV #0xMMMM,W4
                Cominus = (FileOpenSave.Code(row * 128 + 14 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 10 + instr * 16)) << 4 And &HFFFF0
                SIX(2097156 + Cominus, 8 + instr * 35)

                '2MMMM5          MOV #0xMMMM,W5
                Cominus = (FileOpenSave.Code(row * 128 + 13 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 12 + instr * 16)) << 4 And &HFFFF0
                SIX(2097157 + Cominus, 9 + instr * 35)

                'EB0300          CLR W6
                SIX(&HEB0300, 10 + instr * 35)
                '000000          NOP
                SIX(&H0, 11 + instr * 35)
                'BB0BB6          TBLWTL [W6++],[W7]
                SIX(&HBB0BB6, 12 + instr * 35)
                '000000          NOP
                SIX(&H0, 13 + instr * 35)
                '000000          NOP
                SIX(&H0, 14 + instr * 35)
                'BBDBB6          TBLWTH.B [W6++],[W7++]
                SIX(&HBBDBB6, 15 + instr * 35)
                '000000          NOP
                SIX(&H0, 16 + instr * 35)
                '000000          NOP
                SIX(&H0, 17 + instr * 35)
                'BBEBB6          TBLWTH.B [W6++],[++W7]
                SIX(&HBBEBB6, 18 + instr * 35)
                '000000          NOP
                SIX(&H0, 19 + instr * 35)
                '000000          NOP
                SIX(&H0, 20 + instr * 35)
                'BB1BB6          TBLWTL [W6++],[W7++]
                SIX(&HBB1BB6, 21 + instr * 35)
                '000000          NOP
                SIX(&H0, 22 + instr * 35)
                '000000          NOP
                SIX(&H0, 23 + instr * 35)
                'BB0BB6          TBLWTL [W6++],[W7]
                SIX(&HBB0BB6, 24 + instr * 35)
                '000000          NOP
                SIX(&H0, 25 + instr * 35)
                '000000          NOP
                SIX(&H0, 26 + instr * 35)
                'BBDBB6          TBLWTH.B [W6++],[W7++]
                SIX(&HBBDBB6, 27 + instr * 35)
                '000000          NOP
                SIX(&H0, 28 + instr * 35)
                '000000          NOP
                SIX(&H0, 29 + instr * 35)
                'BBEBB6          TBLWTH.B [W6++],[++W7]
                SIX(&HBBEBB6, 30 + instr * 35)
                '000000          NOP
                SIX(&H0, 31 + instr * 35)
                '000000          NOP
                SIX(&H0, 32 + instr * 35)
                'BB1BB6          TBLWTL [W6++],[W7++]
                SIX(&HBB1BB6, 33 + instr * 35)
                '000000          NOP
                SIX(&H0, 34 + instr * 35)
                '000000          NOP
                SIX(&H0, 35 + instr * 35)
            Next

            ' Each of the 8 passes queues 35 instructions, so the batch ends at index 280. In
            ' these routines the count given to SIX_NTime is always 4 more than the index given to
            ' UnlockNVMCON (10/14, 7/11, 9/13, 280/284), so keep both in step when steps are added
            ' or removed.
            UnlockNVMCON(280)
            SIX_NTime(284)

            Initiate_Write_Cycle()
            Reset_Device_Internal_PC()
        Next
        Main.ProgBarStop()

    End Sub

    ''' <summary>
    ''' Writes all the code memory rows of the device
    ''' </summary>
    Public Sub SIX_Write_Code_Memory_ORG()

        Dim row As Integer
        Dim instr As Integer
        Dim RowAddress As Integer
        Dim SIXMajorRowAddress As Integer
        Dim CminusAddress As Integer
        Dim Cominus As Integer

        Exit_Reset_Vector()

        Main.ProgBarSet(0, Device.NumRows * 32, 0, 3)
        ' Same sequence as SIX_Write_Code_Memory, run for rows 0 to NumRows - 1; nothing is sent
        ' when NumRows is 0.
        For row = 0 To Device.NumRows - 1
            '24001A          MOV #0x4001,W10
            SIX(&H24001A, 1)
            '883B0A          MOV W10,NVMCON
            SIX(&H883B0A, 2)
            SIX_NTime(2)

            For instr = 0 To 7
                Main.ProgBarStart(row * 32 + instr)
                Application.DoEvents()
                RowAddress = (row * 64 + instr * 8) And &HFFFFFF
                SIXMajorRowAddress = RowAddress >> 12 And &HFF0
                CminusAddress = RowAddress << 4 And &HFFFF0

                '200MM0          MOV #0xMM,W0
                SIX(2097152 + SIXMajorRowAddress, 1 + instr * 35)
                '880190          MOV W0,TBLPAG
                SIX(&H880190, 2 + instr * 35)
                '2MMMM7          MOV #0xMMMM,W7
                SIX(2097159 + CminusAddress, 3 + instr * 35)

                '2MMMM0          MOV #0xMMMM,W0
                Cominus = (FileOpenSave.Code(row * 128 + 1 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 0 + instr * 16)) << 4 And &HFFFF0
                SIX(2097152 + Cominus, 4 + instr * 35)

                '2MMMM1          MOV #0xMMMM,W1
                Cominus = (FileOpenSave.Code(row * 128 + 6 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 2 + instr * 16)) << 4 And &HFFFF0
                SIX(2097153 + Cominus, 5 + instr * 35)

                '2MMMM2          MOV #0xMMMM,W2
                Cominus = (FileOpenSave.Code(row * 128 + 5 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 4 + instr * 16)) << 4 And &HFFFF0
                SIX(2097154 + Cominus, 6 + instr * 35)

                '2MMMM3          MOV #0xMMMM,W3
                Cominus = (FileOpenSave.Code(row * 128 + 9 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 8 + instr * 16)) << 4 And &HFFFF0
                SIX(2097155 + Cominus, 7 + instr * 35)

                '2MMMM4          MOV #0xMMMM,W4
                Cominus = (FileOpenSave.Code(row * 128 + 14 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 10 + instr * 16)) << 4 And &HFFFF0
                SIX(2097156 + Cominus, 8 + instr * 35)

                '2MMMM5          MOV #0xMMMM,W5
                Cominus = (FileOpenSave.Code(row * 128 + 13 + instr * 16) * 256 + FileOpenSave.Code(row * 128 + 12 + instr * 16)) << 4 And &HFFFF0
                SIX(2097157 + Cominus, 9 + instr * 35)

                'EB0300          CLR W6
                SIX(&HEB0300, 10 + instr * 35)
                '000000          NOP
                SIX(&H0, 11 + instr * 35)
                'BB0BB6          TBLWTL [W6++],[W7]
                SIX(&HBB0BB6, 12 + instr * 35)
                '000000          NOP
                SIX(&H0, 13 + instr * 35)
                '000000          NOP
                SIX(&H0, 14 + instr * 35)
                'BBDBB6          TBLWTH.B [W6++],[W7++]
                SIX(&HBBDBB6, 15 + instr * 35)
                '000000          NOP
                SIX(&H0, 16 + instr * 35)
                '000000          NOP
                SIX(&H0, 17 + instr * 35)
                'BBEBB6          TBLWTH.B [W6++],[++W7]
                SIX(&HBBEBB6, 18 + instr * 35)
                '000000          NOP
                SIX(&H0, 19 + instr * 35)
                '000000          NOP
                SIX(&H0, 20 + instr * 35)
                'BB1BB6          TBLWTL [W6++],[W7++]
                SIX(&HBB1BB6, 21 + instr * 35)
                '000000          NOP
                SIX(&H0, 22 + instr * 35)
                '000000          NOP
                SIX(&H0, 23 + instr * 35)
                'BB0BB6          TBLWTL [W6++],[W7]
                SIX(&HBB0BB6, 24 + instr * 35)
                '000000          NOP
                SIX(&H0, 25 + instr * 35)
                '000000          NOP
                SIX(&H0, 26 + instr * 35)
                'BBDBB6          TBLWTH.B [W6++],[W7++]
                SIX(&HBBDBB6, 27 + instr * 35)
                '000000          NOP
                SIX(&H0, 28 + instr * 35)
                '000000          NOP
                SIX(&H0, 29 + instr * 35)
                'BBEBB6          TBLWTH.B [W6++],[++W7]
                SIX(&HBBEBB6, 30 + instr * 35)
                '000000          NOP
                SIX(&H0, 31 + instr * 35)
                '000000          NOP
                SIX(&H0, 32 + instr * 35)
                'BB1BB6          TBLWTL [W6++],[W7++]
                SIX(&HBB1BB6, 33 + instr * 35)
                '000000          NOP
                SIX(&H0, 34 + instr * 35)
                '000000          NOP
                SIX(&H0, 35 + instr * 35)
            Next

            UnlockNVMCON(280)
            SIX_NTime(284)

            Initiate_Write_Cycle()
            Reset_Device_Internal_PC()
        Next
        Main.ProgBarStop()

    End Sub

    Public Sub SIX_Write_Code_Memory_24()

        Dim row As Integer
        Dim instr As Integer
        Dim RowAddress As Integer
        Dim SIXMajorRowAddress As Integer
        Dim CminusAddress As Integer
        Dim Cominus As Integer

        ' The image is patched before programming, so the row holding the configuration words
        ' carries these values over whatever the loaded file had there.
        If Device.Family = PIC24FJ Then
            'Writes the default configuration words at the end of flash
            If Device.Config3Mem > 0 Then
                ' Each instruction takes 2 addresses and 4 bytes in Code, so the word at address A
                ' starts at byte A * 2. The third byte is the upper byte and the fourth is unused;
                ' both are set to zero.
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

        Main.ProgBarSet(0, Device.NumRows * 64, 0, 3)
        For row = 0 To Device.NumRows - 1


            ' Exit_Reset_Vector runs again for every row, including for families that do not reset
            ' the PC after the write.
            Exit_Reset_Vector()
            '24001A          MOV #0x4001,W10
            SIX(&H24001A, 1)
            '883B0A          MOV W10,NVMCON
            SIX(&H883B0A, 2)
            SIX_NTime(2)

            ' Packing and register use match SIX_Write_Code_Memory, but with 16 passes per row.
            For instr = 0 To 15
                ' Progress counts instructions: 4 per pass and 64 per row, matching the maximum of
                ' NumRows * 64.
                Main.ProgBarStart(row * 64 + instr * 4)
                Application.DoEvents()
                ' Rows here span 128 addresses (64 instructions) and take 256 bytes of Code. Row
                ' 2, pass 3 starts at 2 * 128 + 3 * 8 = 280 (0x118).
                RowAddress = (row * 128 + instr * 8) And &HFFFFFF
                SIXMajorRowAddress = RowAddress >> 12 And &HFF0
                CminusAddress = RowAddress << 4 And &HFFFF0

                '200MM0          MOV #0xMM,W0
                SIX(2097152 + SIXMajorRowAddress, 1 + instr * 35)
                '880190          MOV W0,TBLPAG
                SIX(&H880190, 2 + instr * 35)
                '2MMMM7          MOV #0xMMMM,W7
                SIX(2097159 + CminusAddress, 3 + instr * 35)

                '2MMMM0          MOV #0xMMMM,W0
                Cominus = (FileOpenSave.Code(row * 256 + 1 + instr * 16) * 256 + FileOpenSave.Code(row * 256 + instr * 16)) << 4 And &HFFFF0
                SIX(2097152 + Cominus, 4 + instr * 35)

                '2MMMM1          MOV #0xMMMM,W1
                Cominus = (FileOpenSave.Code(row * 256 + 6 + instr * 16) * 256 + FileOpenSave.Code(row * 256 + 2 + instr * 16)) << 4 And &HFFFF0
                SIX(2097153 + Cominus, 5 + instr * 35)

                '2MMMM2          MOV #0xMMMM,W2
                Cominus = (FileOpenSave.Code(row * 256 + 5 + instr * 16) * 256 + FileOpenSave.Code(row * 256 + 4 + instr * 16)) << 4 And &HFFFF0
                SIX(2097154 + Cominus, 6 + instr * 35)

                '2MMMM3          MOV #0xMMMM,W3
                Cominus = (FileOpenSave.Code(row * 256 + 9 + instr * 16) * 256 + FileOpenSave.Code(row * 256 + 8 + instr * 16)) << 4 And &HFFFF0
                SIX(2097155 + Cominus, 7 + instr * 35)

                '2MMMM4          MOV #0xMMMM,W4
                Cominus = (FileOpenSave.Code(row * 256 + 14 + instr * 16) * 256 + FileOpenSave.Code(row * 256 + 10 + instr * 16)) << 4 And &HFFFF0
                SIX(2097156 + Cominus, 8 + instr * 35)

                '2MMMM5          MOV #0xMMMM,W5
                Cominus = (FileOpenSave.Code(row * 256 + 13 + instr * 16) * 256 + FileOpenSave.Code(row * 256 + 12 + instr * 16)) << 4 And &HFFFF0
                SIX(2097157 + Cominus, 9 + instr * 35)

                'EB0300          CLR W6
                SIX(&HEB0300, 10 + instr * 35)
                '000000          NOP
                SIX(&H0, 11 + instr * 35)
                'BB0BB6          TBLWTL [W6++],[W7]
                SIX(&HBB0BB6, 12 + instr * 35)
                '000000          NOP
                SIX(&H0, 13 + instr * 35)
                '000000          NOP
                SIX(&H0, 14 + instr * 35)
                'BBDBB6          TBLWTH.B [W6++],[W7++]
                SIX(&HBBDBB6, 15 + instr * 35)
                '000000          NOP
                SIX(&H0, 16 + instr * 35)
                '000000          NOP
                SIX(&H0, 17 + instr * 35)
                'BBEBB6          TBLWTH.B [W6++],[++W7]
                SIX(&HBBEBB6, 18 + instr * 35)
                '000000          NOP
                SIX(&H0, 19 + instr * 35)
                '000000          NOP
                SIX(&H0, 20 + instr * 35)
                'BB1BB6          TBLWTL [W6++],[W7++]
                SIX(&HBB1BB6, 21 + instr * 35)
                '000000          NOP
                SIX(&H0, 22 + instr * 35)
                '000000          NOP
                SIX(&H0, 23 + instr * 35)
                'BB0BB6          TBLWTL [W6++],[W7]
                SIX(&HBB0BB6, 24 + instr * 35)
                '000000          NOP
                SIX(&H0, 25 + instr * 35)
                '000000          NOP
                SIX(&H0, 26 + instr * 35)
                'BBDBB6          TBLWTH.B [W6++],[W7++]
                SIX(&HBBDBB6, 27 + instr * 35)
                '000000          NOP
                SIX(&H0, 28 + instr * 35)
                '000000          NOP
                SIX(&H0, 29 + instr * 35)
                'BBEBB6          TBLWTH.B [W6++],[++W7]
                SIX(&HBBEBB6, 30 + instr * 35)
                '000000          NOP
                SIX(&H0, 31 + instr * 35)
                '000000          NOP
                SIX(&H0, 32 + instr * 35)
                'BB1BB6          TBLWTL [W6++],[W7++]
                SIX(&HBB1BB6, 33 + instr * 35)
                '000000          NOP
                SIX(&H0, 34 + instr * 35)
                '000000          NOP
                SIX(&H0, 35 + instr * 35)
            Next

            ' Sixteen passes of 35 instructions end at index 560. No UnlockNVMCON is queued for
            ' these families.
            SIX_NTime(560)

            Initiate_Write_Cycle()

            ' Families dsPIC33F and PIC24H poll WR with 0 and keep the PC. Families PIC24FJ and PIC24FK poll with
            ' 2 and then reset it. Any other family neither polls nor resets before the next row.
            Select Case Device.Family
                Case dsPIC33F, PIC24H
                    Polling_WR_bit(0)
                Case PIC24FJ, PIC24FK
                    Polling_WR_bit(2)
                    Reset_Device_Internal_PC()
            End Select

        Next

        Main.ProgBarStop()

    End Sub

End Module
End Namespace
