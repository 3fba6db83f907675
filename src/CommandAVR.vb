Namespace PICProg4U
    Module CommandAVR
        'Table 16. Control and Timing Parameters for Programming
        Public AVR_ChipErase As Byte = 128
        Public WriteFuseBits As Byte = 64
        Public WriteLockBits As Byte = 32
        Public WriteFlash As Byte = 16
        Public ReadSigCalibByte As Byte = 8
        Public ReadFuseLockBits As Byte = 4
        Public ReadFlash As Byte = 2
        Public SignatureByte(2) As Byte
        Sub AVR_LVSPI(ByVal Cmd As String)
            Dim CharBin As String = ""
            Dim Octet As String = ""
            ' An unmatched Cmd leaves CharBin empty, so every Mid returns "" and all 16 clocks
            ' carry data low.
            Select Case Cmd
                Case "ProgrammingEnable"
                    CharBin = "1010110001010011"

                Case CommandPIC.ChipErase
                    CharBin = "1010110010000000"
                Case "ReadProgramMemoryHigh"
                    CharBin = "0010100010000000"
                Case "ReadProgramMemoryLow"
                    CharBin = "0010000010000000"
            End Select
            ' Characters go out left to right: i = 15 sends the 1st character first, since Mid is
            ' 1-based.
            For i As Integer = 15 To 0 Step -1
                If Mid(CharBin, 16 - i, 1) = "1" Then
                    Writer.Data_High()
                Else
                    Writer.Data_Low()
                End If
                Writer.Clock_High()

                Writer.Clock_Low()
                ' Mid(CharBin, 17 - i, 1) is the next bit to send, so data drops early when it is 0.
                If i <> 0 AndAlso Mid(CharBin, 17 - i, 1) = "0" Then
                    Writer.Data_Low()
                End If
                If i = 0 Then
                    Writer.Clock_Low()
                    Writer.Data_Low()
                End If
            Next
        End Sub


    End Module
End Namespace
