' Puts a connected PIC24F-family target into ICSP mode by sending a 32-bit key sequence, with one
' of three drive methods chosen by Writer.ProgType. The JDM branch toggles the programmer lines
' one call at a time, MSB first. The LVP and HVP branches build a byte image of line states in the
' shared FT_Out_Buffer and flush it with Write_Data_Bytes, then clock five idle pulses. Each
' branch opens the port first if it is closed. The two functions are identical except for the
' serial rate used to open the port in the LVP branch.
Namespace PICProg4U
Partial Module SIX_Instruction

    ''' <summary>
    ''' Returns False only when opening the port fails. Every other path returns True once the
    ''' sequence is sent, and no acknowledgement from the target is read.
    ''' </summary>
    Public Function Enter_ICSP_Mode_24F() As Boolean
        Dim i As Int32
        Dim j As Int32
        Dim ICSP_Key_tmp As String
        Dim ICSP_Key_tmp_dic As String


        ' There is no Case Else. A ProgType that matches none of the three cases sends nothing and
        ' still reaches Return True.
        Select Case Writer.ProgType
            Case JDM
                ' The rate is applied only when the port is being opened. If the port is already
                ' open, it keeps whatever rate it was opened with.
                If Not Writer.ポートオープン Then
                    If Not Writer.接続(115200) Then Return False
                End If

                ' The status indicator is set before any line is driven and is not restored here,
                ' so it stays coral after entry.
                Main.StatusProgrammer.BackColor = Color.Coral

                ' Holds Vpp and clock high for 350 ms, then drops clock and data and waits 20 ms.
                ' This gives the target a defined state before Vpp is released for the key.
                Writer.Clock_High()
                Writer.Vpp_High()
                Timing.ms(350)

                Writer.Clock_Low()
                Writer.Data_Low()
                Timing.ms(20)

                ' Vpp stays low for all 32 key clocks and is raised again only after the last bit.
                Writer.Vpp_Low()

                ' Send Key Sequence
                j = &H4D434851

                ' Walks from bit 31 down to bit 0, so the key goes out most significant bit first.
                ' Each bit sets data first and then pulses the clock, so data is stable before the
                ' rising edge.
                For i = 31 To 0 Step -1
                    If (j And (2 ^ i)) = (2 ^ i) Then
                        ' Bit was HIGH
                        Writer.Data_High()
                        Writer.Clock_High()
                        Writer.Clock_Low()
                    Else
                        ' Bit was LOW
                        Writer.Data_Low()
                        Writer.Clock_High()
                        Writer.Clock_Low()
                    End If
                Next

                ' Raising Vpp after the key completes entry for this branch. No idle clocks are
                ' sent here, unlike the LVP and HVP branches.
                Writer.Vpp_High()

            Case LVP

                If Not Writer.ポートオープン Then
                    If Not Writer.接続(921600) Then Return False
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                ' Each character is one key bit, read left to right, so the leftmost character is
                ' sent first.
                ICSP_Key_tmp = "01001101010000110100100001010001"

                ' Clears the device buffers before the new image is queued.
                FT_Reset()

                ' Each buffer byte is one snapshot of every line. The terms are added, so each
                ' must occupy its own bit, or the sum would carry into another line. Slots 0 to 2
                ' pulse MCLR low, high, low before the key.
                FT_Out_Buffer(0) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                FT_Out_Buffer(1) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                FT_Out_Buffer(2) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo

                ' Bit i uses the four slots starting at i*4+3. For example, bit 32 fills 131 to
                ' 134, so the trailer below starts at 135.
                For i = 1 To 32
                    ' Mid is 1-based, so i from 1 to 32 covers the whole string.
                    If Mid(ICSP_Key_tmp, i, 1) = "1" Then
                        ' Each bit's pattern is: data with clock low, then clock high for two
                        ' slots (a longer high time), then clock and data low. This keeps data
                        ' valid across the whole high phase.
                        FT_Out_Buffer(i * 4 + 3) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 4) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 5) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 6) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    Else
                        FT_Out_Buffer(i * 4 + 3) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 4) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 5) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 6) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                Next

                ' Slot 135 keeps MCLR low, and slot 136 raises it after the last key bit.
                FT_Out_Buffer(135) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                FT_Out_Buffer(136) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                ' Sends slots 0 to 136 in one write, so the byte count must cover the trailer at
                ' 136.
                Write_Data_Bytes(137)

                ' Gives the target 30 ms after MCLR goes high before it is clocked.
                Timing.ms(30)

                ' Reuses the buffer from slot 0 for five clocks of four slots each, with MCLR held
                ' high and data low. That makes 5 × 4 = 20 bytes.
                For i = 0 To 4
                    FT_Out_Buffer(i * 4) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 1) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 2) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 3) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                Next

                ' The count matches the 20 slots just written. Slots left over from the key image
                ' are not sent.
                Write_Data_Bytes(20)

            Case HVP
                If Not Writer.ポートオープン Then
                    If Not Writer.接続(1843200) Then Return False
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                'let's turn on the target too by bringing both VDD and MCLR HIGH
                ICSP_Key_tmp_dic = "01001101010000110100100001010001"

                ' Starts a fresh image. Its first byte is written on its own so that Vdd comes on
                ' before any MCLR or Vpp activity.
                FT_Reset()
                ' force the lines low to avoid accidental reset
                FT_Out_Buffer(0) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                ' Only slot 0 is sent here. The pause below follows this single-byte write.
                Write_Data_Bytes(1)
                'give it a little pause to let things settle

                Timing.ms(10)
                ' Slots 0 to 2 drop MCLR, raise MCLR together with Vpp for one slot, then drop
                ' both. HVP stays disabled throughout.
                FT_Out_Buffer(0) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                FT_Out_Buffer(1) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                FT_Out_Buffer(2) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo

                ' Uses the same four-slot layout as the LVP branch, but holds MCLR high and Vpp
                ' off for every key bit.
                For i = 1 To 32
                    If Mid(ICSP_Key_tmp_dic, i, 1) = "1" Then
                        ' As in LVP, data is set with clock low, clock is held high for two slots,
                        ' then both drop.
                        FT_Out_Buffer(i * 4 + 3) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 4) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 5) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 6) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    Else
                        FT_Out_Buffer(i * 4 + 3) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 4) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 5) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 6) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                Next

                ' Unlike LVP, there is no separate MCLR rise after the key because MCLR is already
                ' high. The image therefore ends at slot 135, and 136 bytes are sent.
                FT_Out_Buffer(135) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                Write_Data_Bytes(136)
                ' Waits 30 ms before the idle clocks, as in the LVP branch.
                Timing.ms(30)

                ' Sends five clocks of four slots each with Vdd on, MCLR high and data low, giving
                ' 20 bytes.
                For i = 0 To 4
                    FT_Out_Buffer(i * 4) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 1) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 2) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 3) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                Next

                Write_Data_Bytes(20)

        End Select
        ' Reaching this point only means the bytes or line calls were issued. It does not mean the
        ' target entered programming mode.
        Return True
    End Function

    ''' <summary>
    ''' Performs the same entry sequence as Enter_ICSP_Mode_24F for all three programmer types. The
    ''' only change is the rate passed to 接続 in the LVP branch, so any change to the waveform should
    ''' be made in both functions.
    ''' </summary>
    Public Function Enter_ICSP_Mode_24FK() As Boolean
        Dim i As Int32
        Dim j As Int32
        Dim ICSP_Key_tmp As String
        Dim ICSP_Key_tmp_dic As String


        ' As above, a ProgType outside JDM, LVP and HVP falls through and returns True without
        ' sending anything.
        Select Case Writer.ProgType
            Case JDM
                If Not Writer.ポートオープン Then
                    If Not Writer.接続(115200) Then Return False
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                Writer.Clock_High()
                Writer.Vpp_High()
                Timing.ms(350)

                Writer.Clock_Low()
                Writer.Data_Low()
                Timing.ms(20)

                Writer.Vpp_Low()

                ' Send Key Sequence
                j = &H4D434851

                For i = 31 To 0 Step -1
                    If (j And (2 ^ i)) = (2 ^ i) Then
                        ' Bit was HIGH
                        Writer.Data_High()
                        Writer.Clock_High()
                        Writer.Clock_Low()
                    Else
                        ' Bit was LOW
                        Writer.Data_Low()
                        Writer.Clock_High()
                        Writer.Clock_Low()
                    End If
                Next

                Writer.Vpp_High()

            Case LVP

                If Not Writer.ポートオープン Then
                    ' This rate replaces the one the other function uses for LVP. It takes effect
                    ' only if the port is closed at this point, so an already-open port keeps its
                    ' earlier rate.
                    If Not Writer.接続(57600) Then Return False
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                ' The key is kept as a 32-character bit string and read one character per bit in
                ' the loop below.
                ICSP_Key_tmp = "01001101010000110100100001010001"

                FT_Reset()

                FT_Out_Buffer(0) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                FT_Out_Buffer(1) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                FT_Out_Buffer(2) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo

                For i = 1 To 32
                    If Mid(ICSP_Key_tmp, i, 1) = "1" Then
                        FT_Out_Buffer(i * 4 + 3) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 4) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 5) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 6) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    Else
                        FT_Out_Buffer(i * 4 + 3) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 4) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 5) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 6) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                Next

                FT_Out_Buffer(135) = Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                FT_Out_Buffer(136) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                ' Slots 0 to 136 go out in one write: the MCLR pulse, 32 key bits of four slots
                ' each, and the MCLR rise.
                Write_Data_Bytes(137)

                Timing.ms(30)

                For i = 0 To 4
                    FT_Out_Buffer(i * 4) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 1) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 2) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 3) = Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                Next

                Write_Data_Bytes(20)

            Case HVP
                If Not Writer.ポートオープン Then
                    ' Opens the port for HVP only if it is closed, and gives up with False if that
                    ' fails.
                    If Not Writer.接続(1843200) Then Return False
                End If

                Main.StatusProgrammer.BackColor = Color.Coral

                'let's turn on the target too by bringing both VDD and MCLR HIGH
                ICSP_Key_tmp_dic = "01001101010000110100100001010001"

                FT_Reset()
                ' force the lines low to avoid accidental reset
                FT_Out_Buffer(0) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                Write_Data_Bytes(1)
                'give it a little pause to let things settle

                Timing.ms(10)
                FT_Out_Buffer(0) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                ' The single slot with Vpp on, framed by two slots where MCLR and Vpp are off, is
                ' the same pulse the other function sends before the key.
                FT_Out_Buffer(1) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                FT_Out_Buffer(2) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo

                For i = 1 To 32
                    If Mid(ICSP_Key_tmp_dic, i, 1) = "1" Then
                        FT_Out_Buffer(i * 4 + 3) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 4) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 5) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        FT_Out_Buffer(i * 4 + 6) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    Else
                        FT_Out_Buffer(i * 4 + 3) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 4) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 5) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        FT_Out_Buffer(i * 4 + 6) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                Next

                FT_Out_Buffer(135) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                ' Sends the key image ending at slot 135, then waits 30 ms.
                Write_Data_Bytes(136)
                Timing.ms(30)

                For i = 0 To 4
                    FT_Out_Buffer(i * 4) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 1) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 2) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                    FT_Out_Buffer(i * 4 + 3) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                Next

                ' Flushes the five idle clocks built in slots 0 to 19.
                Write_Data_Bytes(20)

        End Select
        ' True reports only that the sequence was sent. Callers get False solely from a failed
        ' port open.
        Return True
    End Function

End Module
End Namespace
