' Computes the checksum string ChkSum from the loaded image in FileOpenSave.Code, the
' configuration values on Device and the four user ID text boxes on Main. チェックサム計算 handles 12-bit
' and 14-bit cores. It picks by device name and code-protect bits how many program words to add,
' whether to add the user ID and when to fold the total with Sum2. チェックサム計算１６ and チェックサム計算２４ add
' Code elements and masked configuration parts without any Sum2 fold. Most additions go through
' Sum, which keeps the running total within 16 bits by dropping one carry, and callers read the
' shared ChkSum after one of the three calculators returns.
Option Strict Off
Option Explicit On
Namespace PICProg4U
Module Checksum

    ''' <summary>
    ''' Filled by SumUserID from at most four hex digits, so it lies in 0 to &amp;HFFFF; チェックサム計算
    ''' resets it to zero on entry.
    ''' </summary>
    Public SumID As Integer ' UserID 算出用
    ''' <summary>
    ''' Each path that finishes a checksum writes this through Dec2Hex with four digits; チェックサム計算
    ''' clears it first, so a path that assigns nothing leaves it empty.
    ''' </summary>
    Public ChkSum As String 'チェックサム文字列

    Public Sub SumUserID()

        ' The last character of boxes 1 to 4 become the hex digits from high to low. For example,
        ' boxes ending in "1", "2", "A" and "F" give "&H012AF", which CInt parses as 4783. An
        ' empty box adds no digit and shortens the number, the "&H0" prefix makes four empty boxes
        ' give 0, and a character that is not a hex digit makes CInt throw.
        SumID = CInt("&H0" & Right(Main.txtUserID1.Text, 1) & Right(Main.txtUserID2.Text, 1) & Right(Main.txtUserID3.Text, 1) & Right(Main.txtUserID4.Text, 1))

    End Sub

    'チェックサム算出
    Public Sub チェックサム計算()

        ' Data is the running 16-bit total, DataL one program word built from two Code elements,
        ' and E the last word address, inclusive, that the program loops add.
        Dim Addr, DataL, Data, S, E As Integer
        Dim CPGSS As Boolean

        DataL = 0
        Data = 0 'データ
        S = 0 'スタート
        E = 0 'エンド
        CPGSS = False '投げコード保護フラグ
        ' Resetting here means that no value from an earlier call survives into a path that
        ' returns without writing ChkSum.
        SumID = 0
        ChkSum = ""

        ' Core 12 and core 14 each have their own rules; any other core value only reports that
        ' the calculation is not implemented.
        If Device.Core = 12 Then
            'PIC12の場合

            'Config算出
            If Device.DevName Like "PIC12C5*" Or (Device.DevName Like "PIC12CE5*") Then
                'PIC12C5に限りCONFIGは下位5bitのままSUM
                Data = Sum(Data + (Device.Config1 And &H1FS))
            Else
                ' Bits set in MaskConfig1 are dropped before adding; for example, MaskConfig1 =
                ' &HF0 with Config1 = &HFF adds &H0F.
                Data = Sum(Data + ((Not Device.MaskConfig1) And Device.Config1))
            End If

            ' The loops add words 0 through E inclusive, so E = CodeMem - 1 adds CodeMem words and
            ' E = CodeMem adds CodeMem + 1; the code-protect checks below can still lower E to
            ' &H3F.
            If Device.CalMem = Device.CodeMem Then
                'キャリブレーションセルがOSCALしか含まない場合は、プログラムロケーションを除外する
                E = Device.CodeMem - 1
            Else
                E = Device.CodeMem
            End If

            'PIC10Fの投げコードも
            '2014.8.4追加
            If Device.DevName Like "PIC10F*" Then
                ' Any cleared bit inside the CP mask counts as protected. E then drops to &H3F, so
                ' only the first 64 words are summed, and CPGSS makes the user ID be added after
                ' the words. The same rule repeats for each name group below, and a device in none
                ' of them keeps E from the CalMem check.
                If (Device.Config1 And Device.CP) <> Device.CP Then
                    E = &H3F 'エンドは0x3f
                    CPGSS = True
                End If
            End If

            'PIC12C5**及びPIC12CE5**の投げコード確認処理を追加
            '2011.6.6追加
            If Device.DevName Like "PIC12C5*" Or Device.DevName Like "PIC12CE5*" Then
                If (Device.Config1 And Device.CP) <> Device.CP Then
                    E = &H3F 'エンドは0x3f
                    CPGSS = True
                End If
            End If

            'コードプロテクトをONにしたときの挙動
            'エンドは63まで(0x3f)
            '2013.5.11修正
            '2010.10追加
            If Device.DevName = ("PIC12F508") Or _
                Device.DevName = ("PIC12F509") Or Device.DevName = ("PIC12F510") Then
                If (Device.Config1 And Device.CP) <> Device.CP Then
                    E = &H3F
                    CPGSS = True
                End If
            End If

            'プロテクト時の挙動
            '2013.5.11追加
            If Device.DevName = ("PIC16F54") Or Device.DevName = ("PIC16F57") Or _
              Device.DevName = ("PIC16F59") Then
                If (Device.Config1 And Device.CP) <> Device.CP Then
                    E = &H3F
                    CPGSS = True
                End If
            End If

            '2013.5.11変更
            If Device.DevName = ("PIC16F505") Or Device.DevName = ("PIC16F506") Then
                If (Device.Config1 And Device.CP) <> Device.CP Then
                    E = &H3F
                    CPGSS = True
                End If
            End If

            ' Each word sits in Code low byte first, so element Addr + 1 is shifted by 256. With E
            ' = &H3F, Addr runs 0, 2, ... 126 and adds 64 words. Sum keeps the total below &H10000
            ' as long as each word is at most &HFFFF.
            For Addr = 0 To (E * 2) Step 2
                DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                Data = Sum(Data + DataL)
            Next

            'PIC16F54 chksum boundary error 

            '2013.5.11追加
            If Device.DevName = ("PIC16F54") Or Device.DevName = ("PIC16F57") Or _
              Device.DevName = ("PIC16F59") Then
                ' This fixed amount is added for these three names after the program words,
                ' whatever the CP setting, and Sum wraps it like any word.
                Data = Sum(Data + 4080)
            End If


            ' The ID is added only when a CP check above set CPGSS, so an unprotected 12-bit
            ' device's checksum covers configuration and program words only.
            If CPGSS Then

                'Add ID
                Call SumUserID()
                ' Mod binds tighter than +, so only SumID is reduced: 4783 stays 4783, while the
                ' largest ID, &HFFFF = 65535, adds 0.
                Data = Sum(Data + SumID Mod 65535)
                'User ID加算

            End If

            ' Sum2 writes a total of 0 or &HFFFF as FFFF and leaves any other 16-bit value
            ' unchanged.
            Data = Sum2(Data)
            ChkSum = Dec2Hex(Data, 4) 'Sum→16進法文字列


        ElseIf Device.Core = 14 Then
            'PIC16

            'キャリブレーションセルがOSCALしか含まない場合は、プログラムロケーションを除外する
            'PIC16F6x7を考慮　
            If Device.CalMem = Device.CodeMem And Device.CalMem < 8192 Then
                'キャリブレーションセルのアドレスが全てのコードメモリー上にとれるかチェック　とれるならとる
                '8192=(2 word)x(4096 words)
                E = Device.CodeMem - 1
            Else
                'キャリブレーションはconfig up の中にあり
                'cal mem に追加して，data eprom を含めない場合
                E = Device.CodeMem
            End If

            ' For these two names the configuration word is added directly under the mask &H3DFF.
            ' Data is still 0 here, so it is at most &H3DFF and needs no wrap. Both names stay
            ' inside this block and never reach the general PIC16 code below.
            If (Device.DevName = "PIC16F627") Or (Device.DevName = "PIC16F628") Then
                'PIC16F627の場合
                'CONFIGは13bitのみSUM
                '
                Data = Data + (Device.Config1 And &H3DFFS)

                ' For the 627 every CP value other than all clear continues to the program loop at
                ' the end of this block. Only E, the ID and the early Sum2 differ between settings.
                If Device.DevName = "PIC16F627" Then
                    ' Both listed CP values sum words 0 to &H3FF with no ID.
                    If ((Device.Config1 And Device.CP) = &H3C00S) Or ((Device.Config1 And Device.CP) = &H2800S) Then
                        'all off 完全解除状態
                        E = &H3FFS
                    End If

                    If (Device.Config1 And Device.CP) = &H1400S Then
                        'IDとCP部だけ保護 他は保護なし
                        E = &H1FF
                        'Checksum
                        'Add ID
                        Call SumUserID()
                        Data = Sum(Data + SumID Mod 65535)

                        ' Sum has kept Data within 0 to &HFFFF, so this early fold only turns 0
                        ' into &HFFFF. The program words are then summed on top of the folded
                        ' value, and the final Sum2 after the loop folds it again.
                        Data = Sum2(Data)
                    End If

                    ' With all CP bits clear, the checksum is configuration plus ID only, and no
                    ' program word is added.
                    If (Device.Config1 And Device.CP) = &H0S Then
                        Call SumUserID()
                        Data = Sum(Data + SumID Mod 65535)
                        ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                        Exit Sub
                    End If

                    'プログラム領域を入れる
                    For Addr = 0 To (E * 2) Step 2
                        DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                        Data = Sum(Data + DataL)
                    Next

                    ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                    Exit Sub
                End If

                If Device.DevName = "PIC16F628" Then
                    ' Each 628 case runs its own loop and returns. &H3C00 reaches word &H7FF with
                    ' no ID, &H2800 reaches &H3FF and &H1400 reaches &H1FF, both with the ID and
                    ' an early fold, and 0 adds only the ID. A CP value matching none of these
                    ' leaves ChkSum empty.
                    If (Device.Config1 And Device.CP) = &H3C00S Then
                        'all off 完全解除状態にしたデータは読めないので読み込みは無視する
                        E = &H7FF

                        'プログラム領域を入れる
                        For Addr = 0 To (E * 2) Step 2
                            DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                            Data = Sum(Data + DataL)
                        Next

                        ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                        Exit Sub

                    End If

                    If (Device.Config1 And Device.CP) = &H2800S Then
                        'IDとCP部だけ保護 他は保護なし
                        E = &H3FFS
                        'Checksum
                        'Add ID
                        Call SumUserID()
                        Data = Sum(Data + SumID Mod 65535)
                        'プログラム領域を入れる
                        Data = Sum2(Data)
                        'Sum2した後だよ!
                        For Addr = 0 To (E * 2) Step 2
                            DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                            Data = Sum(Data + DataL)
                        Next

                        ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                        Exit Sub
                    End If

                    If (Device.Config1 And Device.CP) = &H1400S Then
                        'IDとCP部だけ保護 他は保護なし
                        E = &H1FF
                        'Checksum
                        'Add ID
                        Call SumUserID()
                        Data = Sum(Data + SumID Mod 65535)
                        'プログラム領域を入れる
                        Data = Sum2(Data)
                        For Addr = 0 To (E * 2) Step 2
                            DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                            Data = Sum(Data + DataL)
                        Next

                        ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                        Exit Sub
                    End If

                    If (Device.Config1 And Device.CP) = &H0S Then
                        'すべて保護なし
                        Call SumUserID()
                        Data = Sum(Data + SumID Mod 65535)
                        ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                        Exit Sub
                    End If

                End If

            ElseIf (Device.DevName = "PIC16F873") Or (Device.DevName = "PIC16F874") Or (Device.DevName = "PIC16F876") Or (Device.DevName = "PIC16F877") Then
                '################################################


                'CONFIGは13bitのみSUM
                '&H3FFF 11 1111 1111 1111 3FFF
                '&H2F7F 10 1111 0111 1111
                '&H31DF 11 0001 1101 1111
                Data = Data + (Device.Config1 And &H3BFFS)

                ' The configuration word has been added under the mask &H3BFF. With all CP bits
                ' clear the result is configuration plus ID with no program words, and this case
                ' always exits here, so the cases below only see nonzero CP values.
                If ((Device.Config1 And Device.CP) = &H0S) Then
                    'ID有り
                    'IDとCP部だけ保護 他は保護なし
                    '2010.10
                    'Add ID
                    Call SumUserID()
                    Data = Sum(Data + SumID Mod 65535)
                    'プログラム領域を入れる
                    ChkSum = Dec2Hex(Sum2(Data), 4)
                    If ((Device.Config1 And Device.CP) = &H0S) Then
                        Exit Sub
                    End If
                End If

                ' 4112 is &H1010. E is 2047 for the 873/874 and 4095 for the 876/877, so 2048 or
                ' 4096 words are summed from address 0; no nonzero CP case in this group adds the
                ' ID.
                If ((Device.Config1 And Device.CP) = 4112S) Then
                    'CP=010x 0000 0001 0000 W-
                    'CP0=1, CP1=0
                    If Device.DevName = ("PIC16F873") Or Device.DevName = ("PIC16F874") Then
                        'チェックサム計算範囲(Max)
                        'cp0, cp1=1,0
                        'PIC16F873/874:0-7ff
                        '1コードあたり2バイト
                        E = 2047S
                    End If

                    If Device.DevName = ("PIC16F876") Or Device.DevName = ("PIC16F877") Then
                        'cp0, cp1=1,0
                        'PIC16F876/877:0-fff
                        E = 4095S
                    End If

                    For Addr = 0 To (E * 2) Step 2
                        DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                        Data = Sum(Data + DataL)
                    Next

                    ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                    Exit Sub

                End If

                ' 8224 is &H2020. E becomes 3839 (&HEFF) or 7935 (&H1EFF), so 3840 or 7936 words
                ' are summed.
                If ((Device.Config1 And Device.CP) = 8224S) Then
                    'CP=100x 0000 0010 0000 W-
                    'CP0=0, CP1=1
                    If Device.DevName = ("PIC16F873") Or Device.DevName = ("PIC16F874") Then
                        E = 3839S
                    End If

                    If Device.DevName = ("PIC16F876") Or Device.DevName = ("PIC16F877") Then
                        E = 7935S
                    End If

                    For Addr = 0 To (E * 2) Step 2
                        DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                        Data = Sum(Data + DataL)
                    Next

                    ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                    Exit Sub

                End If

                ' 12336 is &H3030. E is not set in this case, so the range comes from the CalMem
                ' check at the start of the 14-bit block. A CP value matching none of the four
                ' cases leaves ChkSum empty.
                If ((Device.Config1 And Device.CP) = 12336S) Then
                    'CP=110x 0000 0011 0000 W-
                    'CP0=1, CP1=1
                    '
                    For Addr = 0 To (E * 2) Step 2
                        DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                        Data = Sum(Data + DataL)
                    Next

                    ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                    Exit Sub

                End If


            Else
                'それ以外のPIC16

                If (Device.DevName Like "PIC12C67*") Or (Device.DevName Like "PIC12CE67*") Then
                    'PIC12C67X  OTPは廃止 いままで通りの挙動
                    '2013.5.11
                    'CONFIGは13bitのみSUM
                    Data = Data + (Device.Config1 And &H3FFFS)

                    ' For these names, &H3F60 sets E to &H3FE, &H1520 sets E to &H1FF and adds the
                    ' ID with an early fold, and 0 returns configuration plus ID. Any other value
                    ' runs the shared loop below with E from the CalMem check.
                    If Device.DevName = ("PIC12C671") Or Device.DevName = ("PIC12CE673") Then
                        'チェックサム算出部分

                        'コードプロテクト解除時はすべてオフ
                        If (Device.Config1 And Device.CP) = &H3F60S Then
                            'チェックサム計算範囲(Max)

                            'cp, cp1=11
                            'PIC12C671  :0-3ff
                            'PIC12CE673 :0-1ff
                            E = &H3FEs
                        End If
                        If (Device.Config1 And Device.CP) = &H1520S Then
                            'しかしCEタイプは生きている
                            'プロテクト状態
                            'cp, cp1=01
                            'PIC12C671/CE673  :0-1ff
                            '
                            E = &H1FFs

                            'Add ID
                            Call SumUserID()
                            Data = Sum(Data + SumID Mod 65535)

                            ' As in the 627 block, this fold only changes a total of 0 into &HFFFF
                            ' before the program words are added.
                            Data = Sum2(Data)
                        End If
                        If (Device.Config1 And Device.CP) = &H0S Then
                            'プロテクトオフ
                            Call SumUserID()
                            Data = Sum(Data + SumID Mod 65535)
                            ChkSum = Dec2Hex(Sum2(Data), 4)
                            Exit Sub
                        End If

                        'エンドアドレスのもどる
                        For Addr = 0 To (E * 2) Step 2
                            DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                            Data = Sum(Data + DataL)
                        Next

                        ChkSum = Dec2Hex(Sum2(Data), 4)
                        Exit Sub 'Sum→16進法文字列
                    End If

                    ' Each case here loops or adds the ID and returns. A CP value matching none of
                    ' the four falls out of this If to the general code below, which adds the
                    ' configuration word again through CFG1/CFG2 and follows the general CP rule.
                    If Device.DevName = ("PIC12C672") Or Device.DevName = ("PIC12CE674") Then
                        If (Device.Config1 And Device.CP) = &H3F60S Then
                            E = &H7FEs
                            ' チェックサム計算範囲(Max)

                            'cp, cp1=11
                            'PIC12C      :0-7ff
                            'PIC12CE     :0-3ff
                            '
                            For Addr = 0 To (E * 2) Step 2
                                DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                                Data = Sum(Data + DataL)
                            Next

                            ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                            Exit Sub
                        End If

                        ' &H2A40 sums words 0 to &H3FF and &H1520 sums words 0 to &H1FF, both
                        ' after adding the ID and folding early; &H3F60 above sums to &H7FE with
                        ' no ID.
                        If (Device.Config1 And Device.CP) = &H2A40S Then
                            E = &H3FFs
                            'cp, cp1=01
                            'PIC12C      :0-3ff
                            'PIC12CE     :0-1ff
                            '
                            'Add ID
                            Call SumUserID()
                            Data = Sum(Data + SumID Mod 65535)

                            Data = Sum2(Data)

                            'エンドアドレスのもどる
                            For Addr = 0 To (E * 2) Step 2
                                DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                                Data = Sum(Data + DataL)
                            Next

                            ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                            Exit Sub
                        End If

                        If (Device.Config1 And Device.CP) = &H1520S Then
                            E = &H1FFs
                            'cp, cp1=01
                            'PIC12C      :0-1ff
                            'PIC12CE     :0-1ff
                            'しかしCEタイプは生きている
                            '
                            'Add ID
                            Call SumUserID()
                            Data = Sum(Data + SumID Mod 65535)

                            Data = Sum2(Data)

                            'エンドアドレスのもどる
                            For Addr = 0 To (E * 2) Step 2
                                DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                                Data = Sum(Data + DataL)
                            Next

                            ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                            Exit Sub
                        End If

                        ' With all CP bits clear, only configuration and ID count.
                        If (Device.Config1 And Device.CP) = &H0S Then
                            Call SumUserID()
                            Data = Sum(Data + SumID Mod 65535)
                            ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                            Exit Sub
                        End If
                    End If

                End If

                'チェックサム計算範囲(Max)
                '0-(CodeMem-1)

                If Device.CFG2 > 0 Then
                    '12F67x
                    '1つのコンフィギュレーションワードを複数パーツに分割して制御する
                    If Device.CFG1 = 1023S Then
                        ' When CFG1 is 1023, the single configuration word is masked by CFG2 if
                        ' any CP bit is clear and by CFG1 otherwise. For other CFG1 values, CFG1
                        ' masks Config1, CFG2 masks Config2, and both results are added.
                        If (Device.Config1 And Device.CP) <> Device.CP Then

                            Data = Data + (Device.Config1 And Device.CFG2)
                        Else
                            Data = Data + (Device.Config1 And Device.CFG1)
                        End If

                    Else
                        '2つのコンフィギュレーションワードにまたがった場合
                        Data = Data + (Device.Config1 And Device.CFG1) + (Device.Config2 And Device.CFG2)

                    End If

                Else
                    ' With no CFG2 mask, only Config1 under CFG1 counts.
                    Data = Data + (Device.Config1 And Device.CFG1)

                End If

                ' Any cleared CP bit makes the checksum configuration plus the raw SumID, without
                ' Mod, and no program words; an ID of &HFFFF adds 65535 here, unlike the Mod paths
                ' above.
                If ((Device.Config1 And Device.CP) <> Device.CP) Then
                    'SumしてID
                    Call SumUserID()
                    Data = Sum(Data + SumID)
                    ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
                    Exit Sub
                End If

                ' Otherwise words 0 to E are all added, with E from the CalMem check.
                For Addr = 0 To (E * 2) Step 2
                    DataL = FileOpenSave.Code(Addr + 1) * 256 + FileOpenSave.Code(Addr)
                    Data = Sum(Data + DataL)
                Next

                ChkSum = Dec2Hex(Sum2(Data), 4) 'Sum→16進法文字列
            End If

        Else
            '未実装
            Language.Info = "チェックサム計算は未実装です。"
            ' ChkSum stays empty after this message.
            Language.UpdateInfo()
            MsgBox(Language.Info)
        End If

    End Sub

    ''' <summary>
    ''' Adds each Code element from index 0 through CodeMem inclusive, CodeMem + 1 elements in all,
    ''' then the masked low and high parts of configuration slots 0 to 6, all through Sum. SumID and
    ''' ChkSum are not reset first, and ChkSum is overwritten at the end.
    ''' </summary>
    Public Sub チェックサム計算１６()
        Dim Addr, DataL, Data, S, E As Integer
        Dim CPGSS As Boolean

        DataL = 0
        Data = 0 'データ
        S = 0 'スタート
        E = 0 'エンド
        CPGSS = False '投げコード保護フラグ

        'PIC16CXXプログラムコード加算
        For Addr = 0 To Device.CodeMem
            Data = Sum(Data + FileOpenSave.Code(Addr))
        Next


        ' Each slot adds CfgL under MaskL and then CfgH under MaskH; a mask of 0 drops that part.
        Data = Sum(Data + (Device.CfgL(0) And Device.MaskL(0)))
        Data = Sum(Data + (Device.CfgH(0) And Device.MaskH(0)))
        Data = Sum(Data + (Device.CfgL(1) And Device.MaskL(1)))
        Data = Sum(Data + (Device.CfgH(1) And Device.MaskH(1)))
        Data = Sum(Data + (Device.CfgL(2) And Device.MaskL(2)))
        Data = Sum(Data + (Device.CfgH(2) And Device.MaskH(2)))
        Data = Sum(Data + (Device.CfgL(3) And Device.MaskL(3)))
        Data = Sum(Data + (Device.CfgH(3) And Device.MaskH(3)))
        Data = Sum(Data + (Device.CfgL(4) And Device.MaskL(4)))
        Data = Sum(Data + (Device.CfgH(4) And Device.MaskH(4)))
        Data = Sum(Data + (Device.CfgL(5) And Device.MaskL(5)))
        Data = Sum(Data + (Device.CfgH(5) And Device.MaskH(5)))
        Data = Sum(Data + (Device.CfgL(6) And Device.MaskL(6)))
        Data = Sum(Data + (Device.CfgH(6) And Device.MaskH(6)))

        ' There is no Sum2 fold here, so the raw Sum total is formatted.
        ChkSum = Dec2Hex(Data, 4) 'Sum→16進法文字列

    End Sub

    ''' <summary>
    ''' Four passes run in order. Whole-device protection gives a zero checksum, some families add
    ''' configuration, further protection checks stop after the configuration, and finally program
    ''' memory is added.
    ''' </summary>
    Public Sub チェックサム計算２４()
        Dim Addr As Integer
        Dim Data As Integer

        Data = 0 'データ

        'デバイス全プロテクト
        Select Case Device.Family
            Case PIC24FK
                ' For PIC24FK, a GSS field with any bit cleared returns Dec2Hex of 0 before
                ' anything is summed, and so does a BSS field when BSS_BIT is nonzero; for PIC24FJ
                ' the same happens when Config1 lacks any GCP_OFF bit.
                If (Device.Config(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT Then
                    ChkSum = Dec2Hex(0, 4)
                    Exit Sub
                End If

                If CommandPIC.BSS_BIT > 0 Then
                    If (Device.Config(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT Then
                        ChkSum = Dec2Hex(0, 4)
                        Exit Sub
                    End If
                End If

            Case PIC24FJ
                If (Device.Config1 And CommandPIC.GCP_OFF) <> CommandPIC.GCP_OFF Then
                    ChkSum = Dec2Hex(0, 4)
                    Exit Sub
                End If

        End Select

        '特定のPICだけ ConfigがあればSUMする
        Select Case Device.Family
            Case dsPIC30F, dsPIC33F, PIC24H, PIC24FK
                For Addr = 0 To 7
                    ' Slots 0 to 7 are added only when named, so an empty name, "保留" or "未実装"
                    ' skips both halves; PIC24FJ and all other families add no configuration here.
                    If Not (Device.ConfigName(Addr) = "") And Not (Device.ConfigName(Addr) = "保留") And Not (Device.ConfigName(Addr) = "未実装") Then

                        Data = Sum(Data + (Device.CfgL(Addr) And Device.MaskL(Addr)))
                        Data = Sum(Data + (Device.CfgH(Addr) And Device.MaskH(Addr)))

                    End If
                Next

            Case PIC24FJ

            Case Else


        End Select

        'プロテクト確認

        Select Case Device.Family
            Case dsPIC33F, PIC24H
                ' For dsPIC33F and PIC24H, a general, boot or secure segment field with any bit
                ' cleared returns the total so far, so no program memory is summed. The secure
                ' test applies only when SSS_BIT is nonzero.
                If (Device.Config(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT Then
                    ChkSum = Dec2Hex(Data, 4)
                    Exit Sub
                End If

                If (Device.Config(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT Then
                    ChkSum = Dec2Hex(Data, 4)
                    Exit Sub
                End If

                If CommandPIC.SSS_BIT > 0 Then
                    If (Device.Config(CommandPIC.FSS) And CommandPIC.SSS_BIT) <> CommandPIC.SSS_BIT Then
                        ChkSum = Dec2Hex(Data, 4)
                        Exit Sub
                    End If
                End If

            Case dsPIC30F

                ' dsPIC30F picks its checks by the ProtectType string; a value not listed skips
                ' all checks and goes on to sum program memory.
                Select Case CommandPIC.ProtectType
                    Case "TABLE 5-3"

                        If (Device.Config(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT Then
                            ChkSum = Dec2Hex(Data, 4)
                            Exit Sub
                        End If

                        If (Device.Config(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT Then
                            ChkSum = Dec2Hex(Data, 4)
                            Exit Sub
                        End If

                    Case "TABLE 5-8"

                        ' These tables test the GCP_OFF bits inside the FGS word rather than in
                        ' Config1.
                        If (Device.Config(CommandPIC.FGS) And CommandPIC.GCP_OFF) <> CommandPIC.GCP_OFF Then
                            ChkSum = Dec2Hex(Data, 4)
                            Exit Sub
                        End If

                    Case "TABLE 5-9"

                        If (Device.Config(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT Then
                            ChkSum = Dec2Hex(Data, 4)
                            Exit Sub
                        End If

                        If (Device.Config(CommandPIC.FSS) And CommandPIC.SSS_BIT) <> CommandPIC.SSS_BIT Then
                            ChkSum = Dec2Hex(Data, 4)
                            Exit Sub
                        End If

                        If (Device.Config(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT Then
                            ChkSum = Dec2Hex(Data, 4)
                            Exit Sub
                        End If

                    Case "TABLE 5-10"

                        If (Device.Config(CommandPIC.FGS) And CommandPIC.GCP_OFF) <> CommandPIC.GCP_OFF Then
                            ChkSum = Dec2Hex(Data, 4)
                            Exit Sub
                        End If

                    Case "TABLE 5-11"

                        If (Device.Config(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT Then
                            ChkSum = Dec2Hex(Data, 4)
                            Exit Sub
                        End If

                        If (Device.Config(CommandPIC.FSS) And CommandPIC.SSS_BIT) <> CommandPIC.SSS_BIT Then
                            ChkSum = Dec2Hex(Data, 4)
                            Exit Sub
                        End If

                        If (Device.Config(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT Then
                            ChkSum = Dec2Hex(Data, 4)
                            Exit Sub
                        End If


                End Select

        End Select

        Select Case Device.Family
            Case PIC24FJ
                ' Family PIC24FJ ends at Config3Mem when it is set, otherwise at Config2Mem, with the
                ' same three-of-four byte layout.
                If Device.Config3Mem > 0 Then
                    For Addr = 0 To (Device.Config3Mem + 2) * 2 - 1 Step 4
                        Data = Sum(Data + FileOpenSave.Code(Addr))
                        Data = Sum(Data + FileOpenSave.Code(Addr + 1))
                        Data = Sum(Data + FileOpenSave.Code(Addr + 2))
                    Next
                Else
                    For Addr = 0 To (Device.Config2Mem + 2) * 2 - 1 Step 4
                        Data = Sum(Data + FileOpenSave.Code(Addr))
                        Data = Sum(Data + FileOpenSave.Code(Addr + 1))
                        Data = Sum(Data + FileOpenSave.Code(Addr + 2))
                    Next
                End If
            Case Else
                ' Each step reads four elements and adds the first three, skipping Addr + 3. For
                ' CodeMem = &H100 the bound is 258 * 2 - 1 = 515, so Addr runs 0, 4, ... 512,
                ' giving 129 groups and 387 elements.
                For Addr = 0 To (Device.CodeMem + 2) * 2 - 1 Step 4
                    Data = Sum(Data + FileOpenSave.Code(Addr))
                    Data = Sum(Data + FileOpenSave.Code(Addr + 1))
                    Data = Sum(Data + FileOpenSave.Code(Addr + 2))
                Next
        End Select

        ' As in チェックサム計算１６, the raw total is formatted without a Sum2 fold.
        ChkSum = Dec2Hex(Data, 4) 'Sum→16進法文字列

    End Sub

    ''' <summary>
    ''' Removes one carry: a value from &amp;H10000 to &amp;H1FFFF loses &amp;H10000, so &amp;H1FFFE
    ''' becomes &amp;HFFFE, and smaller values pass unchanged. The result stays in 16 bits only when
    ''' the running total and the addend are each at most &amp;HFFFF, since a larger input stays
    ''' above &amp;HFFFF.
    ''' </summary>
    Private Function Sum(ByVal Value As Integer) As Integer
        If Value > &HFFFF Then
            Sum = Value - &H10000
        Else
            Sum = Value
        End If
    End Function

    ''' <summary>
    ''' Masks to 16 bits, then Mod &amp;HFFFF maps &amp;HFFFF to 0, and the zero test turns 0 into
    ''' &amp;HFFFF. For example, &amp;H1234 stays &amp;H1234, both &amp;H0000 and &amp;HFFFF give
    ''' &amp;HFFFF, and &amp;H12345 first becomes &amp;H2345.
    ''' </summary>
    Private Function Sum2(ByVal Value As Integer) As Integer
        Sum2 = (Value And &HFFFF) Mod &HFFFF
        If Sum2 = 0 Then
            Sum2 = &HFFFF
        End If
    End Function

End Module
End Namespace
