Option Strict Off
Option Explicit On
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Hexファイル"
    ''' <summary>
    ''' Loads a HEX file into the buffers and refreshes the grids, configuration and checksum.
    ''' Path (a recent file) is read as given; while 書き込み中フラグ is set and a file is current,
    ''' that file is read again without asking (a reload after a device change or before a write);
    ''' otherwise the user picks the file. Returns False when nothing was loaded.
    ''' </summary>
    Public Function ファイルを読み込む(Optional ByVal Path As String = Nothing) As Boolean
        If Path IsNot Nothing Then
            FileOpenSave.ファイル名 = Path
        ElseIf Not 書き込み中フラグ OrElse String.IsNullOrEmpty(FileOpenSave.ファイル名) Then
            If OpenFileDialog.ShowDialog() <> DialogResult.OK Then Return False
            FileOpenSave.ファイル名 = OpenFileDialog.FileName
        End If
        FileOpenSave.HexFileName = IO.Path.GetFileName(FileOpenSave.ファイル名)
        ' The loader fills CodeInHex and makes Code that array only when the whole file was read;
        ' a blank copy gives it the words the file does not hold, and a refused file leaves Code blank.
        バッファ消去()
        FileOpenSave.CodeInHex = CType(FileOpenSave.Code.Clone(), Byte())
        If Not FileOpenSave.読み込み処理() Then チェックサム表示() : Return False
        ユーザーID表示更新()
        Select Case Device.Core
            Case 16
                Array.Copy(Device.BufL, Device.CfgL, 7) : Array.Copy(Device.BufH, Device.CfgH, 7)
                コンフィグ表示１６ビット()
            Case 24 : コンフィグ表示２４ビット()
            Case Else
                Device.Config1 = Device.bufConfig1 : Device.Config2 = Device.bufConfig2
                コンフィグ選択()
                チェックサム表示()
        End Select
        コードメモリ表示更新()
        データメモリ表示更新()
        履歴追加(ファイル履歴, FileOpenSave.ファイル名, Device.DevName)
        Info = FileOpenSave.HexFileName & " を読み込みました。"
        UpdateInfo()
        UpdateMsg("OK")
        Return True
    End Function

    ''' <summary>
    ''' Selects in each configuration combo (cores 12 and 14) the choice whose bits (column 8 of its
    ''' row) Config1 or Config2 holds within the bits of its group.
    ''' </summary>
    Private Sub コンフィグ選択()
        For i As Integer = 0 To コンフィグ行数 - 1
            Dim Group As Integer = Array.IndexOf(pn, コンフィグワード(i, 0) & "," & Val(コンフィグワード(i, 1)))
            Dim Mask As Integer = 0
            For j As Integer = 0 To コンフィグ行数 - 1
                If コンフィグワード(j, 0) & コンフィグワード(j, 1) = コンフィグワード(i, 0) & コンフィグワード(i, 1) Then Mask = Mask Or CInt(Val(コンフィグワード(j, 8)))
            Next
            Dim Word As Integer = If(コンフィグワード(i, 0) = "CONFIG2", Device.Config2, Device.Config1)
            If Group >= 0 AndAlso (Word And Mask) = CInt(Val(コンフィグワード(i, 8))) Then CB(Group).SelectedItem = コンフィグワード(i, 3)
        Next
    End Sub

    Private Sub menuFileOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileOpen.Click, btnOpenFile.Click
        ファイルを読み込む()
    End Sub

    ''' <summary>Reopens a recent file with the device it was loaded for.</summary>
    Private Sub menuFileMruList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileMruList_1.Click, menuFileMruList_2.Click, menuFileMruList_3.Click, menuFileMruList_4.Click, menuFileMruList_5.Click
        Dim i As Integer = CInt(Val(CType(sender, ToolStripMenuItem).Name.Substring("menuFileMruList_".Length))) - 1
        Dim Path As String = CStr(ファイル履歴(i, 0)), Name As String = CStr(ファイル履歴(i, 1))
        For Each FamilyMenu As ToolStripComboBox In デバイスメニュー()
            If Name <> Device.DevName AndAlso FamilyMenu.Items.Contains(Name) Then FamilyMenu.SelectedItem = Name
        Next
        ファイルを読み込む(Path)
    End Sub

    Private Sub menuFileMruListClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileMruListClear.Click
        ReDim ファイル履歴(4, 1)
        履歴メニュー更新()
    End Sub

    ''' <summary>Saves the buffer as a HEX file; 空白行は保存しない leaves out blank records.</summary>
    Private Sub menuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileSave.Click
        FileOpenSave.保存処理(Not menuFileSaveNonSpace.Checked, True)
    End Sub

    ''' <summary>Shows the buffer as Intel HEX text over the code grid.</summary>
    Private Sub menuShowHexFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuShowHexFile.Click
        FileOpenSave.保存処理(Not menuFileSaveNonSpace.Checked, False)
        DataGridCode.Visible = False
        RichTextBoxHexFile.Visible = True
        RichTextBoxHexFile.Focus()     ' else the hidden grid keeps the focus and the text takes no click
    End Sub

    Private Sub menuHideHexFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuHideHexFormat.Click, ShowHexCode.Click
        RichTextBoxHexFile.Visible = False
        DataGridCode.Visible = True
    End Sub

    Private Sub menuHexFileCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuHexFileCopy.Click
        If RichTextBoxHexFile.SelectionLength = 0 Then RichTextBoxHexFile.Select(0, RichTextBoxHexFile.TextLength)
        Clipboard.SetText(RichTextBoxHexFile.SelectedText)
    End Sub

    Private Sub menuHexFileSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuHexFileSelectAll.Click
        RichTextBoxHexFile.Select(0, RichTextBoxHexFile.TextLength)     ' SelectAll selects nothing under Mono after AppendText
    End Sub

    ''' <summary>A click selects the record (line) under the caret.</summary>
    Private Sub RichTextBoxHexFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxHexFile.Click
        Dim Line As Integer = RichTextBoxHexFile.GetLineFromCharIndex(RichTextBoxHexFile.SelectionStart)
        If Line < RichTextBoxHexFile.Lines.Length Then RichTextBoxHexFile.Select(RichTextBoxHexFile.GetFirstCharIndexFromLine(Line), RichTextBoxHexFile.Lines(Line).Length)
    End Sub
#End Region

#Region "画面の印刷"
    ''' <summary>Prints the window; a failure (no printer) is reported in the info box.</summary>
    Private Sub menuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFilePrint.Click
        Try
            PrintDocument.Print()
        Catch ex As Exception
            Info = ex.Message
            UpdateInfo()
            UpdateMsg("N")
        End Try
    End Sub

    ''' <summary>Draws the window at the page's margin.</summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Using Picture As New Bitmap(Width, Height)
            DrawToBitmap(Picture, New Rectangle(0, 0, Width, Height))
            e.Graphics.DrawImage(Picture, e.MarginBounds.Location)
        End Using
    End Sub
#End Region

#Region "バッファの編集"
    ''' <summary>Computes the checksum for the core and shows it in the status bar.</summary>
    Private Sub チェックサム表示()
        Select Case Device.Core
            Case 16 : チェックサム計算１６()
            Case 24 : チェックサム計算２４()
            Case Else : チェックサム計算()
        End Select
        StatusCheckSum.Text = ChkSum
    End Sub

    Private Sub menuEditBufferClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditBufferClear.Click
        バッファ消去()
        チェックサム表示()
    End Sub

    ''' <summary>
    ''' Fills the buffer of the shown tab (EEPROM or program) with random bytes, 55h or AAh, each
    ''' program byte kept within the core's word (as バッファ消去 blanks it).
    ''' </summary>
    Private Sub menuEditFill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditRandomize.Click, menuEdit55.Click, menuEditAA.Click
        Dim Pattern As Integer = If(sender Is menuEdit55, &H55, If(sender Is menuEditAA, &HAA, -1))
        Dim Generator As New Random
        Dim High As Integer = If(Device.Core = 12, &HF, If(Device.Core = 14, &H3F, &HFF))
        Dim Mask() As Integer = {&HFF, High, &HFF, If(Device.Core = 24, 0, High)}
        If TabDevice.SelectedTab Is TabData Then
            For i As Integer = 0 To FileOpenSave.EEData.Length - 1
                FileOpenSave.EEData(i) = If(Pattern < 0, Generator.Next(256), Pattern)
            Next
            データメモリ表示更新()
        Else
            For i As Integer = 0 To FileOpenSave.Code.Length - 1
                FileOpenSave.Code(i) = If(Pattern < 0, Generator.Next(256), Pattern) And Mask(i Mod 4)
            Next
            コードメモリ表示更新()
            チェックサム表示()
        End If
    End Sub

    ''' <summary>The grid of the shown tab (program or EEPROM), or Nothing.</summary>
    Private Function 表示中のグリッド() As DataGridView
        Return If(TabDevice.SelectedTab Is TabData, DataGridEEPROM, If(TabDevice.SelectedTab Is TabCode, DataGridCode, Nothing))
    End Function

    Private Sub menuEdit_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEdit.DropDownOpening
        menuEditCopy.Enabled = 表示中のグリッド() IsNot Nothing AndAlso 表示中のグリッド().CurrentCell IsNot Nothing
        menuEditPaste.Enabled = menuEditCopy.Enabled
    End Sub

    Private Sub menuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditCopy.Click
        Clipboard.SetText(CStr(表示中のグリッド().CurrentCell.Value))
    End Sub

    ''' <summary>Pastes hex text into the selected cell and writes it into the buffer.</summary>
    Private Sub menuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditPaste.Click
        Dim Cell As DataGridViewCell = 表示中のグリッド().CurrentCell
        Dim Pasted As String = Clipboard.GetText().Trim()
        If Cell.ReadOnly OrElse Pasted = "" OrElse Pasted.Any(AddressOf KeyCheck) Then Exit Sub
        Cell.Value = Pasted
        セル書き込み(Cell)
    End Sub

    Private Sub menuEditSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditSearch.Click, menuEditReplace.Click
        Search.Show()
        If sender Is menuEditSearch Then Search.ToolStripButtonSearch.PerformClick() Else Search.ToolStripButtonReplace.PerformClick()
    End Sub

    ''' <summary>Only hex digits and backspace reach a grid cell being edited.</summary>
    Private Sub DataGrid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridCode.EditingControlShowing, DataGridEEPROM.EditingControlShowing, DataGridUnitID.EditingControlShowing, DataGridTestMem.EditingControlShowing
        If _EditingControl IsNot Nothing Then RemoveHandler _EditingControl.KeyPress, AddressOf セル_KeyPress
        _EditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
        AddHandler _EditingControl.KeyPress, AddressOf セル_KeyPress
    End Sub

    Private Sub セル_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        e.Handled = KeyCheck(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Gives each cell of a new row a style of its own, so the search marks and the verify colours
    ''' fall on their cell alone: under Mono the cells of a column share their template's style
    ''' (a cell without one makes its own when first asked).
    ''' </summary>
    Private Sub DataGrid_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridCode.RowsAdded, DataGridEEPROM.RowsAdded, DataGridExec.RowsAdded, DataGridTestMem.RowsAdded
        For Row As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            For Each Cell As DataGridViewCell In CType(sender, DataGridView).Rows(Row).Cells
                If Cell.HasStyle Then Cell.Style = New DataGridViewCellStyle(Cell.Style)
            Next
        Next
    End Sub

    Private Sub DataGrid_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridCode.CellEndEdit, DataGridEEPROM.CellEndEdit
        セル書き込み(CType(sender, DataGridView)(e.ColumnIndex, e.RowIndex))
    End Sub

    ''' <summary>
    ''' Pads the cell's hex text with zeros to the cell's digits and writes it into the buffer
    ''' through Search.ReplaceData, which also redraws the row's ASCII text and the checksum.
    ''' </summary>
    Private Sub セル書き込み(ByVal Cell As DataGridViewCell)
        Dim Digits As Integer = CType(Cell.OwningColumn, DataGridViewTextBoxColumn).MaxInputLength
        Cell.Value = Strings.Right(New String("0"c, Digits) & UCase(CStr(Cell.Value)), Digits)
        If Cell.DataGridView Is DataGridCode And Device.Core = 14 Then Cell.Value = Dec2Hex(Convert.ToInt32(CStr(Cell.Value), 16) And &H3FFF, Digits)
        Search.Get_NumR_NumC()
        Search.ReplaceData(Cell.ColumnIndex, Cell.RowIndex, CStr(Cell.Value))
    End Sub

    ''' <summary>
    ''' A unit ID or test-memory word typed into its grid goes into Device.UnitID or TestMemData,
    ''' where the writes read it, in the layouts that 表を作る and DialogTestMem.メモリ表示 show.
    ''' </summary>
    Friend Sub DataGridID_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridUnitID.CellEndEdit, DataGridTestMem.CellEndEdit
        Dim Grid As DataGridView = CType(sender, DataGridView)
        Dim Shown As Integer = 3, Stride As Integer = 4
        Select Case Device.Core
            Case 12, 14 : Shown = 2 : Stride = 2
            Case 16 : Shown = 1 : Stride = 1
        End Select
        If Grid Is DataGridUnitID Then Shown = 3
        Dim Value As Integer = Convert.ToInt32("0" & CStr(Grid(e.ColumnIndex, e.RowIndex).Value), 16)
        Grid(e.ColumnIndex, e.RowIndex).Value = Dec2Hex(Value, Shown * 2)
        If Grid Is DataGridUnitID Then
            Device.UnitID(e.RowIndex * 8 + e.ColumnIndex - 1) = Value
        Else
            For k As Integer = 0 To Shown - 1
                FileOpenSave.TestMemData((e.RowIndex * 4 + e.ColumnIndex - 1) * Stride + k) = CByte(Value >> 8 * k And &HFF)
            Next
        End If
    End Sub
#End Region

#Region "EEPROM・ユニットIDの表示"
    ''' <summary>
    ''' Shows EEData in DataGridEEPROM, 16 bytes a row (24-bit cores: 8 words a row, each in four
    ''' bytes of EEData, low byte first), and on 24-bit cores Device.UnitID in DataGridUnitID, 8
    ''' IDs a row from 8005C0h. Each grid has its ASCII column while its ShowAscii flag is set.
    ''' </summary>
    Public Sub データメモリ表示更新()
        Dim Wide As Boolean = (Device.Core = 24)
        Dim Words As Integer = If(Wide, Math.Min(Device.DataMem \ 2, FileOpenSave.EEData.Length \ 4), If(Device.DataMem > 0 And Device.Core <> 12, Device.DataMem + 1, 0))
        Dim EE As Func(Of Integer, Integer) = Function(i) If(Wide, FileOpenSave.EEData(i * 4 + 1) * &H100 + FileOpenSave.EEData(i * 4), FileOpenSave.EEData(i))
        表を作る(DataGridEEPROM, If(Wide, 8, 16), Words, If(Wide, 4, 2), CommandPIC.ShowAsciiEE, EE, _
            Function(i) If(Wide, Hex2AsciiEE(EE(i) >> 8), "") & Hex2AsciiEE(EE(i) And &HFF), Function(i) If(Wide, Device.DataMemAdr + i * 2, i))
        表を作る(DataGridUnitID, 8, If(Wide, 32, 0), 6, CommandPIC.ShowAsciiUnitID, Function(i) Device.UnitID(i), _
            Function(i) ユニットID文字(Device.UnitID(i) >> 16) & ユニットID文字(Device.UnitID(i) >> 8 And &HFF) & ユニットID文字(Device.UnitID(i) And &HFF), Function(i) &H8005C0 + i * 2)
    End Sub

    ''' <summary>
    ''' Fills Grid with Count values of Digits hex digits, Columns a row after the address of the
    ''' row's first value, and with the values' characters in a last column when Ascii.
    ''' </summary>
    Private Sub 表を作る(ByVal Grid As DataGridView, ByVal Columns As Integer, ByVal Count As Integer, ByVal Digits As Integer, ByVal Ascii As Boolean, ByVal Value As Func(Of Integer, Integer), ByVal Chars As Func(Of Integer, String), ByVal Address As Func(Of Integer, Integer))
        Grid.Rows.Clear()
        Grid.ColumnCount = 1 + Columns + If(Ascii, 1, 0)
        For Each Column As DataGridViewTextBoxColumn In Grid.Columns
            Column.MaxInputLength = Digits
            Column.ReadOnly = Column.Index = 0 Or Column.Index > Columns
        Next
        For Row As Integer = 0 To Count \ Columns - 1
            Dim Cells As New List(Of String) From {Dec2Hex(Address(Row * Columns), If(Device.Core = 24, 6, 4))}
            Dim Line As String = ""
            For i As Integer = Row * Columns To Row * Columns + Columns - 1
                Cells.Add(Dec2Hex(Value(i), Digits))
                Line &= Chars(i)
            Next
            If Ascii Then Cells.Add(Line)
            Grid.Rows.Add(Cells.ToArray())
        Next
        Grid.AutoResizeColumns()
        Grid.ClearSelection()
    End Sub

    ''' <summary>The character shown for a unit-ID byte, by the unit-ID flags as Hex2AsciiEE does.</summary>
    Private Function ユニットID文字(ByVal Value As Integer) As String
        If Not (CommandPIC.ShowCtrlUnitID Or CommandPIC.ShowDotUnitID) Then Return ""
        If Value >= 33 And Value < 127 Or Value >= 160 Then Return ChrW(Value)
        Return If(CommandPIC.ShowCtrlUnitID, ChrW(Value + 9216), "·")
    End Function

    ''' <summary>The address of the value under the mouse, from the address of its row.</summary>
    Private Sub DataGrid_CellMouseMove(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridEEPROM.CellMouseMove, DataGridUnitID.CellMouseMove
        Dim Grid As DataGridView = CType(sender, DataGridView)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 1 OrElse Grid.Columns(e.ColumnIndex).ReadOnly Then Exit Sub
        Dim RowAddress As String = CStr(Grid(0, e.RowIndex).Value)
        Grid(e.ColumnIndex, e.RowIndex).ToolTipText = "Address = " & Dec2Hex(CInt("&H" & RowAddress) + (e.ColumnIndex - 1) * If(Device.Core = 24, 2, 1), RowAddress.Length) & "h"
    End Sub
#End Region

#Region "表示形式"
    ''' <summary>
    ''' Sets the ASCII column flags of a grid from its menu: Dot or Ctrl shows the column in that
    ''' style, Hide hides it, and the parent item shows it again in the last style.
    ''' </summary>
    Private Sub 表示形式(ByVal Item As Object, ByVal Parent As ToolStripMenuItem, ByVal Dot As ToolStripMenuItem, ByVal Ctrl As ToolStripMenuItem, ByVal Hide As ToolStripMenuItem, ByRef ShowAscii As Boolean, ByRef ShowDot As Boolean, ByRef ShowCtrl As Boolean)
        ShowAscii = Item IsNot Hide
        If Item Is Dot Or Item Is Ctrl Then ShowDot = Item Is Dot : ShowCtrl = Item Is Ctrl
        Parent.Checked = ShowAscii : Dot.Checked = ShowAscii And ShowDot : Ctrl.Checked = ShowAscii And ShowCtrl : Hide.Checked = Not ShowAscii
    End Sub

    Private Sub MenuShowCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuShowAscii.Click, MenuShowDot.Click, MenuShowCtrl.Click, MenuHideAscii.Click
        表示形式(sender, menuShowAscii, MenuShowDot, MenuShowCtrl, MenuHideAscii, CommandPIC.ShowAscii, CommandPIC.ShowDot, CommandPIC.ShowCtrl)
        コードメモリ表示更新()
    End Sub

    Private Sub menuShowEE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuShowAsciiEE.Click, menuShowDotEE.Click, menuSHowCtrlEE.Click, menuHideAsciiEE.Click
        表示形式(sender, menuShowAsciiEE, menuShowDotEE, menuSHowCtrlEE, menuHideAsciiEE, CommandPIC.ShowAsciiEE, CommandPIC.ShowDotEE, CommandPIC.ShowCtrlEE)
        データメモリ表示更新()
    End Sub

    Private Sub menuShowUnitID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuShowAsciiUnitID.Click, menuShowDotUnitID.Click, menuSHowCtrlUnitID.Click, menuHideAsciiUnitID.Click
        表示形式(sender, menuShowAsciiUnitID, menuShowDotUnitID, menuSHowCtrlUnitID, menuHideAsciiUnitID, CommandPIC.ShowAsciiUnitID, CommandPIC.ShowDotUnitID, CommandPIC.ShowCtrlUnitID)
        データメモリ表示更新()
    End Sub

    ''' <summary>
    ''' Lists the program words of a 12- or 14-bit core as instructions (address, word, mnemonic,
    ''' operands) over the code grid; other cores have no listing.
    ''' </summary>
    Private Sub ShowAssemblyCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowAssemblyCode.Click
        If Device.Core <> 12 And Device.Core <> 14 Then
            Info = "アセンブリコード表示は未実装です。"
            UpdateInfo()
            UpdateMsg("N")
            Exit Sub
        End If
        Dim Listing As New System.Text.StringBuilder
        For i As Integer = 0 To Device.CodeMem
            Dim Word As Integer = (FileOpenSave.Code(2 * i + 1) * &H100 + FileOpenSave.Code(2 * i)) And If(Device.Core = 12, &HFFF, &H3FFF)
            Listing.AppendLine(Dec2Hex(i, 4) & "  " & Dec2Hex(Word, If(Device.Core = 12, 3, 4)) & "  " & 命令(Word))
        Next
        RichTextBoxHexFile.Text = Listing.ToString()
        DataGridCode.Visible = False
        RichTextBoxHexFile.Visible = True
        RichTextBoxHexFile.Focus()
    End Sub

    ''' <summary>
    ''' The mnemonic and operands of a 12- or 14-bit core word ("" for no instruction): file
    ''' registers and literals in hex, the destination as W or F.
    ''' </summary>
    Private Function 命令(ByVal Word As Integer) As String
        Dim FB As Integer = If(Device.Core = 12, 5, 7)    ' width of the file-register field
        Dim F As Integer = Word And ((1 << FB) - 1), D As Integer = Word >> FB And 1
        Dim Op As Integer = Word >> (FB + 1) And &HF
        Dim Reg As String = Dec2Hex(F, 2) & "h", K As String = Dec2Hex(Word And &HFF, 2) & "h"
        Select Case Word >> (FB + 5)
            Case 0
                If Op >= 2 Then Return {"SUBWF", "DECF", "IORWF", "ANDWF", "XORWF", "ADDWF", "MOVF", "COMF", "INCF", "DECFSZ", "RRF", "RLF", "SWAPF", "INCFSZ"}(Op - 2) & " " & Reg & ", " & If(D = 1, "F", "W")
                If Op = 1 Then Return If(D = 1, "CLRF " & Reg, "CLRW")
                If D = 1 Then Return "MOVWF " & Reg
                Dim Special As Integer = If(Device.Core = 14 And F >= &H60, F - &H60, F)
                Return If(Special <= If(Device.Core = 14, 9, 7), {"NOP", "", "OPTION", "SLEEP", "CLRWDT", "TRIS 05h", "TRIS 06h", "TRIS 07h", "RETURN", "RETFIE"}(Special), "")
            Case 1
                Return {"BCF", "BSF", "BTFSC", "BTFSS"}(Word >> (FB + 3) And 3) & " " & Reg & ", " & (Word >> FB And 7)
        End Select
        If Device.Core = 12 Then Return {"RETLW", "CALL", "GOTO", "GOTO", "MOVLW", "IORLW", "ANDLW", "XORLW"}((Word >> 8) - 8) & " " & If(Word >> 9 = 5, Dec2Hex(Word And &H1FF, 3) & "h", K)
        If Word >> 12 = 2 Then Return If(Word >> 11 = 4, "CALL ", "GOTO ") & Dec2Hex(Word And &H7FF, 3) & "h"
        Dim Name As String = {"MOVLW", "MOVLW", "MOVLW", "MOVLW", "RETLW", "RETLW", "RETLW", "RETLW", "IORLW", "ANDLW", "XORLW", "", "SUBLW", "SUBLW", "ADDLW", "ADDLW"}(Word >> 8 And &HF)
        Return If(Name = "", "", Name & " " & K)
    End Function
#End Region

End Class
End Namespace
