Namespace PICProg4U
Public Class DialogTestMem

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TestMem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub テストメモリ表示更新()
        Dim 連続番号 As Integer
        ' Only 24-bit cores fill the grid; for others the dialog stays unchanged.
        If Device.Core = 24 Then
            Me.Text = "Executive Memory"
            Dim 文字列 As String

            With DataGridTest
                ' The grid stays hidden while rows are added and is shown only once filling is
                ' done.
                .Visible = False
                .ColumnCount = 5
                ' The 184 rows of 16 bytes read 2944 entries of TestMemData, counted from zero on
                ' each call.
                .RowCount = 184
                For i As Integer = 0 To .ColumnCount - 1
                    .Columns(i).Width = 50
                Next
                For i As Integer = 1 To .ColumnCount - 1
                    .Columns(i).CellTemplate.Style.ForeColor = Color.White
                Next
                .Columns(0).CellTemplate.Style.BackColor = Color.LemonChiffon
                .Rows.Clear()
                Dim Address As String
                For i As Integer = 0 To 183
                    ' Rows start at 0x800000 and step by 8 for four words, so row 1 reads
                    ' "800008".
                    Address = Dec2Hex(i * 8 + &H800000, 6)
                    Dim V(4) As String
                    ' Each cell takes four bytes of TestMemData: it shows three, last byte first,
                    ' and skips the fourth. Bytes 12 34 56 78 give "563412".
                    For j As Integer = 0 To 3
                        文字列 = ""
                        For k As Integer = 0 To 2
                            If Dec2Hex(TestMemData(連続番号), 2) = "" Then
                                文字列 = "FFFFFF" & 文字列
                            ElseIf Dec2Hex(TestMemData(連続番号), 2) <> "" Then
                                文字列 = Dec2Hex(TestMemData(連続番号), 2) & 文字列
                            End If
                            連続番号 += 1
                        Next
                        文字列 = Mid(文字列, 1, 6)
                        V(j) = 文字列
                        連続番号 += 1
                    Next
                    .Rows.Add(Address, V(0), V(1), V(2), V(3))
                Next
                .ClearSelection()
                System.Windows.Forms.Application.DoEvents()
                .Visible = True
            End With
        End If
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
        My.Forms.Main.Enabled = True
    End Sub

    Private Sub TestMem_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        My.Forms.Main.Enabled = True
    End Sub

    Private Sub ButtonRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRead.Click
        エグゼクティブメモリ読み取り２４()
        LabelInfo.Text = Info
    End Sub

    Private Sub ButtonWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWrite.Click
        エグゼクティブメモリ書き込み２４()
        LabelInfo.Text = Info
    End Sub
End Class
End Namespace
