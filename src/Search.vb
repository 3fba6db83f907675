' Provides find and replace over the hex data grids of the main form's selected memory tab.
' Get_NumR_NumC records which grid is active, its size and its memory kind, and Set_Max_Len then
' limits both entry boxes to the hex width of one stored unit for the current core. SearchData
' scans cells in row-major order from the shared cursor Counter and paints exact matches yellow.
' When replacing, it writes the new text to the cell and passes it into the byte arrays, through
' ReplaceData or through the main form's end-edit handler. ClearDatagrid removes the yellow
' highlighting; it runs when either entry box changes, which also resets the cursor and counters,
' and when the dialog closes.
Namespace PICProg4U
Public Class Search
    '*************************************************************************************************
    '   グローバル変数
    '*************************************************************************************************
    Dim NumRows As Integer = 0
    ''' <summary>
    ''' NumRows and NumCols give the size of the grid chosen by the last successful Get_NumR_NumC.
    ''' SearchData and ClearDatagrid use them as loop bounds, so that method must run again after
    ''' the main form's tab or grid changes.
    ''' </summary>
    Dim NumCols As Integer = 0
    ''' <summary>
    ''' SearchData returns at once when this equals NumRows, for example when both are 0 for a grid
    ''' with no rows.
    ''' </summary>
    Dim StartRow As Integer = 0
    Dim StartCol As Integer = 0
    ''' <summary>
    ''' Linear cell index, Row * NumCols + Col, where the next scan starts. Find-next leaves it one
    ''' past the last hit, and the replace buttons step it back by one so that hit is scanned again.
    ''' </summary>
    Dim Counter As Integer = 0 '検索または置換の開始位置
    ''' <summary>
    ''' Hit and Replaced add up across calls until either entry box changes and resets them to 0.
    ''' </summary>
    Dim Hit As Integer = 0 '発見された数
    Dim Replaced As Integer = 0 '置換された数
    ' Main フォームの TabControl に選択されているタブのデータが格納されている　DataGridの
    ' 文字列ボックスの最大長
    Dim Max_Len As Integer = 0
    ''' <summary>
    ''' Set per tab in Get_NumR_NumC. It picks the FLASH or EEPROM branch in ReplaceData and the
    ''' digit count in Set_Max_Len.
    ''' </summary>
    Dim MemType As Byte '0:プログラムメモリ（Flash)　1:データメモリ（EEPROM)
    '定数
    Const FLASH As Byte = 0 'プログラムメモリ
    Const EEPROM As Byte = 1 'データメモリ
    Dim SearchWord As String = ""
    Dim ReplaceWord As String = ""
    ''' <summary>
    ''' Name of the selected tab page. SearchData and ClearDatagrid pick their grid from it, and a
    ''' name outside the four cases makes both do nothing.
    ''' </summary>
    Dim DG_Name As String = ""

    '*************************************************************************************************
    'フォームのクロージング
    '　フォームがクロージングするときはグリッドのセルをクリアする
    '   Argument:       sender:自身を示すオブジェクト
    '                   e:イベント
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub SearchForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Removes the yellow marks before the dialog goes, so the main form's grid does not keep
        ' highlighted cells.
        Call ClearDatagrid()

    End Sub

    '*************************************************************************************************
    '　データの検索アイコンをクリック
    '   Argument:       sender:自身を示すオブジェクト
    '                   e:イベント
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub ToolStripButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSearch.Click
        ' Search mode hides every replace control, so only find-next and find-all can be used.
        ToolStripButtonSearch.ForeColor = Color.White
        ToolStripButtonSearch.BackColor = Color.RoyalBlue
        ToolStripButtonReplace.ForeColor = Color.Gray
        ToolStripButtonReplace.BackColor = Color.Gainsboro
        LabelReplace.Visible = False
        TextBoxReplace.Visible = False
        ButtonReplace.Visible = False
        ButtonReplaceAll.Visible = False
        ' The active grid is read again on each mode switch, so a tab change on the main form
        ' takes effect here.
        Call Get_NumR_NumC()
    End Sub

    '*************************************************************************************************
    '　データの置換アイコンをクリック
    '   Argument:       sender:自身を示すオブジェクト
    '                   e:イベント
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub ToolStripButtonReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonReplace.Click
        ' Replace mode shows the replace box and both replace buttons next to the search controls.
        ToolStripButtonSearch.ForeColor = Color.Gray
        ToolStripButtonSearch.BackColor = Color.Gainsboro
        ToolStripButtonReplace.ForeColor = Color.White
        ToolStripButtonReplace.BackColor = Color.RoyalBlue
        LabelReplace.Visible = True
        TextBoxReplace.Visible = True
        ButtonReplace.Visible = True
        ButtonReplaceAll.Visible = True
        Call Get_NumR_NumC()
    End Sub

    '*************************************************************************************************
    ' 行と列数を得る
    '   Argument:       なし
    '   Return value:   True:データグリッドあり False:データグリッドなし
    '*************************************************************************************************
    Friend Function Get_NumR_NumC() As Boolean
        ' Main フォームの TabControl に選択されているタブの名称を得る
        With Main.TabDevice
            '選択されていなければ抜ける
            If .SelectedIndex = -1 Then
                ' With no tab selected, NumRows, NumCols, DG_Name and Max_Len keep their earlier
                ' values.
                Return False
            End If
            ' DG_Name is stored before the check below. An unrecognised tab still overwrites it,
            ' so later searches and clears fall through their Select without touching any grid.
            DG_Name = .SelectedTab.Name
            'プログラムメモリ
            Select Case DG_Name
                Case "TabCode"
                    ' TabCode, TabExec and TabTest are handled as program memory; only TabData is
                    ' EEPROM.
                    MemType = FLASH
                    NumRows = Main.DataGridCode.RowCount
                    NumCols = Main.DataGridCode.ColumnCount
                Case "TabData"
                    MemType = EEPROM
                    NumRows = Main.DataGridEEPROM.RowCount
                    NumCols = Main.DataGridEEPROM.ColumnCount
                Case "TabExec"
                    MemType = FLASH
                    NumRows = Main.DataGridExec.RowCount
                    NumCols = Main.DataGridExec.ColumnCount
                Case "TabTest"
                    MemType = FLASH
                    NumRows = Main.DataGridTestMem.RowCount
                    NumCols = Main.DataGridTestMem.ColumnCount
                Case Else
                    Return False
            End Select

        End With

        ' Max_Len depends on MemType, so it has to be set after the Select above.
        Call Set_Max_Len()

        Return True

    End Function

    '*************************************************************************************************
    ' 検索と置換を行うデータ長を設定する
    ' この値をSearch.Designerにある検索、置換文字列の長さLengthに代入する
    '   16ビットPICでは3文字(1 word = 12bit)の場合があるため
    '   Argument:       なし
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub Set_Max_Len()

        ' Width in hex digits of one unit. A 12-bit core flash word takes 3 digits, 14- and 16-bit
        ' words take 4, and a 24-bit word takes 6. EEPROM cells take 2 digits, or 4 on the 24
        ' core. A core value not listed leaves Max_Len unchanged.
        Select Case Device.Core
            Case 8
                Max_Len = 2
            Case 12
                If MemType = FLASH Then
                    Max_Len = 3
                Else
                    Max_Len = 2
                End If
            Case 14
                If MemType = FLASH Then
                    Max_Len = 4
                Else
                    Max_Len = 2
                End If
            Case 16
                If MemType = FLASH Then
                    Max_Len = 4
                Else
                    Max_Len = 2
                End If
            Case 24
                If MemType = FLASH Then
                    Max_Len = 6
                Else
                    Max_Len = 4
                End If
        End Select

        ' MaxLength blocks longer typing in both boxes. WinForms treats 0 as no limit, which is
        ' what applies while Max_Len still holds its initial 0.
        TextBoxSearch.MaxLength = Max_Len
        TextBoxReplace.MaxLength = Max_Len
    End Sub


    '*************************************************************************************************
    '  値段テキストボックス入力制限
    '  16進数のみ入力
    '   Argument:       なし
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxSearch.KeyPress, TextBoxReplace.KeyPress
        ' When KeyCheck returns True the keystroke is marked handled and never reaches the box.
        If KeyCheck(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    '*************************************************************************************************
    ' 次を検索
    '   Argument:       なし
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub ButtonSearchNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearchNext.Click
        ' Stops at the first match at or after Counter and moves Counter just past it.
        Call SearchData(False, False)
    End Sub

    '*************************************************************************************************
    ' すべて検索
    '   Argument:       なし
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub ButtonSearchAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearchAll.Click
        ' Scans from Counter to the last cell. Counter is not moved, so a repeat click scans the
        ' same range again and adds to Hit again.
        Call SearchData(True, False)
    End Sub

    '*************************************************************************************************
    ' 置換
    '   Argument:       なし
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub ButtonReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReplace.Click
        ' Steps Counter back onto the cell where the last find-next stopped, so SearchData
        ' replaces that cell. With Counter at 0 or 1, for instance before any find-next, nothing
        ' is replaced.
        If Counter > 1 Then
            Counter -= 1
            Call SearchData(False, True)
        End If
    End Sub

    '*************************************************************************************************
    ' すべて置換
    '   Argument:       なし
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub ButtonReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReplaceAll.Click
        ' Starts at the last found cell if there is one, otherwise at index 1. Index 0 is row 0,
        ' column 0, which SearchData skips anyway.
        If Counter > 1 Then
            Counter -= 1
        Else
            Counter = 1
        End If
        Call SearchData(True, True)
    End Sub

    '*************************************************************************************************
    '  検索ワードに変化があった場合
    '   Argument:       なし
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        ' New search text: restart from the first cell, zero the counts and clear the old
        ' highlights.
        Counter = 0
        Hit = 0
        Replaced = 0
        StatusHit.Text = "発見：0"
        StatusReplaced.Text = "置換：0"
        Call ClearDatagrid()
    End Sub

    '*************************************************************************************************
    '  置換ワードに変化があった場合
    '   Argument:       なし
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub TextBoxReplace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxReplace.TextChanged
        ' A new replacement text restarts the same way, so replace-all works from the top again.
        Counter = 0
        Hit = 0
        Replaced = 0
        StatusHit.Text = "発見：0"
        StatusReplaced.Text = "置換：0"
        Call ClearDatagrid()
    End Sub

    '*************************************************************************************************
    ' データを検索する（置換する）
    '   Argument:       sAll Boolean  True:すべて　False(すべてでない):次のみ
    '                   bRep Boolean  True:置換　False(でない):検索
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub SearchData(ByVal sAll As Boolean, ByVal bRep As Boolean)
        Dim Col As Integer
        Dim Row As Integer
        Dim Cnt As Integer

        ' Checked before any grid access, so a grid with no rows is never indexed.
        If StartRow = NumRows Then
            Exit Sub
        End If
        ' Both texts are read on every call, so edits take effect on the next click.
        SearchWord = TextBoxSearch.Text
        ReplaceWord = TextBoxReplace.Text
        'どのタブページが選択されているか調べる
        Select Case DG_Name
            'プログラムメモリー
            Case "TabCode"
                ' Cnt runs over all cells row by row. With NumCols 10, Cnt 23 gives Row 2, Col 3.
                ' If Counter is already past NumRows * NumCols - 1, the loop body does not run.
                For Cnt = Counter To NumRows * NumCols - 1
                    Row = Cnt \ NumCols
                    Col = Cnt Mod NumCols
                    ' The whole cell value must equal the search text; a cell that only contains
                    ' it does not match.
                    If Main.DataGridCode.Rows(Row).Cells(Col).Value = SearchWord Then
                        ' Matches in column 0 are neither counted, highlighted nor replaced.
                        If Not Col = 0 Then
                            If bRep Then
                                ' The grid cell changes first. ReplaceData then parses the same
                                ' text into the byte arrays, using the MemType set for this tab.
                                Main.DataGridCode.Rows(Row).Cells(Col).Value = ReplaceWord
                                'データの置換処理
                                ReplaceData(Col, Row, ReplaceWord)
                                Replaced += 1
                                ' In single replace the cell was already counted when find-next
                                ' found it. Hit is lowered here and raised again below, so it
                                ' stays the same; in replace-all each replaced cell adds one.
                                If Not sAll Then
                                    Hit -= 1
                                End If
                                StatusReplaced.Text = "置換：" & Replaced.ToString
                            End If
                            ' Selecting and then deselecting leaves the cell unselected. The
                            ' yellow back colour marks the hit until ClearDatagrid resets it.
                            Main.DataGridCode.Item(Col, Row).Selected = True
                            Main.DataGridCode.Item(Col, Row).Selected = False
                            Main.DataGridCode.Item(Col, Row).Style.BackColor = Color.Yellow
                            Hit += 1
                            StatusHit.Text = "発見：" & Hit.ToString
                            If Not sAll Then
                                ' The next find-next resumes at the cell after this hit.
                                Counter = Cnt + 1
                                Exit For
                            End If
                        End If
                    End If
                Next
            'EEPROM
            Case "TabData"
                ' Same scan over the EEPROM grid; with MemType EEPROM, ReplaceData writes into
                ' EEData.
                For Cnt = Counter To NumRows * NumCols - 1
                    Row = Cnt \ NumCols
                    Col = Cnt Mod NumCols
                    If Main.DataGridEEPROM.Rows(Row).Cells(Col).Value = SearchWord Then
                        If Not Col = 0 Then
                            If bRep Then
                                Main.DataGridEEPROM.Rows(Row).Cells(Col).Value = ReplaceWord
                                'データの置換処理
                                ReplaceData(Col, Row, ReplaceWord)
                                Replaced += 1
                                If Not sAll Then
                                    Hit -= 1
                                End If
                                StatusReplaced.Text = "置換：" & Replaced.ToString
                            End If
                            Main.DataGridEEPROM.Item(Col, Row).Selected = True
                            Main.DataGridEEPROM.Item(Col, Row).Selected = False
                            Main.DataGridEEPROM.Item(Col, Row).Style.BackColor = Color.Yellow
                            Hit += 1
                            StatusHit.Text = "発見：" & Hit.ToString
                            If Not sAll Then
                                Counter = Cnt + 1
                                Exit For
                            End If
                        End If
                    End If
                Next
            'コードミラールーチン
            Case "TabExec"
                ' Same scan over the exec grid.
                For Cnt = Counter To NumRows * NumCols - 1
                    Row = Cnt \ NumCols
                    Col = Cnt Mod NumCols
                    If Main.DataGridExec.Rows(Row).Cells(Col).Value = SearchWord Then
                        If Not Col = 0 Then
                            If bRep Then
                                Main.DataGridExec.Rows(Row).Cells(Col).Value = ReplaceWord
                                'データの置換処理
                                Main.DataGridID_CellEndEdit(Main.DataGridExec, New DataGridViewCellEventArgs(Col, Row))
                                Replaced += 1
                                If Not sAll Then
                                    Hit -= 1
                                End If
                                StatusReplaced.Text = "置換：" & Replaced.ToString
                            End If
                            Main.DataGridExec.Item(Col, Row).Selected = True
                            Main.DataGridExec.Item(Col, Row).Selected = False
                            Main.DataGridExec.Item(Col, Row).Style.BackColor = Color.Yellow
                            Hit += 1
                            StatusHit.Text = "発見：" & Hit.ToString
                            If Not sAll Then
                                Counter = Cnt + 1
                                Exit For
                            End If
                        End If
                    End If
                Next
            'テストプログラムエリア
            Case "TabTest"
                ' Same scan over the test memory grid, with replacements also routed through the
                ' main form's end-edit handler.
                For Cnt = Counter To NumRows * NumCols - 1
                    Row = Cnt \ NumCols
                    Col = Cnt Mod NumCols
                    If Main.DataGridTestMem.Rows(Row).Cells(Col).Value = SearchWord Then
                        If Not Col = 0 Then
                            If bRep Then
                                Main.DataGridTestMem.Rows(Row).Cells(Col).Value = ReplaceWord
                                'データの置換処理
                                Main.DataGridID_CellEndEdit(Main.DataGridTestMem, New DataGridViewCellEventArgs(Col, Row))
                                Replaced += 1
                                If Not sAll Then
                                    Hit -= 1
                                End If
                                StatusReplaced.Text = "置換：" & Replaced.ToString
                            End If
                            Main.DataGridTestMem.Item(Col, Row).Selected = True
                            Main.DataGridTestMem.Item(Col, Row).Selected = False
                            Main.DataGridTestMem.Item(Col, Row).Style.BackColor = Color.Yellow
                            Hit += 1
                            StatusHit.Text = "発見：" & Hit.ToString
                            If Not sAll Then
                                Counter = Cnt + 1
                                Exit For
                            End If
                        End If
                    End If
                Next
        End Select


    End Sub

    '*************************************************************************************************
    ' データを置換する
    ' ボタンを押す度に配列にセットされるEEPROMデータと16進数文字列を更新する
    '   Argument:       col As Integer カラム
    '                   row As Integer 行
    '                   cVal As String 置換データ
    '   Return value:   なし
    '*************************************************************************************************
    Friend Sub ReplaceData(ByVal col As Integer, ByVal row As Integer, ByVal cVal As String)
        ' Parses the hex text cVal into bytes and stores them in Code for flash or EEData for
        ' EEPROM at the position of grid cell (col, row). The layout depends on the core, and for
        ' flash also on ShowAscii, since that changes how many words one grid row holds.
        Dim Address As Integer = 0
        Dim Cnt As Integer
        Dim AsciiString As String
        Dim WMask As Byte
        Dim cMask As Byte

        AsciiString = ""

        'PICコントローラーコード
        If MemType = FLASH Then
            'ビット12の場合
            If Device.Core = 12 Then
                'Write wordのLSBとMSB用マスクデータの初期化
                WMask = &HFF : cMask = &HF
                'データの上位は奇数番に書き込む
                Writer.Msb = Val("&H" & Mid(cVal, 1, 1))
                'データの下位は偶数番に書き込む
                Writer.Lsb = Val("&H" & Mid(cVal, 2, 2))
                'ASCIIを表示している時
                If ShowAscii Then
                    'MSB LSB 1
                    Code(row * 16 + col * 2 - 2) = Writer.Lsb And WMask
                    'MSB 1
                    Code(row * 16 + col * 2 - 1) = Writer.Msb And cMask

                    ' The row's ASCII text is rebuilt from its 8 words, high byte then low byte
                    ' per word, so column 9 matches the new data.
                    For Cnt = 1 To 8
                        'ASCII文字列にする
                        AsciiString = AsciiString & _
                                    Hex2Ascii(Code(row * 16 + Cnt * 2 - 1)) & _
                                    Hex2Ascii(Code(row * 16 + Cnt * 2 - 2))
                    Next

                    'プログラムメモリータブのデータグリッドビューのカラムASCIIにデータセット
                    Main.DataGridCode.Rows(row).Cells(9).Value = AsciiString
                Else
                    ' Three digits such as "A5F" give Msb &HA and Lsb &H5F, masked to 4 and 8
                    ' bits. Without the ASCII column a row holds 16 words (32 bytes): row 2,
                    ' column 3 gives low byte index 64+6-2=68 and high byte 69. With ASCII a row
                    ' holds 8 words, giving 36 and 37.
                    Code(row * 32 + col * 2 - 2) = Writer.Lsb And WMask
                    Code(row * 32 + col * 2 - 1) = Writer.Msb And cMask
                End If
                'チェックサム計算
                Call チェックサム計算()
            End If

            ' Four digits: the first two go to Msb, the last two to Lsb, and the high byte is
            ' masked to 6 bits, so "FFFF" stores &HFF and &H3F.
            If Device.Core = 14 Then
                WMask = &HFF : cMask = &H3F
                Writer.Msb = Val("&H" & Mid(cVal, 1, 2))
                Writer.Lsb = Val("&H" & Mid(cVal, 3, 2))
                ' Same row layout and index formulas as the 12-bit branch above.
                If ShowAscii Then
                    'MSB LSB 1
                    Code(row * 16 + col * 2 - 2) = Writer.Lsb And WMask
                    'MSB 1
                    Code(row * 16 + col * 2 - 1) = Writer.Msb And cMask

                    For Cnt = 1 To 8
                        AsciiString = AsciiString & _
                                    Hex2Ascii(Code(row * 16 + Cnt * 2 - 1)) & _
                                    Hex2Ascii(Code(row * 16 + Cnt * 2 - 2))
                    Next

                    Main.DataGridCode.Rows(row).Cells(9).Value = AsciiString
                Else
                    Code(row * 32 + col * 2 - 2) = Writer.Lsb And WMask
                    Code(row * 32 + col * 2 - 1) = Writer.Msb And cMask
                End If
                'チェックサム計算
                Call チェックサム計算()
            End If

            ' On the 16-bit core both bytes keep all 8 bits, and the checksum comes from
            ' チェックサム計算１６ instead of チェックサム計算.
            If Device.Core = 16 Then
                WMask = &HFF : cMask = &HFF
                Writer.Msb = Val("&H" & Mid(cVal, 1, 2))
                Writer.Lsb = Val("&H" & Mid(cVal, 3, 2))
                If ShowAscii Then

                    'MSB LSB 1
                    Code(row * 16 + col * 2 - 2) = Writer.Lsb And WMask
                    'MSB 1
                    Code(row * 16 + col * 2 - 1) = Writer.Msb And cMask

                    For Cnt = 1 To 8
                        AsciiString = AsciiString & _
                                    Hex2Ascii(Code(row * 16 + Cnt * 2 - 1)) & _
                                    Hex2Ascii(Code(row * 16 + Cnt * 2 - 2))
                    Next

                    Main.DataGridCode.Rows(row).Cells(9).Value = AsciiString
                Else
                    Code(row * 32 + col * 2 - 2) = Writer.Lsb And WMask
                    Code(row * 32 + col * 2 - 1) = Writer.Msb And cMask
                End If
                'チェックサム計算
                Call チェックサム計算１６()
            End If

            ' Six digits per word: digits 5-6 are the low byte, 3-4 the middle and 1-2 the top.
            ' Each word takes 4 bytes in Code, and the fourth is not written.
            If Device.Core = 24 Then
                Dim LsbData As Byte = 255
                Dim MsbData As Byte = 255

                If ShowAscii Then
                    ' With ASCII shown only columns 1 to 4 hold words; any other column writes
                    ' nothing, but the checksum below is still recalculated.
                    If col > 0 And col < 5 Then
                        '4つのデータメモリーを表示するので左側にRowを2つ追加する
                        Address = row * 8 + (col - 1) * 2
                        ' "123456" at row 1, column 2 gives Address = 8+2 = 10, so Code(20)=&H56,
                        ' Code(21)=&H34 and Code(22)=&H12.
                        LsbData = Val("&H" & Mid(cVal, 5, 2))
                        Code(Address * 2) = LsbData
                        MsbData = Val("&H" & Mid(cVal, 3, 2))
                        Code(Address * 2 + 1) = MsbData
                        Writer.Msb = Val("&H" & Mid(cVal, 1, 2))
                        Code(Address * 2 + 2) = Writer.Msb

                        ' The ASCII for the row's 4 words is built top, middle, low byte each, and
                        ' goes into column 5.
                        For Cnt = 0 To 3
                            'ASCII文字列にする
                            AsciiString = AsciiString & Hex2Ascii(Code(row * 16 + Cnt * 4 + 2)) & _
                                        Hex2Ascii(Code(row * 16 + Cnt * 4 + 1)) & _
                                        Hex2Ascii(Code(row * 16 + Cnt * 4))
                        Next
                        Main.DataGridCode.Rows(row).Cells(5).Value = AsciiString
                    End If
                Else
                    ' Without ASCII a row holds 8 words in columns 1 to 8, so Address steps by 16
                    ' per row and each row covers 32 bytes of Code.
                    If col > 0 And col < 9 Then
                        Address = row * 16 + (col - 1) * 2
                        LsbData = Val("&H" & Mid(cVal, 5, 2))
                        Code(Address * 2) = LsbData
                        MsbData = Val("&H" & Mid(cVal, 3, 2))
                        Code(Address * 2 + 1) = MsbData
                        Writer.Msb = Val("&H" & Mid(cVal, 1, 2))
                        Code(Address * 2 + 2) = Writer.Msb
                    End If
                End If
                'チェックサム計算
                Call チェックサム計算２４()
            End If

            ' ChkSum is shown on the main form after the flash branch, including for a core none
            ' of the branches above handled.
            Main.StatusCheckSum.Text = ChkSum
        End If
        'EEPROMは2バイト（8ビットPIC）か4バイト（16、24Fシリーズの一部）
        If MemType = EEPROM Then
            Dim EEByte As Integer = 2

            ' Only the 24 core and the 8, 14 and 16 cores are handled; for any other core EEData
            ' is left unchanged.
            Select Case Device.Core
                'EEPROMは4バイト
                Case 24
                    EEByte = 4
                    ' "ABCD" gives Lsb &HAB and Msb &HCD. EEData(base) gets &HCD and base+1 gets
                    ' &HAB, with base = row*32 + (col-1)*4, so each cell takes 4 bytes and a row
                    ' holds 8 cells.
                    Writer.Msb = Val("&H" & Mid(cVal, 3, 2))
                    Writer.Lsb = Val("&H" & Mid(cVal, 1, 2))
                    If ShowAsciiEE Then
                        EEData(row * 32 + (col - 1) * 4) = Writer.Msb And &HFF
                        EEData(row * 32 + (col - 1) * 4 + 1) = Writer.Lsb And &HFF
                        'ASCII文字列にする
                        For Cnt = 0 To 7
                            ' ASCII of the row's 8 cells, byte +1 then +0 each, goes into column
                            ' 9.
                            AsciiString = AsciiString & _
                                        Hex2AsciiEE(EEData(row * 32 + Cnt * 4 + 1)) & _
                                        Hex2AsciiEE(EEData(row * 32 + Cnt * 4))
                        Next
                        'データメモリータブのデータグリッドビューのカラムASCIIにデータセット
                        Main.DataGridEEPROM.Rows(row).Cells(9).Value = AsciiString
                    Else
                        EEData(row * 32 + (col - 1) * 4) = Writer.Msb And &HFF
                        EEData(row * 32 + (col - 1) * 4 + 1) = Writer.Lsb And &HFF
                    End If
                '8、14、16ビットPIC
                Case 8, 14, 16
                    ' One byte per cell from two digits, 16 cells per row: column 1 of row 3 is
                    ' EEData(48).
                    Writer.Msb = Val("&H" & Mid(cVal, 1, 2))
                    If ShowAsciiEE Then
                        EEData(row * 16 + (col - 1)) = Writer.Msb And &HFF
                        'ASCII文字列にする
                        For Cnt = 1 To 16
                            ' The row's 16 bytes become the ASCII text written to column 17.
                            AsciiString = AsciiString & _
                                        Hex2AsciiEE(EEData(row * 16 + Cnt - 1))
                        Next
                        'データメモリータブのデータグリッドビューのカラムASCIIにデータセット
                        Main.DataGridEEPROM.Rows(row).Cells(17).Value = AsciiString
                    Else
                        EEData(row * 16 + (col - 1)) = Writer.Msb And &HFF
                    End If
            End Select
        End If
    End Sub

    '*************************************************************************************************
    ' データを変更するとセルを黄色に着色する
    ' これをクリアする
    '   Argument:       なし
    '   Return value:   なし
    '*************************************************************************************************
    Private Sub ClearDatagrid()
        ' Returns yellow cells to the grid's normal colour: Azure for the code and test grids,
        ' LightGoldenrodYellow for EEPROM and LemonChiffon for exec. Only yellow cells change, and
        ' the bounds come from the last Get_NumR_NumC call.
        Dim Col As Integer
        Dim Row As Integer

        'どのタブページが選択されているか調べる
        Select Case DG_Name
            'プログラムメモリータブ
            Case "TabCode"
                For Row = 0 To NumRows - 1
                    For Col = 0 To NumCols - 1
                        If Main.DataGridCode.Rows(Row).Cells(Col).Style.BackColor = Color.Yellow Then
                            Main.DataGridCode.Rows(Row).Cells(Col).Style.BackColor = Color.Azure
                        End If
                    Next
                Next
            'データメモリータブ
            Case "TabData"
                For Row = 0 To NumRows - 1
                    For Col = 0 To NumCols - 1
                        If Main.DataGridEEPROM.Rows(Row).Cells(Col).Style.BackColor = Color.Yellow Then
                            Main.DataGridEEPROM.Rows(Row).Cells(Col).Style.BackColor = Color.LightGoldenrodYellow
                        End If
                    Next
                Next
            'コードミラールーチンタブのグリッド
            Case "TabExec"
                For Row = 0 To NumRows - 1
                    For Col = 0 To NumCols - 1
                        If Main.DataGridExec.Rows(Row).Cells(Col).Style.BackColor = Color.Yellow Then
                            Main.DataGridExec.Rows(Row).Cells(Col).Style.BackColor = Color.LemonChiffon
                        End If
                    Next
                Next
            'テストエリアタブ
            Case "TabTest"
                For Row = 0 To NumRows - 1
                    For Col = 0 To NumCols - 1
                        If Main.DataGridTestMem.Rows(Row).Cells(Col).Style.BackColor = Color.Yellow Then
                            Main.DataGridTestMem.Rows(Row).Cells(Col).Style.BackColor = Color.Azure
                        End If
                    Next
                Next
        End Select
    End Sub

End Class
End Namespace
