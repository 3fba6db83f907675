Option Strict Off
Option Explicit On
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "プログレスバー"
    ''' <summary>
    ''' Kind picks the bar colour by operation: 1 program read, 2 data read and transfers, 3
    ''' program write, 4 data write, 5 verify, 6 blank check, 7 erase.
    ''' </summary>
    Public Sub ProgBarSet(ByVal Minimum As Integer, ByVal Maximum As Integer, ByVal Value As Integer, ByVal Kind As Integer)
        Dim Colors() As Color = {Color.Empty, Color.SkyBlue, Color.MediumTurquoise, Color.Salmon, Color.SandyBrown, Color.LightGreen, Color.Khaki, Color.Plum}
        SmoothProgressBar.ProgressBarColor = Colors(If(Kind >= 1 And Kind <= 7, Kind, 0))
        SmoothProgressBar.Minimum = Minimum
        SmoothProgressBar.Maximum = Maximum
        SmoothProgressBar.Value = Value
        SmoothProgressBar.Refresh()
    End Sub

    ''' <summary>Moves the bar; it is drawn when the caller lets the form process its events.</summary>
    Public Sub ProgBarStart(ByVal Value As Integer)
        SmoothProgressBar.Value = Value
    End Sub

    Public Sub ProgBarStop()
        SmoothProgressBar.Value = SmoothProgressBar.Minimum
        SmoothProgressBar.Refresh()
    End Sub
#End Region

#Region "表示更新"
    ''' <summary>The device ID and revision last read from the chip, in the status bar.</summary>
    Public Sub デバイスＩＤ表示更新()
        StatusDevID.Text = Dec2Hex(Device.DeviceIDTemp, If(Device.Core = 24, 8, 4)) & "h"
        StatusDevIDrev.Text = Device.DevIDrev
    End Sub

    ''' <summary>
    ''' Shows Device.UserID in txtUserID1 to 8. Cores 12 and 14 have four ID words (two bytes each,
    ''' one hex digit when UserIDmask is Fh); the others have eight ID bytes.
    ''' </summary>
    Public Sub ユーザーID表示更新()
        Dim Boxes() As TextBox = {txtUserID1, txtUserID2, txtUserID3, txtUserID4, txtUserID5, txtUserID6, txtUserID7, txtUserID8}
        For i As Integer = 0 To 7
            If Device.Core = 12 Or Device.Core = 14 Then
                If i < 4 Then
                    Boxes(i).Text = Dec2Hex(Device.UserIDmask And (Device.UserID(i * 2 + 1) * &H100 + Device.UserID(i * 2)), If(Device.UserIDmask = &HF, 1, 2))
                Else
                    Boxes(i).Text = ""
                End If
            Else
                Boxes(i).Text = Dec2Hex(Device.UserID(i), 2)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows TestMemData in DataGridTestMem: cores 12 and 14 keep two bytes a word from 2000h, 16
    ''' one byte from 200000h, 24 the executive words from 800000h.
    ''' </summary>
    Public Sub テストメモリ表示更新()
        Dim Words As Integer = If(ViewTestMemory And Device.TestMem > 0, Device.TestMem + 1, 32)
        Select Case Device.Core
            Case 12, 14
                DialogTestMem.メモリ表示(DataGridTestMem, &H2000, (Words + 3) \ 4, 4, 2, 2, 4)
            Case 16
                DialogTestMem.メモリ表示(DataGridTestMem, &H200000, (Words + 3) \ 4, 4, 1, 1, 6)
            Case 24
                DialogTestMem.メモリ表示(DataGridTestMem, &H800000, 184, 8, 3, 4, 6)
        End Select
    End Sub

    ''' <summary>Shows the programming executive held in TestMemData in DataGridExec.</summary>
    Public Sub エグゼクティブメモリ表示更新()
        DialogTestMem.メモリ表示(DataGridExec, &H800000, 184, 8, 3, 4, 6)
    End Sub

    ''' <summary>The verify option of the option tab (OptionShowVisual).</summary>
    Public ReadOnly Property ビジュアル表示する As Boolean
        Get
            Return CommandPIC.ShowVerifyVisual
        End Get
    End Property
#End Region

#Region "シリアルEEPROM"
    ''' <summary>Takes the block and slave address chosen on the EEPROM tab into Device.</summary>
    Public Sub GetSlaveAddress()
        Device.Block_Num = CByte(NumericUpDownBlock.Value)
        Device.Slave_Addr = CByte(NumericUpDownSlaveAddr.Value)
    End Sub
#End Region

#Region "コンフィグビットの配置"
    ''' <summary>
    ''' Lays out the configuration table row by row in PanelAD (word), PanelBN (bit name) and
    ''' PanelCB (choices). A row with a new group number starts a new line; every row adds its
    ''' bit-group name as a choice, selected when Column9 is "0". Column6 describes the choice and
    ''' becomes its tooltip. Rows with group number 0 are not shown.
    ''' </summary>
    Private Sub コンフィグ配置(ByVal Column9 As String, ByVal Column6 As String)
        If グループ番号 = 0 Then Exit Sub
        If コンフィグ配列 = 0 OrElse pn(コンフィグ配列 - 1) <> グループ名 & "," & グループ番号 Then
            ReDim Preserve AD(コンフィグ配列), BN(コンフィグ配列), CB(コンフィグ配列), pn(コンフィグ配列)
            pn(コンフィグ配列) = グループ名 & "," & グループ番号
            Dim Top As Integer = コンフィグ配列 * 22
            AD(コンフィグ配列) = New Label With {.Text = グループ名, .Location = New Point(4, Top + 3), .AutoSize = True}
            BN(コンフィグ配列) = New Label With {.Text = ビット名, .Location = New Point(4, Top + 3), .AutoSize = True}
            CB(コンフィグ配列) = New ComboBox With {.Location = New Point(2, Top), .Width = 280, .DropDownStyle = ComboBoxStyle.DropDownList}
            AddHandler CB(コンフィグ配列).SelectedIndexChanged, AddressOf コンフィグビット再計算
            PanelAD.Controls.Add(AD(コンフィグ配列))
            PanelBN.Controls.Add(BN(コンフィグ配列))
            PanelCB.Controls.Add(CB(コンフィグ配列))
            PanelAD.Height = Top + 22 : PanelBN.Height = Top + 22 : PanelCB.Height = Top + 22
            コンフィグ配列 += 1
            順序 = 0
        End If
        Dim Box As ComboBox = CB(コンフィグ配列 - 1)
        Box.Items.Add(ビットグループ名)
        If Column9 = "0" Then
            Box.SelectedIndex = 順序
            ToolTipCfg.SetToolTip(Box, Column6)
        End If
        順序 += 1
    End Sub

    ''' <summary>
    ''' A choice in a configuration combo clears its group's bits (column 8 of each of the group's
    ''' rows) in the word the rows name and sets those of the chosen row: Config1 or Config2 for
    ''' cores 12 and 14, CfgL or CfgH for core 16 (CONFIGnL, CONFIGnH), Config1 to Config3 for core 24
    ''' (CW1 to CW3). The configuration view and the checksum follow (the 16- and 24-bit views draw it).
    ''' </summary>
    Private Sub コンフィグビット再計算(ByVal sender As Object, ByVal e As EventArgs)
        Dim Group As String = pn(Array.IndexOf(CB, sender))
        Dim Word As String = "", Mask As Integer = 0, Bits As Integer = 0
        For i As Integer = 0 To コンフィグ行数 - 1
            If コンフィグワード(i, 0) & "," & Val(コンフィグワード(i, 1)) = Group Then
                Word = コンフィグワード(i, 0)
                Mask = Mask Or CInt(Val(コンフィグワード(i, 8)))
                If コンフィグワード(i, 3) = CStr(CType(sender, ComboBox).SelectedItem) Then Bits = CInt(Val(コンフィグワード(i, 8)))
            End If
        Next
        Select Case Device.Core
            Case 12, 14
                If Word = "CONFIG2" Then Device.Config2 = Device.Config2 And Not Mask Or Bits Else Device.Config1 = Device.Config1 And Not Mask Or Bits
                チェックサム表示()
            Case 16
                Dim n As Integer = CInt(Val(Word.Substring(6))) - 1
                If Word.EndsWith("L") Then Device.CfgL(n) = Device.CfgL(n) And Not Mask Or Bits Else Device.CfgH(n) = Device.CfgH(n) And Not Mask Or Bits
                コンフィグ表示１６ビット()
            Case 24
                Select Case Word
                    Case "CW1" : Device.Config1 = Device.Config1 And Not Mask Or Bits
                    Case "CW2" : Device.Config2 = Device.Config2 And Not Mask Or Bits
                    Case "CW3" : Device.Config3 = Device.Config3 And Not Mask Or Bits
                End Select
                コンフィグ表示２４ビット()
        End Select
    End Sub
#End Region

End Class
End Namespace
