Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Security.Cryptography.AsymmetricKeyExchangeFormatter

Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Parse Hex Data from Code Array and fill the grid"
    Public Sub コードメモリ表示更新()
        Dim i, j, k As Integer
        Dim q As String
        Dim Row(15) As String
        Dim TempRow As String
        Dim LineCount, ColCount As Integer
        Dim Index As Integer = 0
        Dim LineIndex As Integer
        Dim Count As Integer

        Dim adj As Object
        Dim Value1, Value2 As Object
        Dim TempBuff As String = ""

        RichTextBoxHexFile.Visible = False

        With DataGridCode
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None   'Disable the auto size for columns

            .Visible = False    'disable grid until it is drawn

            If Device.Core = 12 Then
                If CommandPIC.ShowAscii = True Then
                    ColCount = 8
                    .ColumnCount = 1 + ColCount + 1
                    .Columns(0).ReadOnly = True
                    .Columns(9).ReadOnly = True 'AscII Read Only
                Else
                    ColCount = 16
                    .ColumnCount = 1 + ColCount
                    .Columns(0).ReadOnly = True
                    .Columns(9).ReadOnly = False
                End If

                If Device.DataMem > 0 Then
                    LineCount = ((Device.CodeMem + Device.DataMem + 1 + 1) / ColCount)
                Else
                    LineCount = ((Device.CodeMem + 1) / ColCount)
                End If
                .RowCount = LineCount
                .RowTemplate.Height = 18


                .Columns(0).Width = 36
                .Columns(0).CellTemplate.Style.BackColor = Color.DarkCyan
                .Columns(0).CellTemplate.Style.ForeColor = Color.White
                .Columns(0).CellTemplate.Style.Font = New Font("Lucida Console", 8.25, FontStyle.Bold)
                .Columns(0).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(0).ReadOnly = True

                For j = 1 To ColCount
                    .Columns(j).Width = 28
                    CType(DataGridCode.Columns(j), DataGridViewTextBoxColumn).MaxInputLength = 3
                    .Columns(j).CellTemplate.Style.Font = New Font("Courier New", 8.25, FontStyle.Regular)
                    .Columns(j).CellTemplate.Style.BackColor = Color.Azure
                Next j

                If CommandPIC.ShowAscii = True Then
                    .Columns(9).ReadOnly = True
                    If CommandPIC.ShowCtrl = True Then
                        .Columns(9).Width = 200
                        .Columns(9).CellTemplate.Style.Font = New Font("Lucida Sans Unicode", 9, FontStyle.Regular)
                    Else
                        .Columns(9).Width = 120
                        .Columns(9).CellTemplate.Style.Font = New Font("Courier New", 9, FontStyle.Regular)
                    End If
                    DataGridCode.Columns(9).CellTemplate.Style.BackColor = Color.AliceBlue
                End If

                .Rows.Clear()
                For i = 0 To LineCount - 1
                    Value1 = Routine.Dec2Hex(i * ColCount, 3)
                    TempBuff = ""
                    For j = 0 To ColCount - 1
                        TempRow = ""
                        LineIndex = 0
                        Do
                            If Routine.Dec2Hex(FileOpenSave.Code(Index), 2) = "" Then
                                TempRow = " FFF" & TempRow
                            Else
                                If Routine.Dec2Hex(FileOpenSave.Code(Index), 2) <> "" Then
                                    TempRow = Routine.Dec2Hex(FileOpenSave.Code(Index), 2) & TempRow
                                End If
                            End If
                            Index = Index + 1
                            LineIndex = LineIndex + 1
                        Loop Until LineIndex > 1
                        'Rétablir le format 100
                        TempRow = Mid(TempRow, 2, 3)
                        Row(j) = TempRow

                        TempBuff = TempBuff & Routine.Hex2Ascii(FileOpenSave.Code(Index - 1))
                        TempBuff = TempBuff & Routine.Hex2Ascii(FileOpenSave.Code(Index - 2))
                    Next j
                    If CommandPIC.ShowAscii = True Then
                        Row(8) = TempBuff
                        'Add a iteam to Data Grid.
                        .Rows.Add(Value1, Row(0), Row(1), Row(2), Row(3), Row(4), Row(5), Row(6), Row(7), Row(8))
                    Else
                        'Add a iteam to Data Grid.
                        .Rows.Add(Value1, Row(0), Row(1), Row(2), Row(3), Row(4), Row(5), Row(6), Row(7), Row(8), Row(9), Row(10), Row(11), Row(12), Row(13), Row(14), Row(15))
                    End If
                Next i

                If Device.CalMem = Device.CodeMem Then
                    adj = (Device.CodeMem / ColCount) - 1
                    DataGridCode(ColCount, adj).Style.BackColor = Color.Gold
                End If

                'True MPLAB X data grid display style
                .ClearSelection()
                'the end of Code and Eeprom mem
                If Device.DataMem > 0 Then
                    DataGridCode.Hide()
                    For i = Device.DataMemAdr To (Device.DataMemAdr + Device.DataMem) Step ColCount
                        DataGridCode(0, i \ ColCount).Style.BackColor = Color.LightGreen
                    Next

                    For i = Device.DataMemAdr To (Device.DataMemAdr + Device.DataMem)
                        DataGridCode(((i Mod ColCount) + 1), (i \ ColCount)).Style.BackColor = Color.Honeydew
                    Next
                    DataGridCode.Show()
                End If
            End If

            If Device.Core = 14 Then
                If CommandPIC.ShowAscii = True Then
                    ColCount = 8
                    .ColumnCount = 1 + ColCount + 1
                    .Columns(0).ReadOnly = True
                    .Columns(9).ReadOnly = True 'AscII Read Only
                Else
                    ColCount = 16
                    .ColumnCount = 1 + ColCount
                    .Columns(0).ReadOnly = True
                    .Columns(9).ReadOnly = False
                End If
                LineCount = ((Device.CodeMem + 1) / ColCount)
                .RowCount = LineCount
                .RowTemplate.Height = 18


                .Columns(0).Width = 48
                .Columns(0).CellTemplate.Style.BackColor = Color.DarkCyan
                .Columns(0).CellTemplate.Style.ForeColor = Color.White
                .Columns(0).CellTemplate.Style.Font = New Font("Lucida Console", 8.25, FontStyle.Bold)
                .Columns(0).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(0).ReadOnly = True

                For j = 1 To ColCount
                    .Columns(j).Width = 35
                    CType(DataGridCode.Columns(j), DataGridViewTextBoxColumn).MaxInputLength = 4
                    .Columns(j).CellTemplate.Style.Font = New Font("Courier New", 8.25, FontStyle.Regular)
                    .Columns(j).CellTemplate.Style.BackColor = Color.Azure
                Next j

                If CommandPIC.ShowAscii = True Then
                    .Columns(9).ReadOnly = True
                    If CommandPIC.ShowCtrl = True Then
                        .Columns(9).Width = 200
                        .Columns(9).CellTemplate.Style.Font = New Font("Lucida Sans Unicode", 9, FontStyle.Regular)
                    Else
                        .Columns(9).Width = 145
                        .Columns(9).CellTemplate.Style.Font = New Font("Courier New", 9, FontStyle.Regular)
                    End If
                    DataGridCode.Columns(9).CellTemplate.Style.BackColor = Color.AliceBlue
                End If

                .Rows.Clear()
                For i = 0 To LineCount - 1
                    Value2 = Routine.Dec2Hex(i * ColCount, 4)
                    TempBuff = ""
                    For j = 0 To ColCount - 1
                        TempRow = ""
                        LineIndex = 0
                        Do
                            If Routine.Dec2Hex(FileOpenSave.Code(Index), 2) = "" Then
                                TempRow = "3FFF" & TempRow
                            Else
                                If Routine.Dec2Hex(FileOpenSave.Code(Index), 2) <> "" Then
                                    TempRow = Routine.Dec2Hex(FileOpenSave.Code(Index), 2) & TempRow
                                End If
                            End If
                            Index = Index + 1
                            LineIndex = LineIndex + 1
                        Loop Until LineIndex > 1
                        'Rétablir le format 100
                        TempRow = Mid(TempRow, 1, 4)
                        Row(j) = TempRow

                        TempBuff = TempBuff & Routine.Hex2Ascii(FileOpenSave.Code(Index - 1))
                        TempBuff = TempBuff & Routine.Hex2Ascii(FileOpenSave.Code(Index - 2))
                    Next j
                    If CommandPIC.ShowAscii = True Then
                        Row(8) = TempBuff
                        'Add a iteam to Data Grid.
                        .Rows.Add(Value2, Row(0), Row(1), Row(2), Row(3), Row(4), Row(5), Row(6), Row(7), Row(8))
                    Else
                        'Add a iteam to Data Grid.
                        .Rows.Add(Value2, Row(0), Row(1), Row(2), Row(3), Row(4), Row(5), Row(6), Row(7), Row(8), Row(9), Row(10), Row(11), Row(12), Row(13), Row(14), Row(15))
                    End If
                Next i

                If Device.CalMem = Device.CodeMem Then
                    adj = (Device.CodeMem / ColCount) - 1
                    DataGridCode(ColCount, adj).Style.BackColor = Color.Gold
                End If
            End If

            If Device.Core = 16 Then
                If CommandPIC.ShowAscii = True Then
                    ColCount = 8
                    .ColumnCount = 1 + ColCount + 1
                    .Columns(0).ReadOnly = True
                    .Columns(9).ReadOnly = True 'AscII Read Only
                Else
                    ColCount = 16
                    .ColumnCount = 1 + ColCount
                    .Columns(0).ReadOnly = True
                    .Columns(9).ReadOnly = False
                End If
                LineCount = ((Device.CodeMem + 1) / (ColCount * 2))
                .RowCount = LineCount
                .RowTemplate.Height = 18


                .Columns(0).Width = 56
                .Columns(0).CellTemplate.Style.BackColor = Color.DarkCyan
                .Columns(0).CellTemplate.Style.ForeColor = Color.White
                .Columns(0).CellTemplate.Style.Font = New Font("Lucida Console", 8.25, FontStyle.Bold)
                .Columns(0).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(0).ReadOnly = True

                If CommandPIC.ShowAscii = True Then
                    .Columns(9).CellTemplate.Style.BackColor = Color.AliceBlue
                End If

                For j = 1 To ColCount
                    .Columns(j).Width = 35
                    CType(DataGridCode.Columns(j), DataGridViewTextBoxColumn).MaxInputLength = 4
                    .Columns(j).CellTemplate.Style.Font = New Font("Courier New", 8.25, FontStyle.Regular)
                    .Columns(j).CellTemplate.Style.BackColor = Color.Azure
                Next j

                If CommandPIC.ShowAscii = True Then
                    If CommandPIC.ShowCtrl = True Then
                        .Columns(9).Width = 220
                        .Columns(9).CellTemplate.Style.Font = New Font("Lucida Sans Unicode", 9, FontStyle.Regular)
                        .Columns(9).CellTemplate.Style.BackColor = Color.AliceBlue
                    Else
                        .Columns(9).Width = 145
                        .Columns(9).CellTemplate.Style.Font = New Font("Courier New", 9, FontStyle.Regular)
                        .Columns(9).CellTemplate.Style.BackColor = Color.AliceBlue
                    End If
                    .Columns(9).CellTemplate.Style.BackColor = Color.AliceBlue
                End If

                .Rows.Clear()
                For i = 0 To LineCount - 1
                    Value2 = Routine.Dec2Hex(i * ColCount * 2, 6)
                    TempBuff = ""
                    For j = 0 To ColCount - 1
                        TempRow = ""
                        LineIndex = 0
                        Do
                            If Routine.Dec2Hex(FileOpenSave.Code(Index), 2) = "" Then
                                TempRow = "FFFF" & TempRow
                            Else
                                If Routine.Dec2Hex(FileOpenSave.Code(Index), 2) <> "" Then
                                    TempRow = Routine.Dec2Hex(FileOpenSave.Code(Index), 2) & TempRow
                                End If
                            End If
                            Index = Index + 1
                            LineIndex = LineIndex + 1
                        Loop Until LineIndex > 1
                        'Rétablir le format 16
                        TempRow = Mid(TempRow, 1, 4)
                        Row(j) = TempRow

                        TempBuff = TempBuff & Routine.Hex2Ascii(FileOpenSave.Code(Index - 1))
                        TempBuff = TempBuff & Routine.Hex2Ascii(FileOpenSave.Code(Index - 2))
                    Next j
                    If CommandPIC.ShowAscii = True Then
                        Row(8) = TempBuff
                        'Add a iteam to Data Grid.
                        .Rows.Add(Value2, Row(0), Row(1), Row(2), Row(3), Row(4), Row(5), Row(6), Row(7), Row(8))
                    Else
                        'Add a iteam to Data Grid.
                        .Rows.Add(Value2, Row(0), Row(1), Row(2), Row(3), Row(4), Row(5), Row(6), Row(7), Row(8), Row(9), Row(10), Row(11), Row(12), Row(13), Row(14), Row(15))
                    End If

                Next i
            End If

            If Device.Core = 24 Then
                If CommandPIC.ShowAscii = True Then
                    ColCount = 4
                    LineCount = CInt(((Device.CodeMem + 1) / 8))
                    .ColumnCount = 6
                Else
                    ColCount = 8
                    LineCount = CInt(((Device.CodeMem + 1) / 16))
                    .ColumnCount = 9
                End If

                .RowCount = LineCount
                .RowTemplate.Height = 18


                .Columns(0).Width = 56
                .Columns(0).CellTemplate.Style.BackColor = Color.DarkCyan
                .Columns(0).CellTemplate.Style.ForeColor = Color.White
                .Columns(0).CellTemplate.Style.Font = New Font("Lucida Console", 8.25, FontStyle.Bold)
                .Columns(0).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(0).ReadOnly = True

                For j = 1 To ColCount
                    .Columns(j).Width = 50
                    CType(DataGridCode.Columns(j), DataGridViewTextBoxColumn).MaxInputLength = 6
                    .Columns(j).CellTemplate.Style.Font = New Font("Courier New", 8.25, FontStyle.Regular)
                    .Columns(j).CellTemplate.Style.BackColor = Color.Azure
                Next j

                If CommandPIC.ShowAscii = True Then
                    .Columns(5).ReadOnly = True
                    If CommandPIC.ShowCtrl = True Then
                        .Columns(5).Width = 250
                        .Columns(5).CellTemplate.Style.Font = New Font("Lucida Sans Unicode", 9, FontStyle.Regular)
                    Else
                        .Columns(5).Width = 180
                        .Columns(5).CellTemplate.Style.Font = New Font("Courier New", 9, FontStyle.Regular)
                    End If
                    DataGridCode.Columns(5).CellTemplate.Style.BackColor = Color.AliceBlue
                Else
                    .Columns(5).ReadOnly = False
                End If


                .Rows.Clear()
                For i = 0 To LineCount - 1
                    If CommandPIC.ShowAscii = True Then
                        q = Routine.Dec2Hex(i * 8, 6)
                        ColCount = 4
                    Else
                        q = Routine.Dec2Hex(i * 16, 6)
                        ColCount = 8
                    End If
                    TempBuff = ""
                    For j = 0 To ColCount - 1
                        TempRow = ""
                        LineIndex = 0
                        Do
                            If Routine.Dec2Hex(FileOpenSave.Code(Index), 2) = "" Then
                                TempRow = "FFFFFF" & TempRow
                            Else
                                If Routine.Dec2Hex(FileOpenSave.Code(Index), 2) <> "" Then
                                    TempRow = Routine.Dec2Hex(FileOpenSave.Code(Index), 2) & TempRow
                                End If
                            End If
                            Index = Index + 1
                            LineIndex = LineIndex + 1
                        Loop Until LineIndex > 2
                        'Rétablir le format 1000
                        TempRow = Mid(TempRow, 1, 6)
                        Row(j) = TempRow

                        TempBuff = TempBuff & Routine.Hex2Ascii(FileOpenSave.Code(Index - 1))
                        TempBuff = TempBuff & Routine.Hex2Ascii(FileOpenSave.Code(Index - 2))
                        TempBuff = TempBuff & Routine.Hex2Ascii(FileOpenSave.Code(Index - 3))
                        Index = Index + 1
                    Next j
                    If CommandPIC.ShowAscii = True Then
                        Row(ColCount) = TempBuff
                        'Add a iteam to Data Grid.
                        .Rows.Add(q, Row(0), Row(1), Row(2), Row(3), Row(4))
                        If Device.Family = 591 Then
                            If (i = (LineCount - 1)) Then
                                DataGridCode(4, LineCount - 1).Style.BackColor = Color.Yellow
                                DataGridCode(3, LineCount - 1).Style.BackColor = Color.Yellow
                                If Device.Config3Mem > 0 Then DataGridCode(2, LineCount - 1).Style.BackColor = Color.Yellow
                            End If
                        End If
                    Else
                        'Add a iteam to Data Grid.
                        .Rows.Add(q, Row(0), Row(1), Row(2), Row(3), Row(4), Row(5), Row(6), Row(7))
                        If Device.Family = 591 Then
                            If (i = (LineCount - 1)) Then
                                DataGridCode(8, LineCount - 1).Style.BackColor = Color.Yellow
                                DataGridCode(7, LineCount - 1).Style.BackColor = Color.Yellow
                                If Device.Config3Mem > 0 Then DataGridCode(6, LineCount - 1).Style.BackColor = Color.Yellow
                            End If
                        End If
                    End If
                Next i
            End If
            .ClearSelection()
            'sauts de ligne et de colonnes dans la grille
            Application.DoEvents()
            .Visible = True  'enable grid
        End With
    End Sub
