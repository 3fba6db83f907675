Option Strict Off
Option Explicit On
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Hexファイル"
    ''' <summary>
    ''' Loads a HEX file into the buffers and refreshes the grids, configuration and checksum.
    ''' While 書き込み中フラグ is set and a file is current, that file is read again without asking
    ''' (a reload after a device change or before a write); otherwise the user picks the file.
    ''' Returns False when nothing was loaded.
    ''' </summary>
    Public Function ファイルを読み込む() As Boolean
        If Not 書き込み中フラグ OrElse String.IsNullOrEmpty(FileOpenSave.ファイル名) Then
            If OpenFileDialog.ShowDialog() <> DialogResult.OK Then Return False
            FileOpenSave.ファイル名 = OpenFileDialog.FileName
        End If
        FileOpenSave.HexFileName = IO.Path.GetFileName(FileOpenSave.ファイル名)
        If Not FileOpenSave.読み込み処理() Then Return False
        Info = FileOpenSave.HexFileName & " を読み込みました。"
        UpdateInfo()
        UpdateMsg("OK")
        Return True
    End Function
#End Region

End Class
End Namespace
