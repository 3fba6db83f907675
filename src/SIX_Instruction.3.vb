' Drives the serial programming lines of dsPIC30F, dsPIC33F, PIC24H, PIC24FJ and PIC24FK devices
' through one of three programmer types, chosen by ProgType. SIX turns a 24-bit value into 28
' clocked bits: four zero bits, then the value least significant bit first. On STK200 it toggles
' the pins directly. On STK500 and LVP_StartLV it fills fixed-size slots of FT_Out_Buffer instead.
' Callers fill slots 1 to n with SIX and then send them together with SIX_NTime(n); the unlock,
' write, erase, reset-vector and PC-reset routines here are such batches with family-specific zero
' padding. The Exit and Bring_MCLR functions open the connection when needed, write a short pin
' sequence and close the device.
Imports PICProg4U.SerialPort
Imports PICProg4U.Timing
Imports PICProg4U.Writer
Imports PICProg4U.Device
Imports PICProg4U.ModuleMsg
Namespace PICProg4U
Partial Module SIX_Instruction

    Public Function Exit_ICSP_Mode_dsPIC30F() As Boolean

        ' Returns False without touching any pins when ProgType is none of the three handled
        ' programmer types, or when the connection cannot be opened.
        Select Case ProgType
            Case STK200
                ' 接続 is only attempted when ポートオープン is false, and each branch passes its own value
                ' to it.
                If Not ポートオープン Then
                    If Not 接続(115200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                ' On STK200 the pins are set directly; there is no buffer write and no close.
                Clock_Low() : Data_Low() : Vpp_Low()

            Case STK500
                If Not ポートオープン Then
                    If Not 接続(1843200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                ' Only this dsPIC30F STK500 branch calls FT_Reset before filling the buffer; the
                ' 24H and 24FK exits write their bytes without it.
                FT_Reset()
                ' Each buffer byte is one pin state, built by adding the pin constants. The first
                ' byte holds MCLR high and the next three hold it low, so MCLR falls once the four
                ' bytes are written.
                FT_Out_Buffer(0) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(3) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(4)
                ' The bit mode is changed only after Write_Data_Bytes has sent the pin states, and
                ' the device is closed last.
                Set_USB_Device_Bit_Mode(&H0, &H4)
                FT_Device_Close()

            Case LVP_StartLV
                If Not ポートオープン Then
                    If Not 接続(1843200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                FT_Reset()
                ' Power is stepped down one change per byte. Byte 0 keeps HVP enabled with Vdd and
                ' Vpp on, byte 1 disables HVP and drops Vpp, byte 2 drops Vdd, and only byte 3
                ' brings MCLR low.
                FT_Out_Buffer(0) = _HVP_En + _Vdd_On + _Vpp_On + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _HVP_Dis + _Vdd_Off + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(3) = _HVP_Dis + _Vdd_Off + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(4)
                Set_USB_Device_Bit_Mode(&H0, &H4)
                FT_Device_Close()

            Case Else
                Return False
        End Select

        Return True

    End Function

    Public Function Exit_ICSP_Mode_24H() As Boolean

        Select Case ProgType
            Case STK200
                If Not ポートオープン Then
                    If Not 接続(115200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                Clock_Low() : Data_Low() : Vpp_Low()

            Case STK500
                If Not ポートオープン Then
                    If Not 接続(1843200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                ' Three bytes here instead of four: MCLR high, then low twice, written as one
                ' block of 3.
                FT_Out_Buffer(0) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(3)
                Set_USB_Device_Bit_Mode(&H0, &H4)
                FT_Device_Close()
                ' ms(100) is called only in the STK500 branch, after the device is closed.
                ms(100)

            Case LVP_StartLV
                If Not ポートオープン Then
                    If Not 接続(1843200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                ' Unlike the dsPIC30F exit, HVP is disabled and Vpp off from the first byte. MCLR
                ' drops in byte 1 while Vdd is still on, and Vdd goes off in byte 2.
                FT_Out_Buffer(0) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _HVP_Dis + _Vdd_Off + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(3)
                Set_USB_Device_Bit_Mode(&H0, &H4)
                FT_Device_Close()

            Case Else
                Return False
        End Select

        Return True

    End Function

    Public Function Exit_ICSP_Mode_24FK() As Boolean

        Select Case ProgType
            Case STK200
                If Not ポートオープン Then
                    If Not 接続(115200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                Clock_Low() : Data_Low() : Vpp_Low()

            Case STK500
                If Not ポートオープン Then
                    ' Matches the 24H exit except that this STK500 branch passes 921600 to 接続
                    ' rather than 1843200.
                    If Not 接続(921600) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                FT_Out_Buffer(0) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(3)
                Set_USB_Device_Bit_Mode(&H0, &H4)
                FT_Device_Close()
                ms(100)

            Case LVP_StartLV
                If Not ポートオープン Then
                    If Not 接続(1843200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                FT_Out_Buffer(0) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _HVP_Dis + _Vdd_Off + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(3)
                Set_USB_Device_Bit_Mode(&H0, &H4)
                FT_Device_Close()

            Case Else
                Return False
        End Select

        Return True

    End Function

    'function to simulate bring mclr high by sending
    Public Function Bring_MCLR_High() As Boolean

        Select Case ProgType
            Case STK200
                If Not ポートオープン Then
                    If Not 接続(115200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                Clock_Low() : Data_Low() : Vpp_Low()

            Case STK500
                If Not ポートオープン Then
                    ' This STK500 branch opens through FT_Open_LVP(8, 921600) instead of 接続.
                    If Not FT_Open_LVP(8, 921600) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                ' All three bytes hold MCLR high, so the pin is left high when the device closes.
                FT_Out_Buffer(0) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(3)
                ' Unlike the Exit functions, there is no Set_USB_Device_Bit_Mode call here; the
                ' device is closed straight after the write.
                FT_Device_Close()
                ms(100)

            Case LVP_StartLV
                If Not ポートオープン Then
                    If Not 接続(1843200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                ' In LVP mode Vdd stays on for two bytes and is switched off in the third, while
                ' MCLR stays high throughout.
                FT_Out_Buffer(0) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _HVP_Dis + _Vdd_Off + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(3)
                FT_Device_Close()

            Case Else
                Return False
        End Select

        Return True

    End Function

    Public Function Bring_MCLR_Low() As Boolean

        Select Case ProgType
            Case STK200
                If Not ポートオープン Then
                    If Not 接続(115200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                Clock_Low() : Data_Low() : Vpp_Low()

            Case STK500
                If Not ポートオープン Then
                    If Not FT_Open_LVP(8, 921600) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                ' Mirrors Bring_MCLR_High with MCLR low in every byte.
                FT_Out_Buffer(0) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(3)
                FT_Device_Close()
                ms(100)

            Case LVP_StartLV
                If Not ポートオープン Then
                    If Not 接続(1843200) Then Return False
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                FT_Out_Buffer(0) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _HVP_Dis + _Vdd_Off + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(3)
                FT_Device_Close()

            Case Else
                Return False
        End Select

        Return True

    End Function

    Public Sub SIX(ByVal Data As Integer, ByVal WriteCount As Integer)
        'WriteCount
        ' 0 = build the command at the start of the buffer and send it
        ' n > 0 = build the command in slot n - 1 of the buffer, send later
        Dim i As Integer
        ' CmdIndex picks the slot, and slot k starts at k times the family's slot size (56, 112 or
        ' 84 bytes). A negative WriteCount matches neither test below, so it leaves CmdIndex at 0
        ' and sends nothing.
        Dim CmdIndex As Integer
        If WriteCount > 0 Then
            CmdIndex = WriteCount - 1
        ElseIf WriteCount = 0 Then
            CmdIndex = 0
        End If

        ' Masking to 24 bits also clears the sign bit, so the right shifts below shift in zeros.
        ' For example, &H1200558 becomes &H200558.
        Data = Data And &HFFFFFF
        Select Case Family

            Case dsPIC30F

                Select Case ProgType
                    Case STK200
                        ' STK200 clocks the bits out during this call, so WriteCount and CmdIndex
                        ' have no effect on this path.
                        For i = 0 To 3
                            Data_Low()
                            Clock_High() : Clock_Low()
                        Next

                        ' The value goes out least significant bit first. Bit 0 of &H200558 is 0,
                        ' so the first of the 24 data pulses carries a low data line.
                        For i = 0 To 23
                            If (Data And &H1) = 1 Then
                                Data_High() : Clock_High() : Clock_Low()
                            Else
                                Data_Low() : Clock_High() : Clock_Low()
                            End If
                            Data >>= 1
                        Next

                    Case STK500, LVP_StartLV

                        ' dsPIC30F uses two bytes per bit, clock high then low. The 4 zero bits
                        ' take bytes 0 to 7 of the slot and the 24 data bits take bytes 8 to 55,
                        ' giving 56 bytes.
                        For i = 0 To 3
                            FT_Out_Buffer(i * 2 + CmdIndex * 56) = ProgMode + _Clock_Hi + _Data_Lo
                            FT_Out_Buffer(i * 2 + 1 + CmdIndex * 56) = ProgMode + _Clock_Lo + _Data_Lo
                        Next

                        For i = 0 To 23
                            If (Data And &H1) = 1 Then
                                FT_Out_Buffer(i * 2 + 8 + CmdIndex * 56) = ProgMode + _Clock_Hi + _Data_Hi
                                FT_Out_Buffer(i * 2 + 9 + CmdIndex * 56) = ProgMode + _Clock_Lo + _Data_Hi
                            Else
                                FT_Out_Buffer(i * 2 + 8 + CmdIndex * 56) = ProgMode + _Clock_Hi + _Data_Lo
                                FT_Out_Buffer(i * 2 + 9 + CmdIndex * 56) = ProgMode + _Clock_Lo + _Data_Lo
                            End If
                            Data >>= 1
                        Next

                        ' Only WriteCount 0 sends at once; any other slot waits for SIX_NTime.
                        If WriteCount = 0 Then Write_Data_Bytes(56)

                End Select

            Case dsPIC33F, PIC24H

                Select Case ProgType
                    Case STK200
                        For i = 0 To 3
                            Data_Low()
                            Clock_High() : Clock_Low()
                        Next

                        For i = 0 To 23
                            If (Data And &H1) = 1 Then
                                Data_High() : Clock_High() : Clock_Low()
                            Else
                                Data_Low() : Clock_High() : Clock_Low()
                            End If
                            Data >>= 1
                        Next

                    Case STK500, LVP_StartLV
                        ' dsPIC33F and PIC24H use four bytes per bit (clock low, high, high, low),
                        ' so 28 bits fill 112 bytes. With WriteCount 3 the slot starts at byte 224
                        ' and its data bits at byte 240.
                        For i = 0 To 3
                            FT_Out_Buffer(i * 4 + CmdIndex * 112) = ProgMode + _Clock_Lo + _Data_Lo
                            FT_Out_Buffer(i * 4 + 1 + CmdIndex * 112) = ProgMode + _Clock_Hi + _Data_Lo
                            FT_Out_Buffer(i * 4 + 2 + CmdIndex * 112) = ProgMode + _Clock_Hi + _Data_Lo
                            FT_Out_Buffer(i * 4 + 3 + CmdIndex * 112) = ProgMode + _Clock_Lo + _Data_Lo
                        Next

                        For i = 0 To 23
                            If (Data And &H1) = 1 Then
                                ' For a 1 bit the data line stays high through the first three
                                ' bytes and drops in the fourth, together with the clock.
                                FT_Out_Buffer(i * 4 + 16 + CmdIndex * 112) = ProgMode + _Clock_Lo + _Data_Hi
                                FT_Out_Buffer(i * 4 + 17 + CmdIndex * 112) = ProgMode + _Clock_Hi + _Data_Hi
                                FT_Out_Buffer(i * 4 + 18 + CmdIndex * 112) = ProgMode + _Clock_Hi + _Data_Hi
                                FT_Out_Buffer(i * 4 + 19 + CmdIndex * 112) = ProgMode + _Clock_Lo + _Data_Lo
                            Else
                                FT_Out_Buffer(i * 4 + 16 + CmdIndex * 112) = ProgMode + _Clock_Lo + _Data_Lo
                                FT_Out_Buffer(i * 4 + 17 + CmdIndex * 112) = ProgMode + _Clock_Hi + _Data_Lo
                                FT_Out_Buffer(i * 4 + 18 + CmdIndex * 112) = ProgMode + _Clock_Hi + _Data_Lo
                                FT_Out_Buffer(i * 4 + 19 + CmdIndex * 112) = ProgMode + _Clock_Lo + _Data_Lo
                            End If
                            Data >>= 1
                        Next

                        If WriteCount = 0 Then Write_Data_Bytes(112)
                End Select

            Case PIC24FJ, PIC24FK
                Select Case ProgType
                    Case STK200
                        For i = 0 To 3
                            Data_Low()
                            Clock_High() : Clock_Low()
                        Next

                        For i = 0 To 23
                            If (Data And &H1) = 1 Then
                                Data_High() : Clock_High() : Clock_Low()
                            Else
                                Data_Low() : Clock_High() : Clock_Low()
                            End If
                            Data >>= 1
                        Next

                    Case STK500, LVP_StartLV
                        ' PIC24FJ and PIC24FK use three bytes per bit (clock low, high, low), so
                        ' 28 times 3 gives 84 bytes; the data bits start at byte 12 of the slot.
                        For i = 0 To 3
                            FT_Out_Buffer(i * 3 + CmdIndex * 84) = ProgMode + _Clock_Lo + _Data_Lo
                            FT_Out_Buffer(i * 3 + 1 + CmdIndex * 84) = ProgMode + _Clock_Hi + _Data_Lo
                            FT_Out_Buffer(i * 3 + 2 + CmdIndex * 84) = ProgMode + _Clock_Lo + _Data_Lo
                        Next

                        For i = 0 To 23
                            If (Data And &H1) = 1 Then
                                FT_Out_Buffer(i * 3 + 12 + CmdIndex * 84) = ProgMode + _Clock_Lo + _Data_Hi
                                FT_Out_Buffer(i * 3 + 13 + CmdIndex * 84) = ProgMode + _Clock_Hi + _Data_Hi
                                ' A 1 bit drops the data line in the third byte, so data is high
                                ' only across the first two bytes of that bit.
                                FT_Out_Buffer(i * 3 + 14 + CmdIndex * 84) = ProgMode + _Clock_Lo + _Data_Lo
                            Else
                                FT_Out_Buffer(i * 3 + 12 + CmdIndex * 84) = ProgMode + _Clock_Lo + _Data_Lo
                                FT_Out_Buffer(i * 3 + 13 + CmdIndex * 84) = ProgMode + _Clock_Hi + _Data_Lo
                                FT_Out_Buffer(i * 3 + 14 + CmdIndex * 84) = ProgMode + _Clock_Lo + _Data_Lo
                            End If
                            Data >>= 1
                        Next

                        If WriteCount = 0 Then Write_Data_Bytes(84)
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Sends slots 0 to Times-1 in one write. Times must equal the number of slots filled since the
    ''' last send, because unfilled slots still hold older bytes. The buffer must hold Times slots.
    ''' For example, five dsPIC33F/PIC24H slots need 560 bytes.
    ''' </summary>
    Public Sub SIX_NTime(ByVal Times As Integer)
        ' On STK200 nothing is sent here, since SIX has already clocked each value out.
        Select Case ProgType
            Case STK200
            Case STK500, LVP_StartLV
                Select Case Family
                    Case dsPIC30F
                        ' For example, Times 3 writes 168 bytes for dsPIC30F.
                        Write_Data_Bytes(56 * Times)
                    Case dsPIC33F, PIC24H
                        Write_Data_Bytes(112 * Times)

                    Case PIC24FJ, PIC24FK
                        Write_Data_Bytes(84 * Times)

                End Select

                ' FT_Reset runs after every batched send on the buffer path, even when Family
                ' matches no case and nothing was written.
                FT_Reset()

        End Select

    End Sub

    Public Sub UnlockNVMCON(ByVal WriteCount As Integer)

        ' Fills four consecutive slots, one-based WriteCount+1 to WriteCount+4, in this order.
        ' With a non-zero WriteCount the caller must count these slots in its own SIX_NTime; for
        ' example, WriteCount 2 fills slots 3 to 6 and needs SIX_NTime(6).
        SIX(&H200558, 1 + WriteCount)
        SIX(&H883B38, 2 + WriteCount)
        SIX(&H200AA9, 3 + WriteCount)
        SIX(&H883B39, 4 + WriteCount)

        ' 4 + WriteCount is always 4 here, because the test admits only WriteCount 0.
        If WriteCount = 0 Then SIX_NTime(4 + WriteCount)

    End Sub

    Public Sub Initiate_Write_Cycle()

        FT_Reset()
        Select Case Family
            Case dsPIC30F

                ' dsPIC30F sends two batches: three slots (168 bytes), then us(2000), then five
                ' slots (280 bytes) whose third slot holds &HA9E761. The zero values fill the
                ' slots around the non-zero ones.
                SIX(&HA8E761, 1)
                SIX(&H0, 2)
                SIX(&H0, 3)
                SIX_NTime(3)
                us(2000)
                SIX(&H0, 1)
                SIX(&H0, 2)
                SIX(&HA9E761, 3)
                SIX(&H0, 4)
                SIX(&H0, 5)
                SIX_NTime(5)

            Case dsPIC33F, PIC24H

                ' dsPIC33F and PIC24H send a single five-slot batch of 560 bytes, with us(2000)
                ' called only after it.
                SIX(&HA8E761, 1)
                SIX(&H0, 2)
                SIX(&H0, 3)
                SIX(&H0, 4)
                SIX(&H0, 5)
                SIX_NTime(5)
                us(2000)

            Case PIC24FJ, PIC24FK

                ' PIC24FJ and PIC24FK send only three slots, 252 bytes, with no call after them.
                SIX(&HA8E761, 1)
                SIX(&H0, 2)
                SIX(&H0, 3)
                SIX_NTime(3)

        End Select

    End Sub

    Public Sub Initiate_Erase_Cycle()

        FT_Reset()
        Select Case Family
            Case dsPIC30F

                ' Uses the same slot layouts as Initiate_Write_Cycle. Only the calls between or
                ' after the batches differ: us(4000) for dsPIC30F and ms(330) after the
                ' dsPIC33F/PIC24H batch.
                SIX(&HA8E761, 1)
                SIX(&H0, 2)
                SIX(&H0, 3)
                SIX_NTime(3)
                us(4000)
                SIX(&H0, 1)
                SIX(&H0, 2)
                SIX(&HA9E761, 3)
                SIX(&H0, 4)
                SIX(&H0, 5)
                SIX_NTime(5)

            Case dsPIC33F, PIC24H

                SIX(&HA8E761, 1)
                SIX(&H0, 2)
                SIX(&H0, 3)
                SIX(&H0, 4)
                SIX(&H0, 5)
                SIX_NTime(5)
                ms(330)

            Case PIC24FJ, PIC24FK
                'Modified 7/30/2009
                SIX(&HA8E761, 1)
                SIX(&H0, 2)
                SIX(&H0, 3)
                SIX_NTime(3)
                'End Modified 7/30/2009

        End Select

    End Sub

    Public Sub Exit_Reset_Vector()

        FT_Reset()
        Select Case Family

            Case dsPIC30F
                ' DevName must equal one of these three strings exactly. Any other dsPIC30F name
                ' takes the four-slot layout below, with &H40100 in slot 3.
                Select Case DevName
                    'Modified 7/30/2009
                    Case "dsPIC30F1010", "dsPIC30F2020", "dsPIC30F2023"

                        ' These three names send &H40100 twice and then one zero slot, the same
                        ' pattern dsPIC33F and PIC24H use with &H40200.
                        SIX(&H40100, 1)
                        SIX(&H40100, 2)
                        SIX(&H0, 3)
                        SIX_NTime(3)
                    Case Else
                        SIX(&H0, 1)
                        SIX(&H0, 2)
                        SIX(&H40100, 3)
                        SIX(&H0, 4)
                        SIX_NTime(4)
                End Select
                'End Modified 7/30/2009

            Case dsPIC33F, PIC24H

                SIX(&H40200, 1)
                SIX(&H40200, 2)
                SIX(&H0, 3)
                SIX_NTime(3)

            Case PIC24FJ, PIC24FK

                ' PIC24FJ and PIC24FK put the single &H40200 in slot 2, between two zero slots.
                SIX(&H0, 1)
                SIX(&H40200, 2)
                SIX(&H0, 3)
                SIX_NTime(3)

        End Select

    End Sub

    Public Sub Reset_Device_Internal_PC()

        FT_Reset()
        ' Every family fills two slots, a family-specific value and then zero: dsPIC30F uses
        ' &H40100 and the others &H40200.
        Select Case Family
            Case dsPIC30F

                SIX(&H40100, 1)
                SIX(&H0, 2)

            Case dsPIC33F, PIC24H

                SIX(&H40200, 1)
                SIX(&H0, 2)

            Case PIC24FJ, PIC24FK

                SIX(&H40200, 1)
                SIX(&H0, 2)

        End Select

        ' The two slots are sent once, after the Select: 112, 224 or 168 bytes depending on
        ' family. An unmatched Family fills no slot, and SIX_NTime then writes nothing.
        SIX_NTime(2)

    End Sub

End Module
End Namespace
