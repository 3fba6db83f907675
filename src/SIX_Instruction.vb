Namespace PICProg4U
Partial Module SIX_Instruction
    ''' <summary>
    ''' Chooses the entry routine from Device.Family; any family code not listed returns False
    ''' without touching the port. &amp;H33F and &amp;H241 share the 24H sequence.
    ''' </summary>
    Public Function Enter_ICSP_Mode() As Boolean
        Select Case Device.Family
            Case &H30F
                ' A False from the family routine is passed straight up, so callers get one
                ' Boolean that covers both an unknown family and a failed entry.
                If Enter_ICSP_Mode_dsPIC30F() = False Then
                    Return False
                End If
            Case &H33F, &H241
                If Enter_ICSP_Mode_24H() = False Then
                    Return False
                End If
            Case &H24F
                If Enter_ICSP_Mode_24F() = False Then
                    Return False
                End If
            Case &H24D
                If Enter_ICSP_Mode_24FK() = False Then
                    Return False
                End If
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Mirrors Enter_ICSP_Mode but groups families differently: &amp;H24F leaves through
    ''' Exit_ICSP_Mode_24H, while its entry uses Enter_ICSP_Mode_24F. Unknown families return False.
    ''' </summary>
    Public Function Exit_ICSP_Mode() As Boolean
        Select Case Device.Family
            Case &H30F
                If Exit_ICSP_Mode_dsPIC30F() = False Then
                    Return False
                End If
            Case &H33F, &H241, &H24F
                If Exit_ICSP_Mode_24H() = False Then
                    Return False
                End If
            Case &H24D
                If Exit_ICSP_Mode_24FK() = False Then
                    Return False
                End If
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' ProgType selects how pins are driven. JDM toggles single pins through Writer calls. HVP
    ''' streams prebuilt state bytes through SerialPort. LVP is rejected for this family.
    ''' </summary>
    Public Function Enter_ICSP_Mode_dsPIC30F() As Boolean
        Select Case Writer.ProgType
            Case JDM
                ' The port is opened only when not already open; JDM asks for 115200 while HVP and
                ' LVP ask for 1843200, so a port that is already open is used at whatever rate it
                ' has.
                If Writer.ポートオープン = False Then
                    If 接続(115200) = False Then
                        Return False
                    End If
                End If
                ' The status colour changes only after the port is known to be open, so it is left
                ' unchanged when the connection fails.
                Main.StatusProgrammer.BackColor = Color.Coral
                ' Clock is raised before Vpp and dropped after ms(350), and Data is forced low
                ' before ms(20) and the first Vpp drop; reordering these calls changes the pin
                ' levels the target sees when Vpp first rises.
                Writer.Clock_High()
                Writer.Vpp_High()
                ms(350)
                Writer.Clock_Low()
                Writer.Data_Low()
                ms(20)
                ' Vpp is dropped and raised before the four SIX calls and again after them, so the
                ' SIX sequence is framed by two Vpp low-high pulses.
                Writer.Vpp_Low()
                Writer.Vpp_High()
                SIX(0, 1)
                SIX(0, 2)
                SIX(0, 3)
                SIX(0, 4)
                Writer.Vpp_Low()
                Writer.Vpp_High()
            ' LVP is refused here with a message and False, before any port access.
            Case LVP
                Language.Info = "Entering ICSP Mode error; undefined programmer."
                Language.UpdateInfo()
                Return False
            Case HVP
                If Writer.ポートオープン = False Then
                    If 接続(1843200) = False Then
                        Return False
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.Coral
                ' FT_Reset runs before each buffer batch; each Write_Data_Bytes(n) sends buffer
                ' entries 0 to n-1, one pin-state byte per entry.
                Writer.FT_Reset()
                ' The first byte has every line off or low except HVP enable, giving a known
                ' starting state before Vdd is applied.
                SerialPort.FT_Out_Buffer(0) = Writer._HVP_En + Writer._Vdd_Off + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.Write_Data_Bytes(1)
                ms(20)
                ' Three bytes follow: Vdd on with MCLR high, the same byte again, then Vpp on, so
                ' the Vdd-only state is held for one extra byte before Vpp rises.
                SerialPort.FT_Out_Buffer(0) = Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(1) = Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(2) = Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.Write_Data_Bytes(3)
                Writer.FT_Reset()
                ms(25)
                ' Four SIX calls with first argument 0 and second 1 to 4, then SIX_NTime(4), run
                ' between Vpp on and the five-byte batch below.
                SIX(0, 1)
                SIX(0, 2)
                SIX(0, 3)
                SIX(0, 4)
                SIX_NTime(4)
                ' Four bytes with Vpp off and then one with Vpp on drop and restore Vpp, like the
                ' final Vpp low-high pair in the JDM branch.
                SerialPort.FT_Out_Buffer(0) = Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(1) = Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(2) = Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(3) = Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(4) = Writer._HVP_En + Writer._Vdd_On + Writer._Vpp_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.Write_Data_Bytes(5)
                Writer.FT_Reset()
            ' Any other programmer type gets the same message as LVP and returns False.
            Case Else
                Language.Info = "Entering ICSP Mode error; undefined programmer."
                Language.UpdateInfo()
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Unlike the dsPIC30F routine, this one accepts LVP as well as JDM and HVP; all three branches
    ''' shift a 32-bit key most significant bit first.
    ''' </summary>
    Public Function Enter_ICSP_Mode_24H() As Boolean
        Dim i As Integer
        Select Case Writer.ProgType
            Case JDM
                If Writer.ポートオープン = False Then
                    If 接続(115200) = False Then
                        Return False
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.Coral
                Writer.Clock_High()
                Writer.Vpp_High()
                ms(350)
                Writer.Clock_Low()
                Writer.Data_Low()
                ms(20)
                Writer.Vpp_Low()
                ' kod is clocked out from bit 31 down to bit 0 while Vpp is low; at i = 31 the
                ' test is against 2^31, the top bit of kod.
                Dim kod As Integer = &H4D434851
                For i = 31 To 0 Step -1
                    ' Both branches set Data before pulsing Clock high then low, so each bit is
                    ' stable for the rising edge; only the Data level differs.
                    If (kod And (2 ^ i)) = (2 ^ i) Then
                        Writer.Data_High()
                        Writer.Clock_High()
                        Writer.Clock_Low()
                    Else
                        Writer.Data_Low()
                        Writer.Clock_High()
                        Writer.Clock_Low()
                    End If
                Next
                ' Raising Vpp after the last bit ends the JDM entry; nothing else is sent here.
                Writer.Vpp_High()

            Case LVP
                If Writer.ポートオープン = False Then
                    If 接続(1843200) = False Then
                        Return False
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.Coral
                Dim Key As String
                ' Key is read with Mid from position 1, so the leftmost character is shifted
                ' first; only "1" drives Data high, and any other character sends a zero.
                Key = "01001101010000110100100001010001"
                Writer.FT_Reset()
                ' MCLR low, high, low in bytes 0 to 2 gives one MCLR pulse before the key bits.
                SerialPort.FT_Out_Buffer(0) = Writer._MCLR_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(1) = Writer._MCLR_Hi + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(2) = Writer._MCLR_Lo + Writer._Clock_Lo + Writer._Data_Lo
                ' Each key bit uses four bytes: data set with clock low, clock high twice, then
                ' clock and data low. For i = 1 this fills indices 7 to 10, and for i = 32 indices
                ' 131 to 134, so the trailer starts at 135.
                For i = 1 To 32
                    If Mid(Key, i, 1) = "1" Then
                        SerialPort.FT_Out_Buffer(i * 4 + 3) = Writer._MCLR_Lo + Writer._Clock_Lo + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 4 + 4) = Writer._MCLR_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 4 + 5) = Writer._MCLR_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 4 + 6) = Writer._MCLR_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    Else
                        SerialPort.FT_Out_Buffer(i * 4 + 3) = Writer._MCLR_Lo + Writer._Clock_Lo + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 4 + 4) = Writer._MCLR_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 4 + 5) = Writer._MCLR_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 4 + 6) = Writer._MCLR_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                Next
                ' MCLR is held low in byte 135 and raised in byte 136; Write_Data_Bytes(137) sends
                ' indices 0 to 136, including that final MCLR high.
                SerialPort.FT_Out_Buffer(135) = Writer._MCLR_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(136) = Writer._MCLR_Hi + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.Write_Data_Bytes(137)
                ms(30)
                ' Five clock pulses with Data low and MCLR high, each written as low, high, high,
                ' low, fill indices 0 to 19, which matches the count of 20 sent.
                For i = 0 To 4
                    SerialPort.FT_Out_Buffer(i * 4) = Writer._MCLR_Hi + Writer._Clock_Lo + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 4 + 1) = Writer._MCLR_Hi + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 4 + 2) = Writer._MCLR_Hi + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 4 + 3) = Writer._MCLR_Hi + Writer._Clock_Lo + Writer._Data_Lo
                Next
                SerialPort.Write_Data_Bytes(20)

            Case HVP
                If Writer.ポートオープン = False Then
                    If 接続(1843200) = False Then
                        Return False
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.Coral
                Dim Key As String
                Key = "01001101010000110100100001010001"
                Writer.FT_Reset()
                ' Here HVP is disabled and Vdd alone is switched on first; the key is then
                ' preceded by a Vpp-on, MCLR-high byte placed between two MCLR-low bytes, instead
                ' of the plain MCLR pulse used in the LVP branch.
                SerialPort.FT_Out_Buffer(0) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.Write_Data_Bytes(1)
                ms(10)
                SerialPort.FT_Out_Buffer(0) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(1) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_On + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.FT_Out_Buffer(2) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Lo + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                For i = 1 To 32
                    If Mid(Key, i, 1) = "1" Then
                        ' Unlike the LVP branch, MCLR stays high in every key byte while Vpp stays
                        ' off.
                        SerialPort.FT_Out_Buffer(i * 4 + 3) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 4 + 4) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 4 + 5) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Hi
                        SerialPort.FT_Out_Buffer(i * 4 + 6) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    Else
                        SerialPort.FT_Out_Buffer(i * 4 + 3) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 4 + 4) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 4 + 5) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                        SerialPort.FT_Out_Buffer(i * 4 + 6) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    End If
                Next
                ' Only one trailer byte is written, so Write_Data_Bytes(136) sends indices 0 to
                ' 135; there is no separate MCLR rise because MCLR is already high.
                SerialPort.FT_Out_Buffer(135) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                SerialPort.Write_Data_Bytes(136)
                ms(30)
                ' These are the same five clock pulses as in the LVP branch, with Vdd on and HVP
                ' disabled in each byte.
                For i = 0 To 4
                    SerialPort.FT_Out_Buffer(i * 4) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 4 + 1) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 4 + 2) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Hi + Writer._Data_Lo
                    SerialPort.FT_Out_Buffer(i * 4 + 3) = Writer._HVP_Dis + Writer._Vdd_On + Writer._Vpp_Off + Writer._MCLR_Hi + Writer._PGM_Lo + Writer._Clock_Lo + Writer._Data_Lo
                Next
                SerialPort.Write_Data_Bytes(20)
        End Select
        Return True
    End Function

End Module
End Namespace