#End Region

    Private Sub DataGridCode_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridCode.CellMouseMove
        If e.RowIndex > -1 Then
            Dim Cell As DataGridViewCell
            Dim ColNum, Digits As Integer
            Dim RowNum As Integer = e.RowIndex
            ColNum = e.ColumnIndex
            Cell = DataGridCode.Rows(RowNum).Cells(ColNum)

            If Device.Core = 12 Then
                Digits = 3
                If CommandPIC.ShowAscii = True Then
                    If ColNum > 0 And ColNum < 9 Then
                        Cell.ToolTipText = "Address = " & Routine.Dec2Hex(RowNum * 8 + ColNum - 1, Digits) & "h"
                    End If
                ElseIf ColNum > 0 And ColNum < 17 Then
                    Cell.ToolTipText = "Address = " & Routine.Dec2Hex(RowNum * 16 + ColNum - 1, Digits) & "h"
                End If
            End If

            If Device.Core = 14 Then
                Digits = 4
                If CommandPIC.ShowAscii = True Then
                    If ColNum > 0 And ColNum < 9 Then
                        Cell.ToolTipText = "Address = " & Routine.Dec2Hex(RowNum * 8 + ColNum - 1, Digits) & "h"
                    End If
                ElseIf ColNum > 0 And ColNum < 17 Then
                    Cell.ToolTipText = "Address = " & Routine.Dec2Hex(RowNum * 16 + ColNum - 1, Digits) & "h"
                End If
            End If

            If Device.Core = 16 Then
                Digits = 6
                If CommandPIC.ShowAscii = True Then
                    If ColNum > 0 And ColNum < 9 Then
                        With Cell
                            .ToolTipText = "Address = " & Routine.Dec2Hex(RowNum * 16 + (ColNum - 1) * 2, Digits) & "h -- " & Routine.Dec2Hex(RowNum * 16 + (ColNum - 1) * 2 + 1, Digits) & "h"
                        End With
                    End If
                ElseIf ColNum > 0 And ColNum < 17 Then
                    With Cell
                        .ToolTipText = "Address = " & Routine.Dec2Hex(RowNum * 32 + (ColNum - 1) * 2, Digits) & "h -- " & Routine.Dec2Hex(RowNum * 32 + (ColNum - 1) * 2 + 1, Digits) & "h"
                    End With
                End If
            End If

            If Device.Core = 24 Then
                Digits = 6
                If CommandPIC.ShowAscii = True Then
                    If ColNum > 0 And ColNum < 5 Then
                        Cell.ToolTipText = "Address = " & Routine.Dec2Hex(RowNum * 8 + (ColNum - 1) * 2, Digits) & "h"
                    End If
                ElseIf ColNum > 0 And ColNum < 9 Then
                    Cell.ToolTipText = "Address = " & Routine.Dec2Hex(RowNum * 16 + (ColNum - 1) * 2, Digits) & "h"
                End If
            End If
        End If
    End Sub
End Class

End Namespace
