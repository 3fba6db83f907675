' Turns the rows of a device's configuration definition table into starting configuration-word
' values, and into the text and enabled state of the txtCfg fields on the main form. After
' コンフィグ定義ファイル読み込み runs, the loop reads コンフィグワード row by row. For each matching word it adds column
' 8 to a running total, then derives a default, a mask and a current value from that total and
' column 5. At the end of each row it hands columns 9 and 6 to コンフィグ配置. The results are kept in
' fields of Main, not in locals: the scalar Config1 to Config3 with their def, Mask and tmp
' partners, and the CfgL/CfgH, DefL/DefH, MaskL/MaskH and TmpL/TmpH arrays. Core and Family must
' be set before the call, because they decide which rows match and how each mask is built.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace PICProg4U
Partial Public Class Main
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the loaded definition table row by row and builds, for each configuration word, a
    ''' running total, a default, a mask and a current value. Core picks the layout: 12 and 14 use
    ''' CONFIG1 and CONFIG2, 16 uses CONFIG1L to CONFIG7H by name, and 24 uses CW1 to CW3 for family
    ''' PIC24FJ and column 4 addresses otherwise. For Core 16, and for Core 24 outside family PIC24FJ, the
    ''' matching txtCfg field shows the current value through Dec2Hex.
    ''' </summary>
    Private Sub コンフィグ定義ファイル初期設定()
        '-----------------------------------------------------------------------------
        'デバイスに依存したコンフィグビットの定義ファイルを読み込み
        ' PIC16 / PIC18 / PIC24FJ / dsPIC30F / dsPIC33F
        '-----------------------------------------------------------------------------
        Dim 側II As Integer
        ' tmp1 holds column 9, which decides whether a row counts into a running total and is
        ' passed to コンフィグ配置 as its first argument; tmp2 holds column 6 and is passed as the
        ' second.
        Dim tmp1, tmp2 As String
        ' Every field starts disabled, and only a matching row with a nonzero group number enables
        ' one, so words the table never names stay disabled. For Core 12 and 14, and for family
        ' PIC24FJ, this method enables no field at all.
        txtCfg1L.Enabled = False
        txtCfg2L.Enabled = False
        txtCfg3L.Enabled = False
        txtCfg4L.Enabled = False
        txtCfg5L.Enabled = False
        txtCfg6L.Enabled = False
        txtCfg7L.Enabled = False
        txtCfg8L.Enabled = False
        txtCfg9L.Enabled = False
        txtCfg1H.Enabled = False
        txtCfg2H.Enabled = False
        txtCfg3H.Enabled = False
        txtCfg4H.Enabled = False
        txtCfg5H.Enabled = False
        txtCfg6H.Enabled = False
        txtCfg7H.Enabled = False
        txtCfg8H.Enabled = False
        txtCfg9H.Enabled = False
        ' One Try covers both the reader and the whole loop, so an exception on any row stops
        ' processing there. Rows before it have already updated their words and fields, and rows
        ' after it are never read.
        Try
            ' The reader starts the running totals tmpConfig1 to tmpConfig3, TmpL and TmpH from 0.
            ' With no rows the loop does nothing and all fields stay disabled.
            コンフィグ定義ファイル読み込み()
            ' Rows are handled in table order, and that order matters: totals grow row by row, but
            ' default, mask, current value and field state are overwritten by each matching row.
            ' So the last row of a word decides its mask and whether its field ends up enabled.
            For 側II = 0 To コンフィグ行数 - 1
                グループ名 = コンフィグワード(側II, 0)
                グループ番号 = VB.Val(コンフィグワード(側II, 1))
                ビット名 = コンフィグワード(側II, 2)
                ビットグループ名 = コンフィグワード(側II, 3)
                tmp2 = コンフィグワード(側II, 6)
                ' Only the exact text "0" in column 9 counts the row's column 8 into a total. Any
                ' other text, including an empty cell, adds nothing but still rebuilds default,
                ' mask and current value from the row's column 5.
                tmp1 = "" : tmp1 = コンフィグワード(側II, 9)
                'Config1
                If Core = 12 Or Core = 14 Then
                    ' Core 12 and 14 match only the names CONFIG1 and CONFIG2 and fill only the
                    ' scalar Config1 and Config2; no txtCfg field is touched in this branch.
                    If コンフィグワード(側II, 0) = "CONFIG1" Then
                        If tmp1 = "0" Then tmpConfig1 = tmpConfig1 + VB.Val(コンフィグワード(側II, 8))
                        ' CONFIG1's default is the running total alone, while CONFIG2, CW2, CW3
                        ' and every array word add the current row's column 5 to their total.
                        defConfig1 = tmpConfig1
                        ' This mask is not cut to 8 bits, so every bit above column 5's value
                        ' stays set and Config1 keeps any high bits of defConfig1. The mask comes
                        ' from the current row only, not from all CONFIG1 rows together.
                        MaskConfig1 = Not (VB.Val(コンフィグワード(側II, 5)))
                        Config1 = defConfig1 And MaskConfig1
                    End If
                    ' CONFIG2 rows add only to tmpConfig2, so the CONFIG1 and CONFIG2 totals never
                    ' mix.
                    If コンフィグワード(側II, 0) = "CONFIG2" Then
                        If tmp1 = "0" Then tmpConfig2 = tmpConfig2 + VB.Val(コンフィグワード(側II, 8))
                        ' Example: column 5 of 8 and a total of 4 give defConfig2 12, MaskConfig2
                        ' Not 8, and Config2 = 12 And Not 8 = 4; the column 5 bits are added into
                        ' the default and then cleared from the current value.
                        defConfig2 = (VB.Val(コンフィグワード(側II, 5))) + tmpConfig2
                        MaskConfig2 = Not (VB.Val(コンフィグワード(側II, 5)))
                        Config2 = defConfig2 And MaskConfig2
                    End If
                End If
                ' Core 16 matches rows by name. CONFIGnL and CONFIGnH use index n−1 of the L and H
                ' arrays and the fields txtCfgnL and txtCfgnH, for n from 1 to 7, so txtCfg8 and
                ' txtCfg9 always stay disabled for this core.
                If Core = 16 Then
                    If コンフィグワード(側II, 0) = "CONFIG1L" Then
                        ' TmpL(0) sums column 8 over all counted CONFIG1L rows, while DefL(0) and
                        ' MaskL(0) are rebuilt on each row from that sum and the current row's
                        ' column 5.
                        If tmp1 = "0" Then TmpL(0) = TmpL(0) + VB.Val(コンフィグワード(側II, 8))
                        DefL(0) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(0)
                        ' And 255 limits the mask to one byte. Example: column 5 of 8 and TmpL(0)
                        ' of 4 give DefL(0) 12, MaskL(0) 247 and CfgL(0) 4.
                        MaskL(0) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgL(0) = DefL(0) And MaskL(0)
                        ' A later row of the same word with group number 0 disables the field
                        ' again, even if an earlier row enabled it. Text is written only on the
                        ' enabling path, so a disabled field keeps whatever text it held before.
                        If グループ番号 = 0 Then
                            txtCfg1L.Enabled = False
                        Else
                            ' Every field here gets Dec2Hex of its one-byte Cfg value, with 2 as
                            ' the second argument.
                            txtCfg1L.Text = Dec2Hex(CfgL(0), 2)
                            txtCfg1L.Enabled = True
                        End If
                    End If
                    ' The H arrays keep totals separate from the L arrays at the same index, so
                    ' CONFIG1H rows never affect CfgL(0).
                    If コンフィグワード(側II, 0) = "CONFIG1H" Then
                        If tmp1 = "0" Then TmpH(0) = TmpH(0) + VB.Val(コンフィグワード(側II, 8))
                        DefH(0) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(0)
                        MaskH(0) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgH(0) = DefH(0) And MaskH(0)
                        If グループ番号 = 0 Then
                            txtCfg1H.Enabled = False
                        Else
                            txtCfg1H.Text = Dec2Hex(CfgH(0), 2)
                            txtCfg1H.Enabled = True
                        End If
                    End If
                    ' Same steps as CONFIG1L, on index 1 and txtCfg2L.
                    If コンフィグワード(側II, 0) = "CONFIG2L" Then
                        If tmp1 = "0" Then TmpL(1) = TmpL(1) + VB.Val(コンフィグワード(側II, 8))
                        DefL(1) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(1)
                        MaskL(1) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgL(1) = DefL(1) And MaskL(1)
                        If グループ番号 = 0 Then
                            txtCfg2L.Enabled = False
                        Else
                            txtCfg2L.Text = Dec2Hex(CfgL(1), 2)
                            txtCfg2L.Enabled = True
                        End If
                    End If
                    If コンフィグワード(側II, 0) = "CONFIG2H" Then
                        If tmp1 = "0" Then TmpH(1) = TmpH(1) + VB.Val(コンフィグワード(側II, 8))
                        DefH(1) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(1)
                        MaskH(1) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgH(1) = DefH(1) And MaskH(1)
                        If グループ番号 = 0 Then
                            txtCfg2H.Enabled = False
                        Else
                            txtCfg2H.Text = Dec2Hex(CfgH(1), 2)
                            txtCfg2H.Enabled = True
                        End If
                    End If
                    ' Same steps on index 2, plus the PIC18FJ address check below.
                    If コンフィグワード(側II, 0) = "CONFIG3L" Then
                        If tmp1 = "0" Then TmpL(2) = TmpL(2) + VB.Val(コンフィグワード(側II, 8))
                        DefL(2) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(2)
                        MaskL(2) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgL(2) = DefL(2) And MaskL(2)
                        If グループ番号 = 0 Then
                            txtCfg3L.Enabled = False
                        Else
                            txtCfg3L.Text = Dec2Hex(CfgL(2), 2)
                            txtCfg3L.Enabled = True
                        End If
                        ' For family PIC18FJ this check runs after the group-number check, so a zero
                        ' AddrL(2) keeps the field disabled whatever the row says. CONFIG4L does
                        ' the same with AddrL(3) and CONFIG4H with AddrH(3).
                        If Family = PIC18FJ Then
                            If AddrL(2) = 0 Then txtCfg3L.Enabled = False
                        End If
                    End If
                    If コンフィグワード(側II, 0) = "CONFIG3H" Then
                        If tmp1 = "0" Then TmpH(2) = TmpH(2) + VB.Val(コンフィグワード(側II, 8))
                        DefH(2) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(2)
                        MaskH(2) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgH(2) = DefH(2) And MaskH(2)
                        If グループ番号 = 0 Then
                            txtCfg3H.Enabled = False
                        Else
                            txtCfg3H.Text = Dec2Hex(CfgH(2), 2)
                            txtCfg3H.Enabled = True
                        End If
                    End If
                    ' Index 3 and txtCfg4L; the PIC18FJ check at the end of this block uses
                    ' AddrL(3).
                    If コンフィグワード(側II, 0) = "CONFIG4L" Then
                        If tmp1 = "0" Then TmpL(3) = TmpL(3) + VB.Val(コンフィグワード(側II, 8))
                        DefL(3) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(3)
                        MaskL(3) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgL(3) = DefL(3) And MaskL(3)
                        If グループ番号 = 0 Then
                            txtCfg4L.Enabled = False
                        Else
                            txtCfg4L.Text = Dec2Hex(CfgL(3), 2)
                            txtCfg4L.Enabled = True
                        End If
                        If Family = PIC18FJ Then
                            If AddrL(3) = 0 Then txtCfg4L.Enabled = False
                        End If
                    End If
                    ' Index 3 on the H side; its PIC18FJ check uses AddrH(3), not AddrL(3).
                    If コンフィグワード(側II, 0) = "CONFIG4H" Then
                        If tmp1 = "0" Then TmpH(3) = TmpH(3) + VB.Val(コンフィグワード(側II, 8))
                        DefH(3) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(3)
                        MaskH(3) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgH(3) = DefH(3) And MaskH(3)
                        If グループ番号 = 0 Then
                            txtCfg4H.Enabled = False
                        Else
                            txtCfg4H.Text = Dec2Hex(CfgH(3), 2)
                            txtCfg4H.Enabled = True
                        End If
                        If Family = PIC18FJ Then
                            If AddrH(3) = 0 Then txtCfg4H.Enabled = False
                        End If
                    End If
                    ' Indexes 4 to 6 below follow the same pattern with no extra checks.
                    If コンフィグワード(側II, 0) = "CONFIG5L" Then
                        If tmp1 = "0" Then TmpL(4) = TmpL(4) + VB.Val(コンフィグワード(側II, 8))
                        DefL(4) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(4)
                        MaskL(4) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgL(4) = DefL(4) And MaskL(4)
                        If グループ番号 = 0 Then
                            txtCfg5L.Enabled = False
                        Else
                            txtCfg5L.Text = Dec2Hex(CfgL(4), 2)
                            txtCfg5L.Enabled = True
                        End If
                    End If
                    If コンフィグワード(側II, 0) = "CONFIG5H" Then
                        If tmp1 = "0" Then TmpH(4) = TmpH(4) + VB.Val(コンフィグワード(側II, 8))
                        DefH(4) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(4)
                        MaskH(4) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgH(4) = DefH(4) And MaskH(4)
                        If グループ番号 = 0 Then
                            txtCfg5H.Enabled = False
                        Else
                            txtCfg5H.Text = Dec2Hex(CfgH(4), 2)
                            txtCfg5H.Enabled = True
                        End If
                    End If
                    If コンフィグワード(側II, 0) = "CONFIG6L" Then
                        If tmp1 = "0" Then TmpL(5) = TmpL(5) + VB.Val(コンフィグワード(側II, 8))
                        DefL(5) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(5)
                        MaskL(5) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgL(5) = DefL(5) And MaskL(5)
                        If グループ番号 = 0 Then
                            txtCfg6L.Enabled = False
                        Else
                            txtCfg6L.Text = Dec2Hex(CfgL(5), 2)
                            txtCfg6L.Enabled = True
                        End If
                    End If
                    If コンフィグワード(側II, 0) = "CONFIG6H" Then
                        If tmp1 = "0" Then TmpH(5) = TmpH(5) + VB.Val(コンフィグワード(側II, 8))
                        DefH(5) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(5)
                        MaskH(5) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgH(5) = DefH(5) And MaskH(5)
                        If グループ番号 = 0 Then
                            txtCfg6H.Enabled = False
                        Else
                            txtCfg6H.Text = Dec2Hex(CfgH(5), 2)
                            txtCfg6H.Enabled = True
                        End If
                    End If
                    If コンフィグワード(側II, 0) = "CONFIG7L" Then
                        If tmp1 = "0" Then TmpL(6) = TmpL(6) + VB.Val(コンフィグワード(側II, 8))
                        DefL(6) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(6)
                        MaskL(6) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgL(6) = DefL(6) And MaskL(6)
                        If グループ番号 = 0 Then
                            txtCfg7L.Enabled = False
                        Else
                            txtCfg7L.Text = Dec2Hex(CfgL(6), 2)
                            txtCfg7L.Enabled = True
                        End If
                    End If
                    ' CONFIG7H is the last name Core 16 matches; index 7 and above of the arrays
                    ' are left as the reader set them.
                    If コンフィグワード(側II, 0) = "CONFIG7H" Then
                        If tmp1 = "0" Then TmpH(6) = TmpH(6) + VB.Val(コンフィグワード(側II, 8))
                        DefH(6) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(6)
                        MaskH(6) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                        CfgH(6) = DefH(6) And MaskH(6)
                        If グループ番号 = 0 Then
                            txtCfg7H.Enabled = False
                        Else
                            txtCfg7H.Text = Dec2Hex(CfgH(6), 2)
                            txtCfg7H.Enabled = True
                        End If
                    End If
                End If
                ' Core 24 has two layouts chosen by Family. A Core value other than 12, 14, 16 or
                ' 24 matches no branch, so its rows only reach the コンフィグ配置 call.
                If Core = 24 Then
                    ' Family PIC24FJ matches rows by the names CW1 to CW3 and only fills Config1 to
                    ' Config3, without touching any field.
                    If Family = PIC24FJ Then
                        'CSVの特定の場所に記述してあるコンフィグの値を取得
                        If コンフィグワード(側II, 0) = "CW1" Then
                            ' As with CONFIG1, the CW1 default is the total alone, while CW2 and
                            ' CW3 add column 5.
                            If tmp1 = "0" Then tmpConfig1 = tmpConfig1 + VB.Val(コンフィグワード(側II, 8))
                            defConfig1 = tmpConfig1
                            ' And 65535 limits these masks to 16 bits, against 8 bits for the byte
                            ' arrays. For example, column 5 of &H300 gives a mask of &HFCFF.
                            MaskConfig1 = Not (VB.Val(コンフィグワード(側II, 5))) And 65535
                            Config1 = defConfig1 And MaskConfig1
                        End If
                        ' CW2 and CW3 keep their own totals in tmpConfig2 and tmpConfig3.
                        If コンフィグワード(側II, 0) = "CW2" Then
                            If tmp1 = "0" Then tmpConfig2 = tmpConfig2 + VB.Val(コンフィグワード(側II, 8))
                            defConfig2 = (VB.Val(コンフィグワード(側II, 5))) + tmpConfig2
                            MaskConfig2 = Not (VB.Val(コンフィグワード(側II, 5))) And 65535
                            Config2 = defConfig2 And MaskConfig2
                        End If
                        If コンフィグワード(側II, 0) = "CW3" Then
                            If tmp1 = "0" Then tmpConfig3 = tmpConfig3 + VB.Val(コンフィグワード(側II, 8))
                            defConfig3 = (VB.Val(コンフィグワード(側II, 5))) + tmpConfig3
                            MaskConfig3 = Not (VB.Val(コンフィグワード(側II, 5))) And 65535
                            Config3 = defConfig3 And MaskConfig3
                        End If
                    Else
                        'CSVの特定の場所に記述してあるコンフィグの値を取得
                        'マスクの値は16bit機と異なる
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80000 Then
                            If tmp1 = "0" Then TmpL(0) = TmpL(0) + VB.Val(コンフィグワード(側II, 8))
                            DefL(0) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(0)
                            ' dsPIC30F builds the mask with Not And 255, and other families use
                            ' 255 minus column 5. Both give the same byte when column 5 is between
                            ' 0 and 255; for example, 48 gives 207 either way.
                            If (Family = dsPIC30F) Then
                                MaskL(0) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskL(0) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgL(0) = DefL(0) And MaskL(0)
                            If グループ番号 = 0 Then
                                txtCfg1L.Enabled = False
                            Else
                                txtCfg1L.Text = Dec2Hex(CfgL(0), 2)
                                txtCfg1L.Enabled = True
                            End If
                        End If
                        ' An odd offset, so this row writes the H arrays at the same index 0 as
                        ' the row above.
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80001 Then
                            If tmp1 = "0" Then TmpH(0) = TmpH(0) + VB.Val(コンフィグワード(側II, 8))
                            DefH(0) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(0)
                            If (Family = dsPIC30F) Then
                                MaskH(0) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskH(0) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgH(0) = DefH(0) And MaskH(0)
                            If グループ番号 = 0 Then
                                txtCfg1H.Enabled = False
                            Else
                                txtCfg1H.Text = Dec2Hex(CfgH(0), 2)
                                txtCfg1H.Enabled = True
                            End If
                        End If
                        ' Offset 2, so index 1 and txtCfg2L; only this address also checks for the
                        ' memory-map change below.
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80002 Then
                            If tmp1 = "0" Then TmpL(1) = TmpL(1) + VB.Val(コンフィグワード(側II, 8))
                            DefL(1) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(1)
                            If (Family = dsPIC30F) Then
                                MaskL(1) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskL(1) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgL(1) = DefL(1) And MaskL(1)
                            If グループ番号 = 0 Then
                                txtCfg2L.Enabled = False
                            Else
                                txtCfg2L.Text = Dec2Hex(CfgL(1), 2)
                                txtCfg2L.Enabled = True
                            End If
                            ' When column 0 is FSS and column 2 is Reserved on the &HF80002 row,
                            ' column 1 of TableMemoryMap is collapsed to width 0. This method
                            ' never restores that width.
                            If コンフィグワード(側II, 0) = "FSS" And コンフィグワード(側II, 2) = "Reserved" Then
                                TableMemoryMap.ColumnStyles.Item(1).Width = 0
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80003 Then
                            If tmp1 = "0" Then TmpH(1) = TmpH(1) + VB.Val(コンフィグワード(側II, 8))
                            DefH(1) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(1)
                            If (Family = dsPIC30F) Then
                                MaskH(1) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskH(1) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgH(1) = DefH(1) And MaskH(1)
                            If グループ番号 = 0 Then
                                txtCfg2H.Enabled = False
                            Else
                                txtCfg2H.Text = Dec2Hex(CfgH(1), 2)
                                txtCfg2H.Enabled = True
                            End If
                        End If
                        ' Offsets 4 to 13 below continue the pairing: an even offset goes to the L
                        ' side and an odd one to the H side, at index offset divided by 2.
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80004 Then
                            If tmp1 = "0" Then TmpL(2) = TmpL(2) + VB.Val(コンフィグワード(側II, 8))
                            DefL(2) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(2)
                            If (Family = dsPIC30F) Then
                                MaskL(2) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskL(2) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgL(2) = DefL(2) And MaskL(2)
                            If グループ番号 = 0 Then
                                txtCfg3L.Enabled = False
                            Else
                                txtCfg3L.Text = Dec2Hex(CfgL(2), 2)
                                txtCfg3L.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80005 Then
                            If tmp1 = "0" Then TmpH(2) = TmpH(2) + VB.Val(コンフィグワード(側II, 8))
                            DefH(2) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(2)
                            If (Family = dsPIC30F) Then
                                MaskH(2) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskH(2) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgH(2) = DefH(2) And MaskH(2)
                            If グループ番号 = 0 Then
                                txtCfg3H.Enabled = False
                            Else
                                txtCfg3H.Text = Dec2Hex(CfgH(2), 2)
                                txtCfg3H.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80006 Then
                            If tmp1 = "0" Then TmpL(3) = TmpL(3) + VB.Val(コンフィグワード(側II, 8))
                            DefL(3) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(3)
                            If (Family = dsPIC30F) Then
                                MaskL(3) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskL(3) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgL(3) = DefL(3) And MaskL(3)
                            If グループ番号 = 0 Then
                                txtCfg4L.Enabled = False
                            Else
                                txtCfg4L.Text = Dec2Hex(CfgL(3), 2)
                                txtCfg4L.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80007 Then
                            If tmp1 = "0" Then TmpH(3) = TmpH(3) + VB.Val(コンフィグワード(側II, 8))
                            DefH(3) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(3)
                            If (Family = dsPIC30F) Then
                                MaskH(3) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskH(3) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgH(3) = DefH(3) And MaskH(3)
                            If グループ番号 = 0 Then
                                txtCfg4H.Enabled = False
                            Else
                                txtCfg4H.Text = Dec2Hex(CfgH(3), 2)
                                txtCfg4H.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80008 Then
                            If tmp1 = "0" Then TmpL(4) = TmpL(4) + VB.Val(コンフィグワード(側II, 8))
                            DefL(4) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(4)
                            If (Family = dsPIC30F) Then
                                MaskL(4) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskL(4) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgL(4) = DefL(4) And MaskL(4)
                            If グループ番号 = 0 Then
                                txtCfg5L.Enabled = False
                            Else
                                txtCfg5L.Text = Dec2Hex(CfgL(4), 2)
                                txtCfg5L.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80009 Then
                            If tmp1 = "0" Then TmpH(4) = TmpH(4) + VB.Val(コンフィグワード(側II, 8))
                            DefH(4) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(4)
                            If (Family = dsPIC30F) Then
                                MaskH(4) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskH(4) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgH(4) = DefH(4) And MaskH(4)
                            If グループ番号 = 0 Then
                                txtCfg5H.Enabled = False
                            Else
                                txtCfg5H.Text = Dec2Hex(CfgH(4), 2)
                                txtCfg5H.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF8000A Then
                            If tmp1 = "0" Then TmpL(5) = TmpL(5) + VB.Val(コンフィグワード(側II, 8))
                            DefL(5) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(5)
                            If (Family = dsPIC30F) Then
                                MaskL(5) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskL(5) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgL(5) = DefL(5) And MaskL(5)
                            If グループ番号 = 0 Then
                                txtCfg6L.Enabled = False
                            Else
                                txtCfg6L.Text = Dec2Hex(CfgL(5), 2)
                                txtCfg6L.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF8000B Then
                            If tmp1 = "0" Then TmpH(5) = TmpH(5) + VB.Val(コンフィグワード(側II, 8))
                            DefH(5) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(5)
                            If (Family = dsPIC30F) Then
                                MaskH(5) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskH(5) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgH(5) = DefH(5) And MaskH(5)
                            If グループ番号 = 0 Then
                                txtCfg6H.Enabled = False
                            Else
                                txtCfg6H.Text = Dec2Hex(CfgH(5), 2)
                                txtCfg6H.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF8000C Then
                            If tmp1 = "0" Then TmpL(6) = TmpL(6) + VB.Val(コンフィグワード(側II, 8))
                            DefL(6) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(6)
                            If (Family = dsPIC30F) Then
                                MaskL(6) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskL(6) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgL(6) = DefL(6) And MaskL(6)
                            If グループ番号 = 0 Then
                                txtCfg7L.Enabled = False
                            Else
                                txtCfg7L.Text = Dec2Hex(CfgL(6), 2)
                                txtCfg7L.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF8000D Then
                            If tmp1 = "0" Then TmpH(6) = TmpH(6) + VB.Val(コンフィグワード(側II, 8))
                            DefH(6) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(6)
                            If (Family = dsPIC30F) Then
                                MaskH(6) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskH(6) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgH(6) = DefH(6) And MaskH(6)
                            If グループ番号 = 0 Then
                                txtCfg7H.Enabled = False
                            Else
                                txtCfg7H.Text = Dec2Hex(CfgH(6), 2)
                                txtCfg7H.Enabled = True
                            End If
                        End If
                        ' Offset 14 goes to index 7 and txtCfg8L, which only this Core 24 layout
                        ' ever enables.
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF8000E Then
                            If tmp1 = "0" Then TmpL(7) = TmpL(7) + VB.Val(コンフィグワード(側II, 8))
                            DefL(7) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(7)
                            If (Family = dsPIC30F) Then
                                MaskL(7) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskL(7) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgL(7) = DefL(7) And MaskL(7)
                            If グループ番号 = 0 Then
                                txtCfg8L.Enabled = False
                            Else
                                txtCfg8L.Text = Dec2Hex(CfgL(7), 2)
                                txtCfg8L.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF8000F Then
                            If tmp1 = "0" Then TmpH(7) = TmpH(7) + VB.Val(コンフィグワード(側II, 8))
                            DefH(7) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(7)
                            If (Family = dsPIC30F) Then
                                MaskH(7) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskH(7) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgH(7) = DefH(7) And MaskH(7)
                            If グループ番号 = 0 Then
                                txtCfg8H.Enabled = False
                            Else
                                txtCfg8H.Text = Dec2Hex(CfgH(7), 2)
                                txtCfg8H.Enabled = True
                            End If
                        End If
                        ' Offsets 16 and 17 use index 8 and the txtCfg9 fields, so every array
                        ' here must hold at least nine entries. A shorter array would throw and
                        ' end the pass through the Catch below.
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80010 Then
                            If tmp1 = "0" Then TmpL(8) = TmpL(8) + VB.Val(コンフィグワード(側II, 8))
                            DefL(8) = (VB.Val(コンフィグワード(側II, 5))) + TmpL(8)
                            If (Family = dsPIC30F) Then
                                MaskL(8) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskL(8) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgL(8) = DefL(8) And MaskL(8)
                            If グループ番号 = 0 Then
                                txtCfg9L.Enabled = False
                            Else
                                txtCfg9L.Text = Dec2Hex(CfgL(8), 2)
                                txtCfg9L.Enabled = True
                            End If
                        End If
                        If VB.Val(コンフィグワード(側II, 4) & "&") = &HF80011 Then
                            If tmp1 = "0" Then TmpH(8) = TmpH(8) + VB.Val(コンフィグワード(側II, 8))
                            DefH(8) = (VB.Val(コンフィグワード(側II, 5))) + TmpH(8)
                            If (Family = dsPIC30F) Then
                                MaskH(8) = Not (VB.Val(コンフィグワード(側II, 5))) And 255
                            Else
                                MaskH(8) = 255 - (VB.Val(コンフィグワード(側II, 5)))
                            End If
                            CfgH(8) = DefH(8) And MaskH(8)
                            If グループ番号 = 0 Then
                                txtCfg9H.Enabled = False
                            Else
                                txtCfg9H.Text = Dec2Hex(CfgH(8), 2)
                                txtCfg9H.Enabled = True
                            End If
                        End If

                    End If
                End If
                コンフィグ配置(tmp1, tmp2)
            Next 側II
        Catch ex As Exception
            ' The first message is built from Device.DevName and says that the configuration-bit
            ' description in that device's .csv file is wrong. Info is then set again to
            ' ex.Message, so UpdateInfo is called once for each text in turn.
            Language.Info = Device.DevName & ".csvのコンフィグビットの記述に誤りがあります！"
            Language.UpdateInfo()
            Language.UpdateMsg("N")
            Language.Info = ex.Message
            Language.UpdateInfo()
        End Try
        ' DoEvents runs after the Try whether or not it failed, letting the form process pending
        ' messages so the changed field texts and enabled states can be drawn before the caller
        ' goes on.
        Application.DoEvents()
    End Sub
End Class
End Namespace
